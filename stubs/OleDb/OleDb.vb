' A stand-in for the Access database engine (the Jet OLE DB provider behind System.Data.OleDb),
' which Mono does not implement. It holds only the members that the program calls and hands their
' work on to SQLite through Mono.Data.Sqlite: the Data Source file is the database, made on first
' Open from the SQL script of the same name with .sql beside it; ? markers bind by position;
' InStr has VBA's meaning; EXECUTE name runs the saved query of that name from the SavedQueries
' table, where @p1, @p2, ... stand for the parameters in order.
Imports System.Collections.Generic
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Integer] = 3
        [Double] = 5
        VarChar = 200
    End Enum

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property OleDbType As OleDbType
        Public Property Value As Object

        ' As OleDb does, a parameter whose type is set sends its value converted to that type; a
        ' value that does not convert makes the command throw.
        Friend Function TypedValue() As Object
            Select Case OleDbType
                Case OleDbType.Integer : Return Convert.ToInt32(Value)
                Case OleDbType.Double : Return Convert.ToDouble(Value)
                Case OleDbType.VarChar : Return Convert.ToString(Value)
            End Select
            Return Value
        End Function
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Items As New List(Of OleDbParameter)

        Public Function Add(ByVal value As OleDbParameter) As OleDbParameter
            Items.Add(value)
            Return value
        End Function

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Return Add(New OleDbParameter With {.ParameterName = parameterName, .Value = value})
        End Function
    End Class

    Public Class OleDbConnection
        Friend ReadOnly Sqlite As SqliteConnection
        Private ReadOnly dataSource As String

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(InStrFunction))
        End Sub

        Public Sub New(ByVal connectionString As String)
            Dim builder As New Common.DbConnectionStringBuilder()
            builder.ConnectionString = connectionString
            dataSource = CStr(builder("Data Source"))
            Sqlite = New SqliteConnection("Data Source=" & dataSource)
        End Sub

        Public Sub Open()
            Dim isNew As Boolean = Not File.Exists(dataSource)
            Sqlite.Open()
            If isNew Then
                Using script As New SqliteCommand(File.ReadAllText(Path.ChangeExtension(dataSource, ".sql")), Sqlite)
                    script.ExecuteNonQuery()
                End Using
            End If
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Public Property Connection As OleDbConnection
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String)
            CommandText = cmdText
        End Sub

        ' Parameters are named @p1, @p2, ... in order: that binds the saved queries by number,
        ' and SQLite binds each ? marker to the parameter in its position.
        Friend Function ToSqlite() As SqliteCommand
            Dim sql As String = CommandText
            If sql.StartsWith("EXECUTE ", StringComparison.OrdinalIgnoreCase) Then
                Using lookup As New SqliteCommand("SELECT SQL FROM SavedQueries WHERE Name = ?", Connection.Sqlite)
                    lookup.Parameters.AddWithValue("@p1", sql.Substring(8).Trim())
                    sql = CStr(lookup.ExecuteScalar())
                End Using
            End If
            Dim command As New SqliteCommand(sql, Connection.Sqlite)
            For i As Integer = 0 To Parameters.Items.Count - 1
                command.Parameters.AddWithValue("@p" & (i + 1), Parameters.Items(i).TypedValue())
            Next
            Return command
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return ToSqlite().ExecuteNonQuery()
        End Function

        Public Function ExecuteReader(ByVal behavior As CommandBehavior) As OleDbDataReader
            Return New OleDbDataReader(ToSqlite().ExecuteReader(behavior))
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly reader As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            Me.reader = reader
        End Sub

        Public Function Read() As Boolean
            Return reader.Read()
        End Function

        Public Function GetString(ByVal ordinal As Integer) As String
            Return reader.GetString(ordinal)
        End Function
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText) With {.Connection = selectConnection}
        End Sub

        ' Like OleDb's Fill, it opens the closed connection for the query and closes it again.
        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            SelectCommand.Connection.Open()
            Try
                Return New SqliteDataAdapter(SelectCommand.ToSqlite()).Fill(dataSet, srcTable)
            Finally
                SelectCommand.Connection.Close()
            End Try
        End Function
    End Class

    ' Access's InStr(start, text, find): the 1-based position of find in text from start, 0 when it
    ' is not there, start when find is empty, Null when an argument is Null.
    <SqliteFunction(Name:="InStr", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Friend Class InStrFunction
        Inherits SqliteFunction

        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If TypeOf args(1) Is DBNull OrElse TypeOf args(2) Is DBNull Then Return DBNull.Value
            Return Microsoft.VisualBasic.InStr(CInt(args(0)), CStr(args(1)), CStr(args(2)))
        End Function
    End Class

End Namespace
