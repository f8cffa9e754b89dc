' Shows the results of a verse search in a list view, and lets a row be opened in the browser or
' sent to the bookmark form. On load the form calls VerseSearch, which picks a column of table
' CUVPY by what the pinyin search text contains, fills a DataSet and sets the shared countTable.
' The form then splits each row's reference ID into book, chapter and verse, and fills both the
' list and the shared 1-based arrays gstrVerseID, gstrVerse and gstrVersePY. The double-click and
' right-click handlers map a list row back to its ID through gstrVerseID, set the shared
' strBookNr, strChapterNr, strVerseNr and Browser.ChapterNr, then call into Browser or BookMarks.
' Book numbers become names through cvtoBookName, which reads the captions of Browser's TSButton1
' to TSButton66.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Public Class foundList

    ''' <summary>
    ''' Builds the result list once per load. It runs the search, builds the headers and then adds
    ''' one row per result. For each row it also stores the ID, the verse text and column 3 in the
    ''' shared arrays at the same index.
    ''' </summary>
    Private Sub foundList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strBookName As String
        Dim nChapterNr As Integer
        Dim sChapterNr As String
        Dim sBookNr As String
        Dim itemNr As Integer
        Dim nVerseNr As Integer
        Dim CommonVerse As String
        Dim strVerseNr As String
        Dim strVersePY As String
        Dim DispReferenceNr As String

        ' Only the rows are removed here. The columns are rebuilt by ListViewMakeColumnHeaders,
        ' which clears them itself.
        lvwFoundVerses.Items.Clear()

        ' VerseSearch sets countTable as a side effect, so this call has to come before the checks
        ' and the loop below that read it.
        Dim foundVerses As DataSet = VerseSearch(seekVersePY, seekVerse)

        lvwFoundVerses.FullRowSelect = False

        ' Both branches do the same work and differ only in the character forms of the captions.
        ' Flag 1 picks the first set, and any other value picks the second.
        If cfontSimpFlag = 1 Then
            ' With no results the form shows a message and leaves before any header is built, so
            ' the list stays empty and the title is left unchanged.
            If countTable = 0 Then
                MsgBox("找 不 到 经 文！", MsgBoxStyle.OkOnly, "经 文 寻 找")
                Exit Sub
            End If

            ' The row count goes into the title, so 12 results put "12" between the fixed text
            ' parts.
            Me.Text = "经 文 寻 找 输 出 （共 " & CStr(countTable) & " 节）"

            ' The arguments come in triples of caption, width and alignment. The four columns
            ' match the four values that ListViewMakeRow gets below.
            ListViewMakeColumnHeaders(lvwFoundVerses, "书 卷", 120, Windows.Forms.HorizontalAlignment.Left, "章 数", 50, Windows.Forms.HorizontalAlignment.Center, "节 数", 50, Windows.Forms.HorizontalAlignment.Center, "经 文 内 容", 1800, Windows.Forms.HorizontalAlignment.Left)
        Else
            If countTable = 0 Then
                MsgBox("找 不 到 經 文！", MsgBoxStyle.OkOnly, "經 文 尋 找")
                Exit Sub
            End If

            Me.Text = "經 文 尋 找 輸 出 （共 " & CStr(countTable) & " 節）"

            ListViewMakeColumnHeaders(lvwFoundVerses, "書 卷", 120, Windows.Forms.HorizontalAlignment.Left, "章 數", 50, Windows.Forms.HorizontalAlignment.Center, "節 數", 50, Windows.Forms.HorizontalAlignment.Center, "經 文 內 容", 1800, Windows.Forms.HorizontalAlignment.Left)

        End If

        Dim n As Integer
        For n = 0 To countTable - 1
            ' itemNr starts at 0 and is raised before use, so the global arrays are 1-based: list
            ' row k is stored at index k + 1. The double-click and right-click handlers rely on
            ' this offset.
            itemNr = itemNr + 1
            ReDim Preserve gstrVerseID(itemNr)
            ' Column 1 holds the reference ID. The last six characters are a three-digit chapter
            ' and a three-digit verse, and everything before them is the book number, so book
            ' numbers of any length split correctly.
            DispReferenceNr = foundVerses.Tables(0).Rows(n).Item(1).ToString
            gstrVerseID(itemNr) = foundVerses.Tables(0).Rows(n).Item(1).ToString
            ' Example "43003016": its length is 8, so the book is Mid(1, 2) = "43", the chapter is
            ' Mid(3, 3) = "003" and the verse is Mid(6, 3) = "016". An ID shorter than six
            ' characters gives Mid a negative length, which raises an error.
            sBookNr = Mid(DispReferenceNr, 1, Len(DispReferenceNr) - 6)
            sChapterNr = Mid(DispReferenceNr, Len(sBookNr) + 1, 3)
            strVerseNr = Mid(DispReferenceNr, Len(sBookNr) + 4, 3)

            ReDim Preserve gstrVerse(itemNr)
            ' Flag 0 takes column 2 and any other value takes column 3. The list cell and
            ' gstrVerse get the same value, so the shared array matches what the row shows.
            If cfontSimpFlag = 0 Then
                CommonVerse = foundVerses.Tables(0).Rows(n).Item(2).ToString
                gstrVerse(itemNr) = foundVerses.Tables(0).Rows(n).Item(2).ToString
            Else
                CommonVerse = foundVerses.Tables(0).Rows(n).Item(3).ToString
                gstrVerse(itemNr) = foundVerses.Tables(0).Rows(n).Item(3).ToString
            End If

            ' A book number outside "1" to "66" gives an empty name here, and the row is still
            ' added.
            strBookName = cvtoBookName(sBookNr)
            ' Converting the chapter and the verse to numbers drops leading zeros, so "003" is
            ' shown as 3.
            nChapterNr = CInt(sChapterNr)
            ' Option Strict Off allows this implicit conversion from String to Integer, so "016"
            ' becomes 16. A non-numeric value raises an InvalidCastException.
            nVerseNr = strVerseNr

            ' The book name becomes the item text, and the chapter, verse and text become subitems
            ' in header order.
            ListViewMakeRow(lvwFoundVerses, strBookName, CStr(nChapterNr), CStr(nVerseNr), CommonVerse)

            ReDim Preserve gstrVersePY(itemNr)
            ' gstrVersePY always takes column 3, whatever cfontSimpFlag is.
            strVersePY = foundVerses.Tables(0).Rows(n).Item(3).ToString
            gstrVersePY(itemNr) = foundVerses.Tables(0).Rows(n).Item(3).ToString
        Next n

    End Sub
    ''' <summary>
    ''' Adds one row to lvw, with item_title as the first cell and each further argument as the next
    ''' subitem, in order. Any number of subitems is accepted, and none gives a one-cell row.
    ''' </summary>
    Private Sub ListViewMakeRow(ByVal lvw As System.Windows.Forms.ListView, ByVal item_title As String, ByVal ParamArray subitem_titles() As String)
        ' Create a ListViewItem.
        Dim lvi As System.Windows.Forms.ListViewItem = lvw.Items.Add(item_title)

        ' Add the subitems.
        For i As Integer = subitem_titles.GetLowerBound(0) To subitem_titles.GetUpperBound(0)
            lvi.SubItems.Add(subitem_titles(i))
        Next i
    End Sub

    ' Create column headers for the requested ListView.
    Private Sub ListViewMakeColumnHeaders(ByVal lvw As System.Windows.Forms.ListView, ByVal ParamArray header_info() As Object)
        ' Remove existing headers, if any.
        lvw.Columns.Clear()

        ' Make new columns.
        For i As Integer = header_info.GetLowerBound(0) To header_info.GetUpperBound(0) Step 3
            ' The header arguments are read three at a time. Their count must be a multiple of
            ' three, or header_info(i + 1) or header_info(i + 2) runs past the array and raises an
            ' error.
            lvw.Columns.Add(CStr(header_info(i)), CInt(header_info(i + 1)), CType(header_info(i + 2), Windows.Forms.HorizontalAlignment))
        Next i
    End Sub

    Private Sub foundList_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDoubleClick
        Dim sServeFileName As String
        sServeFileName = lvwFoundVerses.SelectedItems.ToString()
    End Sub

    ''' <summary>
    ''' Picks the column to search by looking at VerseSeekPY. A digit from 1 to 5 sends it to
    ''' VersePY, a vowel sends it to VersePYx, and anything else sends it to Verse or VerseS
    ''' depending on cfontSimpFlag. In every branch it returns the filled DataSet and sets
    ''' countTable to its row count.
    ''' </summary>
    Public Function VerseSearch(ByVal VerseSeekPY As String, ByVal VerseSeek As String) As DataSet
        Dim sVerseSeekA(4) As String
        sVerseSeekA(0) = "a"
        sVerseSeekA(1) = "e"
        sVerseSeekA(2) = "i"
        sVerseSeekA(3) = "o"
        sVerseSeekA(4) = "u"

        Dim sVersePY5 As String = ""

        Dim i As Integer

        ' Any digit from "1" to "5" leads to the same VersePY query, so the loop only asks whether
        ' one of them occurs. "ai4" therefore goes here, even though it also holds vowels.
        For i = 1 To 5
            Dim VerseSearchValue As String
            Dim VerseSearchPos As Integer
            VerseSearchValue = CStr(i)
            ' InStr returns 0 when VerseSeekPY is Nothing, so a Nothing search text skips both
            ' loops and reaches the final query.
            VerseSearchPos = InStr(VerseSeekPY, VerseSearchValue, CompareMethod.Text)

            If VerseSearchPos > 0 Then
                If VerseSeek = "" Then
                    ' InStr here is the database's own function inside the SQL. With a second
                    ' term, both terms must occur in the same VersePY value.
                    sVersePY5 = "SELECT * FROM CUVPY WHERE  InStr(1, VersePY, ? ) > 0"
                Else
                    sVersePY5 = "SELECT * FROM CUVPY WHERE  InStr(1, VersePY, ? ) > 0 AND InStr(1, VersePY, ? ) > 0"
                End If
                Dim Connection5 As OleDbConnection = New OleDbConnection(connectionString)
                Dim Command5 As OleDbDataAdapter = New OleDbDataAdapter(sVersePY5, Connection5)
                ' OleDb binds the ? placeholders by position, not by name. The first one gets
                ' VerseSeekPY and the second, only added when VerseSeek is not empty, gets
                ' VerseSeek, so the parameter count always matches the placeholders.
                ' If(VerseSeekPY, "") turns Nothing into an empty string.
                Command5.SelectCommand.Parameters.AddWithValue("@VerseSeekPY", If(VerseSeekPY, ""))
                If VerseSeek <> "" Then
                    Command5.SelectCommand.Parameters.AddWithValue("@VerseSeek", VerseSeek)
                End If
                Dim tempVersePY5 As DataSet = New DataSet
                Command5.Fill(tempVersePY5, "CUVPY")
                countTable = tempVersePY5.Tables("CUVPY").Rows.Count
                ' Returning here skips the vowel and text stages.
                Return tempVersePY5
            End If
        Next i

        ' CompareMethod.Text makes this check case-insensitive, so "SHEN" matches "e" just as
        ' "shen" does. Any of the five vowels gives the same VersePYx query.
        For i = 0 To 4
            Dim VerseSearchValue As String
            Dim VerseSearchPos As Integer
            VerseSearchValue = sVerseSeekA(i)
            VerseSearchPos = InStr(VerseSeekPY, VerseSearchValue, CompareMethod.Text)

            If VerseSearchPos > 0 Then
                If VerseSeek = "" Then
                    sVersePY5 = "SELECT * FROM CUVPY WHERE  InStr(1, VersePYx, ? ) > 0"
                Else
                    sVersePY5 = "SELECT * FROM CUVPY WHERE  InStr(1, VersePYx, ? ) > 0 AND InStr(1, VersePYx, ? ) > 0"
                End If
                Dim Connection5 As OleDbConnection = New OleDbConnection(connectionString)
                Dim Command5 As OleDbDataAdapter = New OleDbDataAdapter(sVersePY5, Connection5)
                Command5.SelectCommand.Parameters.AddWithValue("@VerseSeekPY", If(VerseSeekPY, ""))
                If VerseSeek <> "" Then
                    Command5.SelectCommand.Parameters.AddWithValue("@VerseSeek", VerseSeek)
                End If
                Dim tempVersePY5 As DataSet = New DataSet
                Command5.Fill(tempVersePY5, "CUVPY")
                countTable = tempVersePY5.Tables("CUVPY").Rows.Count
                Return tempVersePY5
            End If
        Next i

        ' Reached only when VerseSeekPY has neither a digit from 1 to 5 nor a vowel, such as text
        ' in Chinese characters. Flag 0 searches Verse, and any other value searches VerseS.
        If VerseSeek = "" Then
            If cfontSimpFlag = 0 Then
                sVersePY5 = "SELECT * FROM CUVPY WHERE  InStr(1, Verse, ? ) > 0"
            Else
                sVersePY5 = "SELECT * FROM CUVPY WHERE  InStr(1, VerseS, ? ) > 0"
            End If
        Else
            If cfontSimpFlag = 0 Then
                sVersePY5 = "SELECT * FROM CUVPY WHERE  InStr(1, Verse, ? ) > 0 AND InStr(1, Verse, ? ) > 0"
            Else
                sVersePY5 = "SELECT * FROM CUVPY WHERE  InStr(1, VerseS, ? ) > 0 AND InStr(1, VerseS, ? ) > 0"
            End If
        End If
        Dim Connection As OleDbConnection = New OleDbConnection(connectionString)
        Dim Command As OleDbDataAdapter = New OleDbDataAdapter(sVersePY5, Connection)
        ' As in the stages above, the first placeholder gets VerseSeekPY. The Verse or VerseS
        ' column is therefore matched against VerseSeekPY, with VerseSeek as the optional second
        ' term.
        Command.SelectCommand.Parameters.AddWithValue("@VerseSeekPY", If(VerseSeekPY, ""))
        If VerseSeek <> "" Then
            Command.SelectCommand.Parameters.AddWithValue("@VerseSeek", VerseSeek)
        End If
        Dim tempVersePY As DataSet = New DataSet
        ' Fill opens the closed connection itself and closes it again after reading.
        Command.Fill(tempVersePY, "CUVPY")
        countTable = tempVersePY.Tables("CUVPY").Rows.Count
        Return tempVersePY
    End Function

    ''' <summary>
    ''' Opens the double-clicked verse in the browser. It rebuilds the book, chapter and verse from
    ''' the stored ID, then calls the Browser button handler for that book. SelectedItems.Item(0)
    ''' needs at least one selected row.
    ''' </summary>
    Private Sub lvwFoundVerses_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwFoundVerses.DoubleClick
        Dim nChapterNr As Integer
        Dim nSelectedItemIndex As Integer
        Dim bBookName As String
        nSelectedItemIndex = lvwFoundVerses.SelectedItems.Item(0).Index
        bBookName = lvwFoundVerses.SelectedItems.Item(0).Text

        'Need to find the verse ID, which is stored in the gstrVerseID's array.
        Dim strVerseID As String
        ' List indexes start at 0 and gstrVerseID starts at 1, so row k reads entry k + 1.
        strVerseID = gstrVerseID(nSelectedItemIndex + 1)

        ' Same split as in foundList_Load. strChapterNr is then rewritten without leading zeros.
        strBookNr = Mid(strVerseID, 1, Len(strVerseID) - 6)
        strChapterNr = Mid(strVerseID, Len(strBookNr) + 1, 3)
        nChapterNr = CInt(strChapterNr)

        ' The shared strChapterNr is rewritten without leading zeros, so "003" becomes "3".
        ' strVerseNr below keeps its three-digit form, such as "016".
        strChapterNr = CStr(nChapterNr)
        Browser.ChapterNr.Text = CStr(nChapterNr)
        strVerseNr = Mid(strVerseID, Len(strBookNr) + 4, 3)

        ' The book number is compared as text, so "43" calls TSButton43_Click, while "043" or any
        ' number outside 1 to 66 calls nothing. The shared fields are all set before the call.
        If strBookNr = "1" Then
            Browser.TSButton1_Click(sender, e)
        ElseIf strBookNr = "2" Then
            Browser.TSButton2_Click(sender, e)
        ElseIf strBookNr = "3" Then
            Browser.TSButton3_Click(sender, e)
        ElseIf strBookNr = "4" Then
            Browser.TSButton4_Click(sender, e)
        ElseIf strBookNr = "5" Then
            Browser.TSButton5_Click(sender, e)
        ElseIf strBookNr = "6" Then
            Browser.TSButton6_Click(sender, e)
        ElseIf strBookNr = "7" Then
            Browser.TSButton7_Click(sender, e)
        ElseIf strBookNr = "8" Then
            Browser.TSButton8_Click(sender, e)
        ElseIf strBookNr = "9" Then
            Browser.TSButton9_Click(sender, e)
        ElseIf strBookNr = "10" Then
            Browser.TSButton10_Click(sender, e)
        ElseIf strBookNr = "11" Then
            Browser.TSButton11_Click(sender, e)
        ElseIf strBookNr = "12" Then
            Browser.TSButton12_Click(sender, e)
        ElseIf strBookNr = "13" Then
            Browser.TSButton13_Click(sender, e)
        ElseIf strBookNr = "14" Then
            Browser.TSButton14_Click(sender, e)
        ElseIf strBookNr = "15" Then
            Browser.TSButton15_Click(sender, e)
        ElseIf strBookNr = "16" Then
            Browser.TSButton16_Click(sender, e)
        ElseIf strBookNr = "17" Then
            Browser.TSButton17_Click(sender, e)
        ElseIf strBookNr = "18" Then
            Browser.TSButton18_Click(sender, e)
        ElseIf strBookNr = "19" Then
            Browser.TSButton19_Click(sender, e)
        ElseIf strBookNr = "20" Then
            Browser.TSButton20_Click(sender, e)
        ElseIf strBookNr = "21" Then
            Browser.TSButton21_Click(sender, e)
        ElseIf strBookNr = "22" Then
            Browser.TSButton22_Click(sender, e)
        ElseIf strBookNr = "23" Then
            Browser.TSButton23_Click(sender, e)
        ElseIf strBookNr = "24" Then
            Browser.TSButton24_Click(sender, e)
        ElseIf strBookNr = "25" Then
            Browser.TSButton25_Click(sender, e)
        ElseIf strBookNr = "26" Then
            Browser.TSButton26_Click(sender, e)
        ElseIf strBookNr = "27" Then
            Browser.TSButton27_Click(sender, e)
        ElseIf strBookNr = "28" Then
            Browser.TSButton28_Click(sender, e)
        ElseIf strBookNr = "29" Then
            Browser.TSButton29_Click(sender, e)
        ElseIf strBookNr = "30" Then
            Browser.TSButton30_Click(sender, e)
        ElseIf strBookNr = "31" Then
            Browser.TSButton31_Click(sender, e)
        ElseIf strBookNr = "32" Then
            Browser.TSButton32_Click(sender, e)
        ElseIf strBookNr = "33" Then
            Browser.TSButton33_Click(sender, e)
        ElseIf strBookNr = "34" Then
            Browser.TSButton34_Click(sender, e)
        ElseIf strBookNr = "35" Then
            Browser.TSButton35_Click(sender, e)
        ElseIf strBookNr = "36" Then
            Browser.TSButton36_Click(sender, e)
        ElseIf strBookNr = "37" Then
            Browser.TSButton37_Click(sender, e)
        ElseIf strBookNr = "38" Then
            Browser.TSButton38_Click(sender, e)
        ElseIf strBookNr = "39" Then
            Browser.TSButton39_Click(sender, e)
        ElseIf strBookNr = "40" Then
            Browser.TSButton40_Click(sender, e)
        ElseIf strBookNr = "41" Then
            Browser.TSButton41_Click(sender, e)
        ElseIf strBookNr = "42" Then
            Browser.TSButton42_Click(sender, e)
        ElseIf strBookNr = "43" Then
            Browser.TSButton43_Click(sender, e)
        ElseIf strBookNr = "44" Then
            Browser.TSButton44_Click(sender, e)
        ElseIf strBookNr = "45" Then
            Browser.TSButton45_Click(sender, e)
        ElseIf strBookNr = "46" Then
            Browser.TSButton46_Click(sender, e)
        ElseIf strBookNr = "47" Then
            Browser.TSButton47_Click(sender, e)
        ElseIf strBookNr = "48" Then
            Browser.TSButton48_Click(sender, e)
        ElseIf strBookNr = "49" Then
            Browser.TSButton49_Click(sender, e)
        ElseIf strBookNr = "50" Then
            Browser.TSButton50_Click(sender, e)
        ElseIf strBookNr = "51" Then
            Browser.TSButton51_Click(sender, e)
        ElseIf strBookNr = "52" Then
            Browser.TSButton52_Click(sender, e)
        ElseIf strBookNr = "53" Then
            Browser.TSButton53_Click(sender, e)
        ElseIf strBookNr = "54" Then
            Browser.TSButton54_Click(sender, e)
        ElseIf strBookNr = "55" Then
            Browser.TSButton55_Click(sender, e)
        ElseIf strBookNr = "56" Then
            Browser.TSButton56_Click(sender, e)
        ElseIf strBookNr = "57" Then
            Browser.TSButton57_Click(sender, e)
        ElseIf strBookNr = "58" Then
            Browser.TSButton58_Click(sender, e)
        ElseIf strBookNr = "59" Then
            Browser.TSButton59_Click(sender, e)
        ElseIf strBookNr = "60" Then
            Browser.TSButton60_Click(sender, e)
        ElseIf strBookNr = "61" Then
            Browser.TSButton61_Click(sender, e)
        ElseIf strBookNr = "62" Then
            Browser.TSButton62_Click(sender, e)
        ElseIf strBookNr = "63" Then
            Browser.TSButton63_Click(sender, e)
        ElseIf strBookNr = "64" Then
            Browser.TSButton64_Click(sender, e)
        ElseIf strBookNr = "65" Then
            Browser.TSButton65_Click(sender, e)
        ElseIf strBookNr = "66" Then
            Browser.TSButton66_Click(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' On a right-click with a selected row, it fills the bookmark form with that verse. It uses
    ''' the same ID lookup and splitting as the double-click handler.
    ''' </summary>
    Private Sub lvwFoundVerses_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwFoundVerses.MouseDown
        Dim nChapterNr As Integer
        Dim nSelectedItemIndex As Integer
        Dim bBookName As String

        ' Any error in this handler, such as a bad ID in CInt, moves on to the next statement
        ' without a message. The bookmark fields may then be left partly filled.
        On Error Resume Next

        ' With no row selected, a right-click does nothing.
        If e.Button = System.Windows.Forms.MouseButtons.Right And lvwFoundVerses.SelectedItems.Count > 0 Then

            ' The row used is the one selected when the button goes down, taken from
            ' SelectedItems.
            nSelectedItemIndex = lvwFoundVerses.SelectedItems.Item(0).Index
            bBookName = lvwFoundVerses.SelectedItems.Item(0).Text

            'Need to find the verse ID, which is stored in the gstrVerseID's array.
            Dim strVerseID As String
            strVerseID = gstrVerseID(nSelectedItemIndex + 1)

            strBookNr = Mid(strVerseID, 1, Len(strVerseID) - 6)
            strChapterNr = Mid(strVerseID, Len(strBookNr) + 1, 3)
            nChapterNr = CInt(strChapterNr)

            strChapterNr = CStr(nChapterNr)
            Browser.ChapterNr.Text = CStr(nChapterNr)
            strVerseNr = Mid(strVerseID, Len(strBookNr) + 4, 3)

            ' Shown first, so its Load does not clear the fields filled below.
            BookMarks.Show()
            BookMarks.txtBookID.Text = cvtoBookName(strBookNr)
            BookMarks.txtChapID.Text = CStr(nChapterNr)
            ' CInt removes the leading zeros from the three-digit verse, so "016" is shown as 16.
            BookMarks.txtVerseID.Text = CStr(CInt(strVerseNr))
        End If
    End Sub

    ''' <summary>
    ''' Maps a book number such as "12" to the caption of Browser.TSButton12, so the names follow
    ''' whatever those buttons show. Any other text, including "012" or an empty string, gives an
    ''' empty string.
    ''' </summary>
    Public Function cvtoBookName(ByVal inBookNr As String)
        Dim bookName As String = ""

        If inBookNr = "1" Then
            bookName = Browser.TSButton1.Text
        ElseIf inBookNr = "2" Then
            bookName = Browser.TSButton2.Text
        ElseIf inBookNr = "3" Then
            bookName = Browser.TSButton3.Text
        ElseIf inBookNr = "4" Then
            bookName = Browser.TSButton4.Text
        ElseIf inBookNr = "5" Then
            bookName = Browser.TSButton5.Text
        ElseIf inBookNr = "6" Then
            bookName = Browser.TSButton6.Text
        ElseIf inBookNr = "7" Then
            bookName = Browser.TSButton7.Text
        ElseIf inBookNr = "8" Then
            bookName = Browser.TSButton8.Text
        ElseIf inBookNr = "9" Then
            bookName = Browser.TSButton9.Text
        ElseIf inBookNr = "10" Then
            bookName = Browser.TSButton10.Text
        ElseIf inBookNr = "11" Then
            bookName = Browser.TSButton11.Text
        ElseIf inBookNr = "12" Then
            bookName = Browser.TSButton12.Text
        ElseIf inBookNr = "13" Then
            bookName = Browser.TSButton13.Text
        ElseIf inBookNr = "14" Then
            bookName = Browser.TSButton14.Text
        ElseIf inBookNr = "15" Then
            bookName = Browser.TSButton15.Text
        ElseIf inBookNr = "16" Then
            bookName = Browser.TSButton16.Text
        ElseIf inBookNr = "17" Then
            bookName = Browser.TSButton17.Text
        ElseIf inBookNr = "18" Then
            bookName = Browser.TSButton18.Text
        ElseIf inBookNr = "19" Then
            bookName = Browser.TSButton19.Text
        ElseIf inBookNr = "20" Then
            bookName = Browser.TSButton20.Text
        ElseIf inBookNr = "21" Then
            bookName = Browser.TSButton21.Text
        ElseIf inBookNr = "22" Then
            bookName = Browser.TSButton22.Text
        ElseIf inBookNr = "23" Then
            bookName = Browser.TSButton23.Text
        ElseIf inBookNr = "24" Then
            bookName = Browser.TSButton24.Text
        ElseIf inBookNr = "25" Then
            bookName = Browser.TSButton25.Text
        ElseIf inBookNr = "26" Then
            bookName = Browser.TSButton26.Text
        ElseIf inBookNr = "27" Then
            bookName = Browser.TSButton27.Text
        ElseIf inBookNr = "28" Then
            bookName = Browser.TSButton28.Text
        ElseIf inBookNr = "29" Then
            bookName = Browser.TSButton29.Text
        ElseIf inBookNr = "30" Then
            bookName = Browser.TSButton30.Text
        ElseIf inBookNr = "31" Then
            bookName = Browser.TSButton31.Text
        ElseIf inBookNr = "32" Then
            bookName = Browser.TSButton32.Text
        ElseIf inBookNr = "33" Then
            bookName = Browser.TSButton33.Text
        ElseIf inBookNr = "34" Then
            bookName = Browser.TSButton34.Text
        ElseIf inBookNr = "35" Then
            bookName = Browser.TSButton35.Text
        ElseIf inBookNr = "36" Then
            bookName = Browser.TSButton36.Text
        ElseIf inBookNr = "37" Then
            bookName = Browser.TSButton37.Text
        ElseIf inBookNr = "38" Then
            bookName = Browser.TSButton38.Text
        ElseIf inBookNr = "39" Then
            bookName = Browser.TSButton39.Text
        ElseIf inBookNr = "40" Then
            bookName = Browser.TSButton40.Text
        ElseIf inBookNr = "41" Then
            bookName = Browser.TSButton41.Text
        ElseIf inBookNr = "42" Then
            bookName = Browser.TSButton42.Text
        ElseIf inBookNr = "43" Then
            bookName = Browser.TSButton43.Text
        ElseIf inBookNr = "44" Then
            bookName = Browser.TSButton44.Text
        ElseIf inBookNr = "45" Then
            bookName = Browser.TSButton45.Text
        ElseIf inBookNr = "46" Then
            bookName = Browser.TSButton46.Text
        ElseIf inBookNr = "47" Then
            bookName = Browser.TSButton47.Text
        ElseIf inBookNr = "48" Then
            bookName = Browser.TSButton48.Text
        ElseIf inBookNr = "49" Then
            bookName = Browser.TSButton49.Text
        ElseIf inBookNr = "50" Then
            bookName = Browser.TSButton50.Text
        ElseIf inBookNr = "51" Then
            bookName = Browser.TSButton51.Text
        ElseIf inBookNr = "52" Then
            bookName = Browser.TSButton52.Text
        ElseIf inBookNr = "53" Then
            bookName = Browser.TSButton53.Text
        ElseIf inBookNr = "54" Then
            bookName = Browser.TSButton54.Text
        ElseIf inBookNr = "55" Then
            bookName = Browser.TSButton55.Text
        ElseIf inBookNr = "56" Then
            bookName = Browser.TSButton56.Text
        ElseIf inBookNr = "57" Then
            bookName = Browser.TSButton57.Text
        ElseIf inBookNr = "58" Then
            bookName = Browser.TSButton58.Text
        ElseIf inBookNr = "59" Then
            bookName = Browser.TSButton59.Text
        ElseIf inBookNr = "60" Then
            bookName = Browser.TSButton60.Text
        ElseIf inBookNr = "61" Then
            bookName = Browser.TSButton61.Text
        ElseIf inBookNr = "62" Then
            bookName = Browser.TSButton62.Text
        ElseIf inBookNr = "63" Then
            bookName = Browser.TSButton63.Text
        ElseIf inBookNr = "64" Then
            bookName = Browser.TSButton64.Text
        ElseIf inBookNr = "65" Then
            bookName = Browser.TSButton65.Text
        ElseIf inBookNr = "66" Then
            bookName = Browser.TSButton66.Text
        End If

        ' The function has no As clause, so it returns this String as an Object. Option Strict Off
        ' lets callers use it as a String.
        cvtoBookName = bookName

    End Function

End Class
