' Wraps an OLE DB database whose CUVPY table holds each verse's text in a Verse column and a
' VersePY column, with methods to list, search, read, add, update and delete rows. Each method
' opens its own connection from the shared connectionString, so that field must be set before any
' call. State passes through Shared fields. The two read methods put their results into strVerse
' and strVersePY, VerseIDUpdate takes its text from strIDVerse and strIDVersePY, and VerseSearch
' leaves its row count in countTable. Verse IDs are built from strBookNr plus a chapter and a
' verse number, each padded to three digits.
Imports System.Data.OleDb

''' <summary>
''' Every field is Shared, so all DBTier instances read and write the same values, and one call's
''' results stay in place until another call overwrites them.
''' </summary>
Public Class DBTier
    '/////https://www.allroundautomations.com/2004/11/adding-data-with-ms-access-database-and.html

    'Public Declarations
    Public Shared inVerseIDmin As String
    Public Shared inVerseIDmax As String

    ''' <summary>
    ''' Every method passes this to a new OleDbConnection, so it must be set before the first call.
    ''' </summary>
    Public Shared connectionString As String
    Public Shared xmlPath As String
    Public Shared xmlBMPath As String
    Public Shared xmlLSPath As String

    Public Shared helpPath As String
    Public Shared helpSPath As String

    ''' <summary>
    ''' Prefix of every verse ID built in VerseUpdateItem and VerseGetItem, which add no padding to
    ''' it, so callers must set it already in its final form.
    ''' </summary>
    Public Shared strBookNr As String
    ''' <summary>
    ''' Overwritten by VerseUpdateItem and VerseGetItem with the Browser form's ChapterNr text,
    ''' padded to three digits.
    ''' </summary>
    Public Shared strChapterNr As String
    ''' <summary>
    ''' VerseUpdateItem and VerseGetItem each declare a local strVerseNr, so they leave this shared
    ''' field unchanged.
    ''' </summary>
    Public Shared strVerseNr As String
    ''' <summary>
    ''' Filled, along with strVersePY, by VerseGetItem and VerseIDGetItem; callers read the fetched
    ''' verse from here after the call.
    ''' </summary>
    Public Shared strVerse As String
    Public Shared strVersePY As String
    Public Shared seekVerse As String
    Public Shared seekVersePY As String
    ''' <summary>
    ''' Input for VerseIDUpdate, which copies this and strIDVersePY into its parameters, so callers
    ''' set both before calling it.
    ''' </summary>
    Public Shared strIDVerse As String
    Public Shared strIDVersePY As String
    Public Shared gstrVerseID() As String
    Public Shared gstrVerse() As String
    Public Shared gstrVersePY() As String
    Public Shared pyinW() As String
    Public Shared pyinWB() As String
    Public Shared totalChapNbr As Integer

    ''' <summary>
    ''' Set by VerseSearch to the number of rows it found.
    ''' </summary>
    Public Shared countTable As Integer
    Public Shared countVNbr As Integer
    Public Shared foundFlagChk As Integer
    Public Shared seekMatchFlag As Integer
    Public Shared replacedFlag As Integer

    Public Shared pyOnOffFlag As Integer = 1
    Public Shared cwOnOffFlag As Integer = 1

    Public Shared cfontSimpFlag As Integer


    'Public Declarations
    'Functions & Subs
    Public Function VersesList() As DataSet
        Dim strSelect As String
        Dim OleDbConnection As System.Data.OleDb.OleDbConnection
        Dim OleDbDataAdapter As System.Data.OleDb.OleDbDataAdapter
        Dim ds As System.Data.DataSet

        ' Reads the whole table; Fill opens and closes the connection itself, so none is opened
        ' here.
        strSelect = "SELECT * FROM CUVPY;"
        OleDbConnection = New System.Data.OleDb.OleDbConnection(DBTier.connectionString)
        OleDbDataAdapter = New System.Data.OleDb.OleDbDataAdapter(strSelect, OleDbConnection)
        ds = New System.Data.DataSet

        OleDbDataAdapter.Fill(ds, "CUVPY")

        Return ds
    End Function

    Public Sub VersesAddItem(ByVal VNbr As Integer, ByVal Verse As String, ByVal VersePY As String)

        Dim OleDbCommand As System.Data.OleDb.OleDbCommand = New System.Data.OleDb.OleDbCommand()
        Dim OleDbParameter As System.Data.OleDb.OleDbParameter = New System.Data.OleDb.OleDbParameter()
        Dim OleDbParameter2 As System.Data.OleDb.OleDbParameter = New System.Data.OleDb.OleDbParameter()
        Dim OleDbParameter3 As System.Data.OleDb.OleDbParameter = New System.Data.OleDb.OleDbParameter()
        Dim OleDbConnection As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection(DBTier.connectionString)

        ' OLE DB binds parameters by position, not by name, so the Add order below must match the
        ' parameter order of procVersesAddItem.
        OleDbCommand.Connection = OleDbConnection

        With OleDbParameter
            .ParameterName = "VNbr"
            .OleDbType = OleDbType.Integer
            .Value = VNbr
        End With
        OleDbCommand.Parameters.Add(OleDbParameter)

        With OleDbParameter2
            .ParameterName = "Verse"
            .OleDbType = OleDbType.VarChar
            .Value = Verse
        End With
        OleDbCommand.Parameters.Add(OleDbParameter2)

        With OleDbParameter3
            .ParameterName = "VersePY"
            .OleDbType = OleDbType.VarChar
            .Value = VersePY
        End With
        OleDbCommand.Parameters.Add(OleDbParameter3)

        OleDbCommand.CommandText = "EXECUTE procVersesAddItem"
        OleDbConnection.Open()
        OleDbCommand.ExecuteNonQuery()
        OleDbConnection.Close()

    End Sub


    Public Sub VerseUpdateItem(ByVal TableName As String, ByVal VNbr As String, ByVal Verse As String, ByVal VersePY As String)

        Dim OleDbCommand As System.Data.OleDb.OleDbCommand = New System.Data.OleDb.OleDbCommand()
        Dim OleDbParameter As System.Data.OleDb.OleDbParameter = New System.Data.OleDb.OleDbParameter()
        Dim strVerseID As String
        Dim OleDbParameter2 As System.Data.OleDb.OleDbParameter = New System.Data.OleDb.OleDbParameter()
        Dim OleDbParameter3 As System.Data.OleDb.OleDbParameter = New System.Data.OleDb.OleDbParameter()
        Dim OleDbConnection As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection(DBTier.connectionString)

        OleDbCommand.Connection = OleDbConnection

        ' Pads the chapter to three digits, so "5" becomes "005" and "12" becomes "012"; text of
        ' three or more characters is left as it is.
        strChapterNr = pyBibleFREE.Browser.ChapterNr.Text
        If Len(strChapterNr) = 1 Then
            strChapterNr = "00" & strChapterNr
        ElseIf Len(strChapterNr) = 2 Then
            strChapterNr = "0" & strChapterNr
        End If

        Dim strVerseNr As String = System.Convert.ToString(VNbr)
        If Len(strVerseNr) = 1 Then
            strVerseNr = "00" & strVerseNr
        ElseIf Len(strVerseNr) = 2 Then
            strVerseNr = "0" & strVerseNr
        End If

        ' With strBookNr "01", chapter "3" and VNbr 16, this gives "01" & "003" & "016" =
        ' "01003016".
        strVerseID = strBookNr & strChapterNr & strVerseNr

        ' The three parameters are bound in the order ID, Verse, VersePY, and both stored queries
        ' receive the same collection.
        With OleDbParameter
            .ParameterName = "inVerseID"
            .OleDbType = OleDbType.VarChar
            .Value = strVerseID
        End With
        OleDbCommand.Parameters.Add(OleDbParameter)

        With OleDbParameter2
            .ParameterName = "inVerse"
            .OleDbType = OleDbType.VarChar
            .Value = Verse
        End With
        OleDbCommand.Parameters.Add(OleDbParameter2)

        With OleDbParameter3
            .ParameterName = "inVersePY"
            .OleDbType = OleDbType.VarChar
            .Value = VersePY
        End With
        OleDbCommand.Parameters.Add(OleDbParameter3)

        ' An empty VersePY updates only Verse, and an empty Verse updates only VersePY. When both
        ' are empty the first branch runs procUpdateVerse.
        If VersePY = "" Then
            OleDbCommand.CommandText = "EXECUTE procUpdateVerse"
            OleDbConnection.Open()
            OleDbCommand.ExecuteNonQuery()
            OleDbConnection.Close()
        ElseIf Verse = "" Then
            OleDbCommand.CommandText = "EXECUTE procUpdateVersePY"
            OleDbConnection.Open()
            OleDbCommand.ExecuteNonQuery()
            OleDbConnection.Close()
        ElseIf VersePY <> "" And Verse <> "" Then

            ' When both texts are given, the two queries run one after the other, each on a
            ' freshly opened connection, reusing the same command and parameters.
            OleDbCommand.CommandText = "EXECUTE procUpdateVerse"
            OleDbConnection.Open()
            OleDbCommand.ExecuteNonQuery()
            OleDbConnection.Close()

            OleDbCommand.CommandText = "EXECUTE procUpdateVersePY"
            OleDbConnection.Open()
            OleDbCommand.ExecuteNonQuery()
            OleDbConnection.Close()
        End If


    End Sub

    Public Sub VersesDeleteItem(ByVal ProductID As Integer)

        Dim OleDbCommand As System.Data.OleDb.OleDbCommand = New System.Data.OleDb.OleDbCommand()
        Dim OleDbParameter As System.Data.OleDb.OleDbParameter = New System.Data.OleDb.OleDbParameter()
        Dim OleDbConnection As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection(DBTier.connectionString)

        OleDbCommand.Connection = OleDbConnection

        With OleDbParameter
            .ParameterName = "inProductID"
            .OleDbType = OleDbType.Integer
            .Value = ProductID
        End With
        OleDbCommand.Parameters.Add(OleDbParameter)

        ' The single positional parameter carries the integer key that procVersesDeleteItem
        ' matches on.
        OleDbCommand.CommandText = "EXECUTE procVersesDeleteItem"
        OleDbConnection.Open()
        OleDbCommand.ExecuteNonQuery()
        OleDbConnection.Close()
    End Sub

    Public Sub VerseGetItem(ByVal VNbr As Integer)

        Dim strSelect As String
        Dim strVerseID As String
        Dim OleDbConnection As System.Data.OleDb.OleDbConnection
        Dim OleDbCommand As System.Data.OleDb.OleDbCommand
        Dim OleDbDataReader As System.Data.OleDb.OleDbDataReader

        ' Same chapter and verse padding as VerseUpdateItem, so both methods build the same ID for
        ' the same chapter box and verse number.
        strChapterNr = pyBibleFREE.Browser.ChapterNr.Text

        If Len(strChapterNr) = 1 Then
            strChapterNr = "00" & strChapterNr
        ElseIf Len(strChapterNr) = 2 Then
            strChapterNr = "0" & strChapterNr
        End If

        Dim strVerseNr As String = System.Convert.ToString(VNbr)
        If Len(strVerseNr) = 1 Then
            strVerseNr = "00" & strVerseNr
        ElseIf Len(strVerseNr) = 2 Then
            strVerseNr = "0" & strVerseNr
        End If

        strVerseID = strBookNr & strChapterNr & strVerseNr

        ' The ? placeholder is positional, so the name given to AddWithValue only labels it.
        strSelect = "SELECT VerseID, Verse, VersePY FROM CUVPY WHERE VerseID=?"
        OleDbCommand = New System.Data.OleDb.OleDbCommand(strSelect)
        OleDbCommand.Parameters.AddWithValue("VerseID", strVerseID)

        OleDbConnection = New System.Data.OleDb.OleDbConnection(DBTier.connectionString)

        Try
            OleDbConnection.Open()
            OleDbCommand.Connection = OleDbConnection

            OleDbDataReader = OleDbCommand.ExecuteReader(System.Data.CommandBehavior.SingleResult)

            ' If no row matches, Read returns False and GetString throws. The catch then shows the
            ' message, strVerse and strVersePY keep their previous values, and the connection is
            ' closed all the same.
            OleDbDataReader.Read()
            ' Column indexes 1 and 2 follow the SELECT list, so reordering the columns in
            ' strSelect would change what these read.
            strVerse = OleDbDataReader.GetString(1)
            strVersePY = OleDbDataReader.GetString(2)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            OleDbConnection.Close()
        End Try
    End Sub

    Public Sub VerseIDGetItem(ByVal VerseID As String)

        Dim strSelect As String
        Dim strVerseID As String
        Dim OleDbConnection As System.Data.OleDb.OleDbConnection
        Dim OleDbCommand As System.Data.OleDb.OleDbCommand
        Dim OleDbDataReader As System.Data.OleDb.OleDbDataReader

        ' Takes a complete verse ID as given, with no padding, unlike VerseGetItem, which builds
        ' the ID from the chapter box and a verse number.
        strVerseID = VerseID
        strSelect = "SELECT VerseID, Verse, VersePY FROM CUVPY WHERE VerseID=?"
        OleDbCommand = New System.Data.OleDb.OleDbCommand(strSelect)
        OleDbCommand.Parameters.AddWithValue("VerseID", strVerseID)

        OleDbConnection = New System.Data.OleDb.OleDbConnection(DBTier.connectionString)

        Try
            OleDbConnection.Open()
            OleDbCommand.Connection = OleDbConnection

            OleDbDataReader = OleDbCommand.ExecuteReader(System.Data.CommandBehavior.SingleResult)

            ' Only the first matching row is read; the results go into the shared strVerse and
            ' strVersePY, as in VerseGetItem.
            OleDbDataReader.Read()
            strVerse = OleDbDataReader.GetString(1)
            strVersePY = OleDbDataReader.GetString(2)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            OleDbConnection.Close()
        End Try
    End Sub

    Public Sub VerseIDUpdate(ByVal TableName As String, ByVal VerseID As String)

        Dim OleDbCommand As System.Data.OleDb.OleDbCommand = New System.Data.OleDb.OleDbCommand()
        Dim OleDbParameter As System.Data.OleDb.OleDbParameter = New System.Data.OleDb.OleDbParameter()
        Dim strVerseID As String
        ' These locals hide the shared strVerse and strVersePY, so this method leaves the values
        ' fetched by the read methods untouched.
        Dim strVerse As String
        Dim strVersePY As String
        Dim OleDbParameter2 As System.Data.OleDb.OleDbParameter = New System.Data.OleDb.OleDbParameter()
        Dim OleDbParameter3 As System.Data.OleDb.OleDbParameter = New System.Data.OleDb.OleDbParameter()
        Dim OleDbConnection As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection(DBTier.connectionString)

        OleDbCommand.Connection = OleDbConnection

        strVerseID = VerseID
        ' The text to store comes from the shared strIDVerse and strIDVersePY fields, not from
        ' parameters.
        strVerse = strIDVerse
        strVersePY = strIDVersePY

        With OleDbParameter
            .ParameterName = "inVerseID"
            .OleDbType = OleDbType.VarChar
            .Value = strVerseID
        End With
        OleDbCommand.Parameters.Add(OleDbParameter)

        With OleDbParameter2
            .ParameterName = "inVerse"
            .OleDbType = OleDbType.VarChar
            .Value = strVerse
        End With
        OleDbCommand.Parameters.Add(OleDbParameter2)

        With OleDbParameter3
            .ParameterName = "inVersePY"
            .OleDbType = OleDbType.VarChar
            .Value = strVersePY
        End With
        OleDbCommand.Parameters.Add(OleDbParameter3)

        ' Same branching as VerseUpdateItem: an empty Vietnamese-free field is skipped, so an
        ' empty VersePY updates Verse only, and an empty Verse updates VersePY only.
        If strVersePY = "" Then
            OleDbCommand.CommandText = "EXECUTE procUpdateVerse"
            OleDbConnection.Open()
            OleDbCommand.ExecuteNonQuery()
            OleDbConnection.Close()
        ElseIf strVerse = "" Then
            OleDbCommand.CommandText = "EXECUTE procUpdateVersePY"
            OleDbConnection.Open()
            OleDbCommand.ExecuteNonQuery()
            OleDbConnection.Close()
        ElseIf strVersePY <> "" And strVerse <> "" Then

            OleDbCommand.CommandText = "EXECUTE procUpdateVerse"
            OleDbConnection.Open()
            OleDbCommand.ExecuteNonQuery()
            OleDbConnection.Close()

            OleDbCommand.CommandText = "EXECUTE procUpdateVersePY"
            OleDbConnection.Open()
            OleDbCommand.ExecuteNonQuery()
            OleDbConnection.Close()
        End If
    End Sub

    Public Function VerseSearch(ByVal VerseSeek As String, ByVal VerseSeekPY As String) As DataSet
        Dim strSelect As String

        Dim OleDbConnection As System.Data.OleDb.OleDbConnection
        Dim OleDbDataAdapter As System.Data.OleDb.OleDbDataAdapter
        Dim ds As System.Data.DataSet

        strSelect = ""

        ' The query is chosen from the Browser form's txtCW and txtPY boxes, not from the
        ' arguments, so an argument is used only when its box is non-empty.
        If Browser.txtCW.Text <> "" And Browser.txtPY.Text = "" Then
            strSelect = "SELECT * FROM CUVPY WHERE " & " InStr(1, Verse, ? ) > 0"
        ElseIf Browser.txtCW.Text = "" And Browser.txtPY.Text <> "" Then
            strSelect = "SELECT * FROM CUVPY WHERE " & " InStr(1, VersePY, ? ) > 0"
        ElseIf Browser.txtCW.Text <> "" And Browser.txtPY.Text <> "" Then
            ' InStr(1, column, ?) > 0 keeps rows whose column contains the search text anywhere;
            ' with both boxes filled, a row must match in both columns.
            strSelect = "SELECT * FROM CUVPY WHERE " & " InStr(1, Verse, ? ) > 0 AND " & "InStr(1, VersePY, ? ) > 0"
        End If

        OleDbConnection = New System.Data.OleDb.OleDbConnection(DBTier.connectionString)
        OleDbDataAdapter = New System.Data.OleDb.OleDbDataAdapter(strSelect, OleDbConnection)
        ' Parameters are added in the same order as the placeholders, Verse first and then
        ' VersePY, which positional binding requires.
        If Browser.txtCW.Text <> "" Then
            OleDbDataAdapter.SelectCommand.Parameters.AddWithValue("VerseSeek", VerseSeek)
        End If
        If Browser.txtPY.Text <> "" Then
            OleDbDataAdapter.SelectCommand.Parameters.AddWithValue("VerseSeekPY", VerseSeekPY)
        End If
        ds = New System.Data.DataSet

        OleDbDataAdapter.Fill(ds, "CUVPY")

        ' Callers read the hit count from countTable instead of counting the returned rows.
        DBTier.countTable = ds.Tables("CUVPY").Rows.Count

        Return ds
    End Function

End Class
