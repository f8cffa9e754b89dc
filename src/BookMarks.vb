' Manages a list of saved Bible-position bookmarks that are stored as XML at xmlBMPath. On form
' load, LoadList streams the file into a four-column list view (description, book, chapter, verse)
' and fills the edit boxes with the reader's current book and chapter. The add, update, remove and
' drag handlers change only the list and the cntBookMark title counter. saveXML, run only from the
' OK button, rewrites the whole file in the same element layout that LoadList reads.
' Double-clicking a row jumps the Browser form to the bookmark's book by matching the stored book
' text against its 66 book-button captions.
Option Explicit On

Imports System

Imports System.Text

Imports System.Xml

Imports System.Xml.XPath

Imports System.Windows.Forms

Partial Public Class BookMarks
    ''' <summary>
    ''' Holds the sort column and direction; ColumnClick toggles these before it calls the list's
    ''' Sort.
    ''' </summary>
    Private lvwColumnSorter As ListViewColumnSorter
    ''' <summary>
    ''' Written by the row Click handler with the selected row's index; no other code in this file
    ''' reads it.
    ''' </summary>
    Dim selIdx As Integer
    ''' <summary>
    ''' Count shown in the window title. LoadList adds one per Desc text, each add adds one, and
    ''' each removal subtracts the rows removed; update and drag leave it unchanged.
    ''' </summary>
    Dim cntBookMark As Integer

    ''' <summary>
    ''' Closing does no writing, so edits made since the last OK are not kept in the file; only
    ''' btnOK_Click calls saveXML.
    ''' </summary>
    Private Sub BookMarks_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' The list is rebuilt from the file every time the form loads, so it reflects the last save.
    ''' </summary>
    Private Sub BookMarks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadList()
    End Sub

    ''' <summary>
    ''' Reads the file as a flat node stream and remembers the name of the most recent start
    ''' element. A text node is then assigned by that name, and a row is emitted when VerseID text
    ''' arrives, using the latest Desc, BookID and ChapID values seen. A bookmark that lacks one of
    ''' those elements therefore reuses the value from the previous bookmark. Afterwards the edit
    ''' boxes are primed with the reader's current book and chapter.
    ''' </summary>
    Private Sub LoadList()
        'Load Book, Chapter, Verse number of VerseNode to Listview lvwBookMarks

        Dim sDesc As String
        Dim sBookName As String
        Dim sBookNr As String
        Dim sChapNr As String
        Dim sVerseNr As String
        Dim sBooknameTC As String

        ' These start empty so that a VerseID appearing before any Desc or BookID yields empty
        ' cells rather than Nothing.
        sDesc = ""
        sBooknameTC = ""
        sVerseNr = ""
        sBookNr = ""
        sChapNr = ""
        ' Reset because the count is rebuilt from the file on every load.
        cntBookMark = 0

        ' Clearing first stops a reload from appending a second copy of every row.
        lvwBookMarks.Items.Clear()


        ' The Try/Finally closes the reader even when Read throws on malformed XML; the exception
        ' itself still reaches the Load handler.
        Dim xmlIN As New XmlTextReader(xmlBMPath)
        Try
            ' With no resolver, the reader does not fetch external resources such as a DTD
            ' referenced by the file.
            xmlIN.XmlResolver = Nothing

            ' Skips the declaration and whitespace to the root element, so the loop's first Read
            ' moves to the root's first child.
            xmlIN.MoveToContent()

            Dim tag As String = ""
            Dim flgItem As Boolean = True
            Dim itmBM As ListViewItem = Nothing

            ' Details view is required for the column headers and sub-item cells to display.
            lvwBookMarks.View = View.Details

            ' Add four columns to the ListView

            If cfontSimpFlag = 1 Then
                ' Simplified-character headers are used when cfontSimpFlag is 1. The column order
                ' must match the sub-item indexes 1 to 3 used by Click, Update, DoubleClick and
                ' saveXML.
                lvwBookMarks.Columns.Add("书 签 标 题", 170, HorizontalAlignment.Center)
                lvwBookMarks.Columns.Add("书 卷", 120, HorizontalAlignment.Center)
                lvwBookMarks.Columns.Add("章 数", 50, HorizontalAlignment.Center)
                lvwBookMarks.Columns.Add("节 数", 100, HorizontalAlignment.Center)

            Else
                ' Traditional-character headers with the same widths and order as the simplified
                ' set.
                lvwBookMarks.Columns.Add("書 簽 標 題", 170, HorizontalAlignment.Center)
                lvwBookMarks.Columns.Add("書 卷", 120, HorizontalAlignment.Center)
                lvwBookMarks.Columns.Add("章 數", 50, HorizontalAlignment.Center)
                lvwBookMarks.Columns.Add("節 數", 100, HorizontalAlignment.Center)
            End If

            Do While xmlIN.Read()

                If flgItem = True Then
                    itmBM = New ListViewItem
                    flgItem = False
                End If

                ' Indentation written by saveXML comes back as Whitespace nodes, not Text, so it
                ' never matches the tag checks below.
                Select Case xmlIN.NodeType

                    Case XmlNodeType.Element
                        tag = xmlIN.Name
                    Case XmlNodeType.Text
                        ' The count follows Desc nodes, not emitted rows, so a bookmark without a
                        ' VerseID still raises the title count.
                        If tag = "Desc" Then
                            cntBookMark = cntBookMark + 1
                            itmBM.Text = xmlIN.Value
                            sDesc = xmlIN.Value
                        End If
                        ' BookID holds the book caption text as shown in the list, not a number,
                        ' because rows take it from txtBookID, which cvtoBookName fills with a
                        ' button caption.
                        If tag = "BookID" Then
                            sBookNr = xmlIN.Value
                            flgItem = True
                        End If
                        If tag = "ChapID" Then
                            sChapNr = xmlIN.Value
                            flgItem = True
                        End If
                        ' VerseID completes a record. For example, Desc "A", BookID "B", ChapID
                        ' "3" and VerseID "16" produce the row A | B | 3 | 16.
                        If tag = "VerseID" Then
                            Dim lsVerse As New ListViewItem(sDesc)

                            ' Each cell is created with the row as its owner and is added after
                            ' the row's Text, which gives column indexes 1, 2 and 3.
                            Dim lsBook = New ListViewItem.ListViewSubItem(lsVerse, sBookNr)

                            Dim lsChap = New ListViewItem.ListViewSubItem(lsVerse, sChapNr)

                            sVerseNr = xmlIN.Value

                            Dim lsVerseNr = New ListViewItem.ListViewSubItem(lsVerse, sVerseNr)

                            ' Drag reordering needs AllowDrop; in this file it is set only here,
                            ' once at least one row has been read.
                            lvwBookMarks.AllowDrop = True

                            lsVerse.SubItems.Add(lsBook)
                            lsVerse.SubItems.Add(lsChap)
                            lsVerse.SubItems.Add(lsVerseNr)
                            lvwBookMarks.Items.Add(lsVerse)
                            flgItem = True
                        End If

                End Select
            Loop
        Finally
            ' Closing releases the file so that saveXML can later overwrite the same path.
            xmlIN.Close()
        End Try

        ' strBookNr and strChapterNr are shared with the reading view and hold the current
        ' position as number text.
        sBookName = strBookNr
        ' The round trip through CInt normalises the text, for example "003" becomes "3"; text
        ' that is not numeric throws here.
        sChapNr = CStr(CInt(strChapterNr))

        ' Converts the book number to its button caption, so the box holds the same form of text
        ' that DoubleClick later matches.
        sBooknameTC = cvtoBookName(sBookName)

        ' The title shows the total count in whichever script cfontSimpFlag selects.
        If cfontSimpFlag = 1 Then
            Me.Text = "书 签 管 理 （共 " & cntBookMark & " 个）"
        Else
            Me.Text = "書 簽 管 理 （共 " & cntBookMark & " 個）"
        End If

        'initialize everything
        txtDesc.Text = ""
        ' Prefilling book and chapter means a bookmark for the current chapter needs only a
        ' description and a verse.
        txtBookID.Text = sBooknameTC
        txtChapID.Text = sChapNr
        txtVerseID.Text = ""

    End Sub

    ''' <summary>
    ''' This is the only path that writes the list back to the file.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        saveXML()
    End Sub

    ''' <summary>
    ''' Appends a row built from the four boxes. Values are not checked as numbers, and duplicates
    ''' are accepted. The chapter must be numeric for a later double-click jump, which converts it
    ''' with CInt.
    ''' </summary>
    Private Sub btnAddSite_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnAddSite.Click


        ' All four fields must be non-empty; Or evaluates every test, which is harmless because
        ' they have no side effects.
        If (txtDesc.Text = "" Or txtBookID.Text = "" _
        Or txtChapID.Text = "" Or txtVerseID.Text = "") Then
            If cfontSimpFlag = 1 Then
                MsgBox("请 输 入 空 格！", MsgBoxStyle.OkOnly, "加 入 书 签")
            Else
                MsgBox("請 輸 入 空 格！", MsgBoxStyle.OkOnly, "加 入 書 簽")
            End If
            Return
        End If

        ' Cells are added in column order: description as Text, then book, chapter and verse at
        ' sub-items 1 to 3.
        Dim lsItem As New ListViewItem

        lsItem.Text = txtDesc.Text
        lsItem.SubItems.Add(txtBookID.Text)
        lsItem.SubItems.Add(txtChapID.Text)
        lsItem.SubItems.Add(txtVerseID.Text)

        lvwBookMarks.Items.Add(lsItem)
        ' Description, book and chapter are cleared, but the verse box keeps its text for the next
        ' entry.
        txtDesc.Text = ""
        txtBookID.Text = ""
        txtChapID.Text = ""
        cntBookMark = cntBookMark + 1
        If cfontSimpFlag = 1 Then
            Me.Text = "书 签 管 理 （共 " & cntBookMark & " 个）"
        Else
            Me.Text = "書 簽 管 理 （共 " & cntBookMark & " 個）"
        End If
    End Sub

    ''' <summary>
    ''' Removes every selected row and lowers the count by the number selected; with nothing
    ''' selected the count and list stay unchanged.
    ''' </summary>
    Private Sub btnRemoveBookMark_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnRemoveBookMark.Click

        ' The selected indices are copied out first, because this live collection changes as rows
        ' are removed.
        Dim rmItems As ListView.SelectedIndexCollection = lvwBookMarks.SelectedIndices

        Dim rmItemIdx As Integer

        'Get the Indices of the selected ListViewItems
        Dim rmIdx() As Integer
        ' The array is kept one slot larger than the number of entries copied into it so far.
        ReDim Preserve rmIdx(0)
        rmIdx(0) = 0

        Dim rmCount As Integer = rmItems.Count

        For rmItemIdx = 0 To rmCount - 1
            ReDim Preserve rmIdx(rmItemIdx + 1)
            rmIdx(rmItemIdx) = rmItems(rmItemIdx)
        Next

        'Remove multiple selected ListViewItems in listview
        'in forward direction
        Dim cntChange As Integer = 0
        Dim idx As Integer

        ' VB evaluates the To bound once, while cntChange is 0, so the loop runs rmCount times.
        ' Each RemoveAt shifts later rows up by one, so the offset is subtracted. For ascending
        ' selections 1 and 4, row 1 is removed first, then index 3, which now holds the former row
        ' 4.
        For idx = 0 To rmCount - cntChange - 1
            lvwBookMarks.Items.RemoveAt(rmIdx(idx) - cntChange)
            cntChange = cntChange + 1
        Next

        ' A decrease by the number of indices copied matches the number of RemoveAt calls made.
        cntBookMark = cntBookMark - rmCount

        If cfontSimpFlag = 1 Then
            Me.Text = "书 签 管 理 （共 " & cntBookMark & " 个）"
        Else
            Me.Text = "書 簽 管 理 （共 " & cntBookMark & " 個）"
        End If

    End Sub

    Private Sub lvwBookMarks_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles lvwBookMarks.Click

        Dim lsIndex As Integer
        Dim lsDesc As String
        Dim lsBookID As String
        Dim lsChapID As String
        Dim lsVerseID As String

        ' A ctrl-click can leave no row selected; the fields then keep their text. The sub-item
        ' order Text, book, chapter, verse matches the columns and saveXML.
        If lvwBookMarks.SelectedItems.Count = 0 Then Return
        lsIndex = lvwBookMarks.SelectedItems(0).Index
        lsDesc = lvwBookMarks.SelectedItems(0).Text
        lsBookID = lvwBookMarks.SelectedItems(0).SubItems(1).Text
        lsChapID = lvwBookMarks.SelectedItems(0).SubItems(2).Text
        lsVerseID = lvwBookMarks.SelectedItems(0).SubItems(3).Text

        ' selIdx keeps the clicked row's position; Update edits SelectedItems(0) directly rather
        ' than using it.
        selIdx = lsIndex
        txtDesc.Text = lsDesc
        txtBookID.Text = lsBookID
        txtChapID.Text = lsChapID
        txtVerseID.Text = lsVerseID

    End Sub

    ''' <summary>
    ''' Overwrites the four cells of the first selected row with the box contents. The change is
    ''' kept in the list only, and saveXML writes it when OK is pressed.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnUpdate.Click

        'Update the selected bookmark with the changed text.

        If txtDesc.Text = "" Or txtBookID.Text = "" Or _
            txtChapID.Text = "" Or txtVerseID.Text = "" Then
            ' Validation runs before the selection check, so empty fields produce the message even
            ' when no row is selected.
            If cfontSimpFlag = 1 Then
                MsgBox("请 输 入 空 格！", MsgBoxStyle.OkOnly, "加 入 书 签")
            Else
                MsgBox("請 輸 入 空 格！", MsgBoxStyle.OkOnly, "加 入 書 簽")
            End If

            Return
        End If
        ' Returns quietly when no row is selected, leaving the list unchanged.
        If lvwBookMarks.SelectedItems.Count = 0 Then Return
        Me.lvwBookMarks.SelectedItems(0).Text = Me.txtDesc.Text
        Me.lvwBookMarks.SelectedItems(0).SubItems(1).Text = Me.txtBookID.Text
        Me.lvwBookMarks.SelectedItems(0).SubItems(2).Text = Me.txtChapID.Text
        Me.lvwBookMarks.SelectedItems(0).SubItems(3).Text = Me.txtVerseID.Text


    End Sub

    ''' <summary>
    ''' Jumps the Browser form to the row's book and chapter. Both chapter values are set before the
    ''' matching book button's click handler is called. If no caption matches, the chapter values
    ''' have still changed and nothing else happens. The verse cell is not read.
    ''' </summary>
    Private Sub lvwBookMarks_DoubleClick(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles lvwBookMarks.DoubleClick

        'Rocket to selected bookmark
        Dim lsIndex As Integer
        Dim lsDesc As String
        Dim lsBookID As String
        Dim lsChapID As String
        Dim intChapID As Integer

        lsIndex = lvwBookMarks.SelectedItems(0).Index
        lsDesc = lvwBookMarks.SelectedItems(0).Text
        lsBookID = lvwBookMarks.SelectedItems(0).SubItems(1).Text
        lsChapID = lvwBookMarks.SelectedItems(0).SubItems(2).Text
        ' A non-numeric chapter cell throws here; "12" becomes 12 and then "12" again.
        intChapID = CInt(lsChapID)

        strChapterNr = CStr(intChapID)
        Browser.ChapterNr.Text = CStr(intChapID)

        'Bible Book Browser Selection 1-66
        If lsBookID = Browser.TSButton1.Text Then
            Browser.TSButton1_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton2.Text Then
            Browser.TSButton2_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton3.Text Then
            Browser.TSButton3_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton4.Text Then
            Browser.TSButton4_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton5.Text Then
            Browser.TSButton5_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton6.Text Then
            Browser.TSButton6_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton7.Text Then
            Browser.TSButton7_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton8.Text Then
            Browser.TSButton8_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton9.Text Then
            Browser.TSButton9_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton10.Text Then
            Browser.TSButton10_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton11.Text Then
            Browser.TSButton11_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton12.Text Then
            Browser.TSButton12_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton13.Text Then
            Browser.TSButton13_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton14.Text Then
            Browser.TSButton14_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton15.Text Then
            Browser.TSButton15_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton16.Text Then
            Browser.TSButton16_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton17.Text Then
            Browser.TSButton17_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton18.Text Then
            Browser.TSButton18_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton19.Text Then
            Browser.TSButton19_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton20.Text Then
            Browser.TSButton20_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton21.Text Then
            Browser.TSButton21_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton22.Text Then
            Browser.TSButton22_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton23.Text Then
            Browser.TSButton23_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton24.Text Then
            Browser.TSButton24_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton25.Text Then
            Browser.TSButton25_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton26.Text Then
            Browser.TSButton26_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton27.Text Then
            Browser.TSButton27_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton28.Text Then
            Browser.TSButton28_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton29.Text Then
            Browser.TSButton29_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton30.Text Then
            Browser.TSButton30_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton31.Text Then
            Browser.TSButton31_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton32.Text Then
            Browser.TSButton32_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton33.Text Then
            Browser.TSButton33_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton34.Text Then
            Browser.TSButton34_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton35.Text Then
            Browser.TSButton35_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton36.Text Then
            Browser.TSButton36_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton37.Text Then
            Browser.TSButton37_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton38.Text Then
            Browser.TSButton38_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton39.Text Then
            Browser.TSButton39_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton40.Text Then
            Browser.TSButton40_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton41.Text Then
            Browser.TSButton41_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton42.Text Then
            Browser.TSButton42_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton43.Text Then
            Browser.TSButton43_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton44.Text Then
            Browser.TSButton44_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton45.Text Then
            Browser.TSButton45_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton46.Text Then
            Browser.TSButton46_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton47.Text Then
            Browser.TSButton47_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton48.Text Then
            Browser.TSButton48_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton49.Text Then
            Browser.TSButton49_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton50.Text Then
            Browser.TSButton50_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton51.Text Then
            Browser.TSButton51_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton52.Text Then
            Browser.TSButton52_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton53.Text Then
            Browser.TSButton53_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton54.Text Then
            Browser.TSButton54_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton55.Text Then
            Browser.TSButton55_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton56.Text Then
            Browser.TSButton56_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton57.Text Then
            Browser.TSButton57_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton58.Text Then
            Browser.TSButton58_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton59.Text Then
            Browser.TSButton59_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton60.Text Then
            Browser.TSButton60_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton61.Text Then
            Browser.TSButton61_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton62.Text Then
            Browser.TSButton62_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton63.Text Then
            Browser.TSButton63_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton64.Text Then
            Browser.TSButton64_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton65.Text Then
            Browser.TSButton65_Click(sender, e)
            Exit Sub
        ElseIf lsBookID = Browser.TSButton66.Text Then
            Browser.TSButton66_Click(sender, e)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Maps the number text "1" to "66" to the caption of the button with that number; for example,
    ''' "40" returns TSButton40's text. Matching is exact string comparison, so "01", " 1", "0" or
    ''' "67" all return an empty string.
    ''' </summary>
    Public Function cvtoBookName(ByVal inBookNr As String) As String

        Dim sBookName As String
        sBookName = ""

        If inBookNr = "1" Then
            sBookName = Browser.TSButton1.Text
        ElseIf inBookNr = "2" Then
            sBookName = Browser.TSButton2.Text
        ElseIf inBookNr = "3" Then
            sBookName = Browser.TSButton3.Text
        ElseIf inBookNr = "4" Then
            sBookName = Browser.TSButton4.Text
        ElseIf inBookNr = "5" Then
            sBookName = Browser.TSButton5.Text
        ElseIf inBookNr = "6" Then
            sBookName = Browser.TSButton6.Text
        ElseIf inBookNr = "7" Then
            sBookName = Browser.TSButton7.Text
        ElseIf inBookNr = "8" Then
            sBookName = Browser.TSButton8.Text
        ElseIf inBookNr = "9" Then
            sBookName = Browser.TSButton9.Text
        ElseIf inBookNr = "10" Then
            sBookName = Browser.TSButton10.Text
        ElseIf inBookNr = "11" Then
            sBookName = Browser.TSButton11.Text
        ElseIf inBookNr = "12" Then
            sBookName = Browser.TSButton12.Text
        ElseIf inBookNr = "13" Then
            sBookName = Browser.TSButton13.Text
        ElseIf inBookNr = "14" Then
            sBookName = Browser.TSButton14.Text
        ElseIf inBookNr = "15" Then
            sBookName = Browser.TSButton15.Text
        ElseIf inBookNr = "16" Then
            sBookName = Browser.TSButton16.Text
        ElseIf inBookNr = "17" Then
            sBookName = Browser.TSButton17.Text
        ElseIf inBookNr = "18" Then
            sBookName = Browser.TSButton18.Text
        ElseIf inBookNr = "19" Then
            sBookName = Browser.TSButton19.Text
        ElseIf inBookNr = "20" Then
            sBookName = Browser.TSButton20.Text
        ElseIf inBookNr = "21" Then
            sBookName = Browser.TSButton21.Text
        ElseIf inBookNr = "22" Then
            sBookName = Browser.TSButton22.Text
        ElseIf inBookNr = "23" Then
            sBookName = Browser.TSButton23.Text
        ElseIf inBookNr = "24" Then
            sBookName = Browser.TSButton24.Text
        ElseIf inBookNr = "25" Then
            sBookName = Browser.TSButton25.Text
        ElseIf inBookNr = "26" Then
            sBookName = Browser.TSButton26.Text
        ElseIf inBookNr = "27" Then
            sBookName = Browser.TSButton27.Text
        ElseIf inBookNr = "28" Then
            sBookName = Browser.TSButton28.Text
        ElseIf inBookNr = "29" Then
            sBookName = Browser.TSButton29.Text
        ElseIf inBookNr = "30" Then
            sBookName = Browser.TSButton30.Text
        ElseIf inBookNr = "31" Then
            sBookName = Browser.TSButton31.Text
        ElseIf inBookNr = "32" Then
            sBookName = Browser.TSButton32.Text
        ElseIf inBookNr = "33" Then
            sBookName = Browser.TSButton33.Text
        ElseIf inBookNr = "34" Then
            sBookName = Browser.TSButton34.Text
        ElseIf inBookNr = "35" Then
            sBookName = Browser.TSButton35.Text
        ElseIf inBookNr = "36" Then
            sBookName = Browser.TSButton36.Text
        ElseIf inBookNr = "37" Then
            sBookName = Browser.TSButton37.Text
        ElseIf inBookNr = "38" Then
            sBookName = Browser.TSButton38.Text
        ElseIf inBookNr = "39" Then
            sBookName = Browser.TSButton39.Text
        ElseIf inBookNr = "40" Then
            sBookName = Browser.TSButton40.Text
        ElseIf inBookNr = "41" Then
            sBookName = Browser.TSButton41.Text
        ElseIf inBookNr = "42" Then
            sBookName = Browser.TSButton42.Text
        ElseIf inBookNr = "43" Then
            sBookName = Browser.TSButton43.Text
        ElseIf inBookNr = "44" Then
            sBookName = Browser.TSButton44.Text
        ElseIf inBookNr = "45" Then
            sBookName = Browser.TSButton45.Text
        ElseIf inBookNr = "46" Then
            sBookName = Browser.TSButton46.Text
        ElseIf inBookNr = "47" Then
            sBookName = Browser.TSButton47.Text
        ElseIf inBookNr = "48" Then
            sBookName = Browser.TSButton48.Text
        ElseIf inBookNr = "49" Then
            sBookName = Browser.TSButton49.Text
        ElseIf inBookNr = "50" Then
            sBookName = Browser.TSButton50.Text
        ElseIf inBookNr = "51" Then
            sBookName = Browser.TSButton51.Text
        ElseIf inBookNr = "52" Then
            sBookName = Browser.TSButton52.Text
        ElseIf inBookNr = "53" Then
            sBookName = Browser.TSButton53.Text
        ElseIf inBookNr = "54" Then
            sBookName = Browser.TSButton54.Text
        ElseIf inBookNr = "55" Then
            sBookName = Browser.TSButton55.Text
        ElseIf inBookNr = "56" Then
            sBookName = Browser.TSButton56.Text
        ElseIf inBookNr = "57" Then
            sBookName = Browser.TSButton57.Text
        ElseIf inBookNr = "58" Then
            sBookName = Browser.TSButton58.Text
        ElseIf inBookNr = "59" Then
            sBookName = Browser.TSButton59.Text
        ElseIf inBookNr = "60" Then
            sBookName = Browser.TSButton60.Text
        ElseIf inBookNr = "61" Then
            sBookName = Browser.TSButton61.Text
        ElseIf inBookNr = "62" Then
            sBookName = Browser.TSButton62.Text
        ElseIf inBookNr = "63" Then
            sBookName = Browser.TSButton63.Text
        ElseIf inBookNr = "64" Then
            sBookName = Browser.TSButton64.Text
        ElseIf inBookNr = "65" Then
            sBookName = Browser.TSButton65.Text
        ElseIf inBookNr = "66" Then
            sBookName = Browser.TSButton66.Text
        End If

        ' An empty result leaves txtBookID empty in LoadList, and Add then refuses to save until a
        ' book is typed.
        Return sBookName

    End Function

    Private Sub lvwBookMarks_ColumnClick(ByVal sender As System.Object, _
ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwBookMarks.ColumnClick

        ' Determine whether the column is the same as the last column clicked.
        If e.Column = lvwColumnSorter.SortColumn Then

            ' Reverse the current sort direction for this column.
            If lvwColumnSorter.Order = SortOrder.Ascending Then
                lvwColumnSorter.Order = SortOrder.Descending
            Else
                lvwColumnSorter.Order = SortOrder.Ascending
            End If
        Else
            ' Set the column number that is to be sorted; default to ascending.
            lvwColumnSorter.SortColumn = e.Column
            ' Sorting reorders the Items collection, and saveXML writes rows in Items order, so a
            ' sort followed by OK saves the sorted order.
            lvwColumnSorter.Order = SortOrder.Ascending
        End If

        ' Perform the sort with these new sort options.
        lvwBookMarks.Sort()

    End Sub

    ''' <summary>
    ''' Moves the selected rows to the row under the drop point. Each item is cloned, inserted at
    ''' the target, and then the original is removed. Dragging row 1 onto row 4 inserts the clone at
    ''' 5, and removing row 1 leaves it at index 4. Dragging row 5 onto row 2 inserts at 2 plus the
    ''' item's position in the selection.
    ''' </summary>
    Private Sub lvwBookMarks_DragDrop(ByVal sender As System.Object, _
    ByVal e As System.Windows.Forms.DragEventArgs) Handles lvwBookMarks.DragDrop

        ' A drop with nothing selected is ignored.
        If lvwBookMarks.SelectedItems.Count = 0 Then Exit Sub

        'Returns the location of the mouse pointer in the ListView control.
        Dim p As Point = lvwBookMarks.PointToClient(New Point(e.X, e.Y))

        'Obtain the item that is located at the specified location of the mouse pointer.
        Dim dragToItem As ListViewItem = lvwBookMarks.GetItemAt(p.X, p.Y)

        ' Dropping on empty space below the last row does nothing, because GetItemAt returns
        ' Nothing there.
        If dragToItem Is Nothing Then Exit Sub

        'Obtain the index of the item at the mouse pointer.
        Dim dragIndex As Integer = dragToItem.Index

        ' The selection is copied first because removing dragged rows changes SelectedItems; the
        ' loop bound is fixed at the count when the loop starts.
        Dim i As Integer

        'Keep the selected items before moving them.
        Dim selItems(lvwBookMarks.SelectedItems.Count) As ListViewItem

        For i = 0 To lvwBookMarks.SelectedItems.Count - 1
            selItems(i) = lvwBookMarks.SelectedItems(i)
        Next

        For i = 0 To lvwBookMarks.SelectedItems.Count - 1

            'Obtain the dragged item.
            Dim dragItem As ListViewItem = selItems(i)

            Dim itemIndex As Integer = dragIndex


            ' When an item already sits at the target index, the whole handler exits and any later
            ' selected items are not moved.
            If itemIndex = dragItem.Index Then Exit Sub

            If dragItem.Index < itemIndex Then
                itemIndex = itemIndex + 1
            Else
                itemIndex = (dragIndex + i)
            End If

            'Insert the dragged item into the current location.
            Dim insertitem As ListViewItem = CType(dragItem.Clone, ListViewItem)

            ' The clone is inserted before the original is removed, so the target index is
            ' computed against the list that still contains the dragged row.
            lvwBookMarks.Items.Insert(itemIndex, insertitem)

            'Removes the dragged item from the original location.
            lvwBookMarks.Items.Remove(dragItem)

        Next
    End Sub

    ''' <summary>
    ''' Allows a Move only when the data carries the type name of the SelectedListViewItemCollection
    ''' that ItemDrag passes. Any other data, such as files or text, keeps the default effect of
    ''' None, so it cannot be dropped. The + in the name separates the nested class from ListView.
    ''' </summary>
    Private Sub lvwBookMarks_DragEnter(ByVal sender As System.Object, _
    ByVal e As System.Windows.Forms.DragEventArgs) Handles _
        lvwBookMarks.DragEnter

        Dim i As Integer
        For i = 0 To e.Data.GetFormats.Length - 1
            'Checks if the dragged item is in the required format.
            If e.Data.GetFormats()(i).Equals("System.Windows.Forms.ListView+SelectedListViewItemCollection") Then
                e.Effect = DragDropEffects.Move
            End If
        Next

    End Sub

    ''' <summary>
    ''' Keeps the rows near the pointer in view while dragging. s_ignoreHover is a static guard that
    ''' makes a DragOver arriving mid-handling return at once. s_prevItem records the last hovered
    ''' index, so the list can be scrolled one row in the direction of movement.
    ''' </summary>
    Private Sub lvwBookMarks_DragOver(ByVal sender As System.Object, _
    ByVal e As System.Windows.Forms.DragEventArgs) Handles lvwBookMarks.DragOver
        Static s_ignoreHover As Boolean = False
        Static s_prevItem As Integer = 0

        Dim index As Integer = 0
        Dim ht As Integer
        Try
            If s_ignoreHover Then
                Return
            End If
            s_ignoreHover = True

            ' The point is converted to form coordinates, so the list's Left and Top are subtracted.
            ' For example, with Top 137, a form y of 200 becomes list y 63.
            ht = lvwBookMarks.Top
            Dim p As Point = Me.PointToClient(New Point(e.X, e.Y))

            ' Subtracting Left and Top gives list coordinates only when the list sits directly on
            ' the form.
            Dim dragToItem As ListViewItem = lvwBookMarks.GetItemAt(p.X - lvwBookMarks.Left, p.Y - ht)
            ' Over empty list space the handler returns before setting Effect and releases the
            ' guard.
            If dragToItem Is Nothing Then
                s_ignoreHover = False
                Return
            End If


            ' A stored value of 0 means nothing has been recorded yet, so the first hovered row,
            ' or row 0, is only recorded and no scrolling occurs.
            If s_prevItem = 0 Then
                s_prevItem = dragToItem.Index
            ElseIf dragToItem.Index < s_prevItem Then
                Try
                    ' Moving up scrolls to one row above the previous hover; the empty Catch
                    ' absorbs any EnsureVisible failure and leaves s_prevItem as it was.
                    lvwBookMarks.EnsureVisible(s_prevItem - 1)

                    s_prevItem = dragToItem.Index
                Catch
                End Try
            ElseIf dragToItem.Index > s_prevItem Then
                Try
                    ' Moving down asks for one row past the previous hover; past the last row
                    ' EnsureVisible throws, and the Catch leaves s_prevItem unchanged.
                    lvwBookMarks.EnsureVisible(s_prevItem + 1)
                    s_prevItem = dragToItem.Index
                Catch
                End Try
            Else
                s_prevItem = dragToItem.Index

                dragToItem.EnsureVisible()
            End If
            e.Effect = DragDropEffects.Move

            s_ignoreHover = False
        Catch ex As Exception
            ' Any other failure refuses the drop for this event and clears the guard, so the next
            ' DragOver runs normally.
            e.Effect = DragDropEffects.None
            s_ignoreHover = False
        End Try
    End Sub

    Private Sub lvwBookMarks_ItemDrag(ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lvwBookMarks.ItemDrag
        ' The live selected-items collection is the drag data, so all selected rows travel
        ' together and DragEnter recognises their type name.
        Me.lvwBookMarks.DoDragDrop(lvwBookMarks.SelectedItems, DragDropEffects.Move)

    End Sub

    ''' <summary>
    ''' Overwrites the file at xmlBMPath with indented UTF-8 XML: a BookMarks root and one BookMark
    ''' per row, containing Desc, BookID, ChapID and VerseID. These are exactly the names LoadList
    ''' matches. Rows are written in display order, so drag moves and sorts are persisted.
    ''' </summary>
    Private Sub saveXML()

        'Save listView to XMLFile.

        Dim xmlOut As New XmlTextWriter(xmlBMPath, System.Text.Encoding.UTF8)

        'Format the XML output to be indented
        xmlOut.Formatting = Formatting.Indented

        'Write out the XML declaration
        xmlOut.WriteStartDocument()

        'Element Name "BookMarks"
        xmlOut.WriteStartElement("BookMarks")


        Dim itmBM As New ListViewItem
        For Each itmBM In lvwBookMarks.Items
            xmlOut.WriteStartElement("BookMark")
            ' WriteElementString escapes characters such as & and <, and the reader in LoadList
            ' returns them unescaped.
            xmlOut.WriteElementString("Desc", itmBM.Text)

            ' Every row in this list has sub-items 1 to 3, because both LoadList and Add create
            ' exactly three.
            xmlOut.WriteElementString("BookID", itmBM.SubItems(1).Text)

            xmlOut.WriteElementString("ChapID", itmBM.SubItems(2).Text)

            xmlOut.WriteElementString("VerseID", itmBM.SubItems(3).Text)

            xmlOut.WriteEndElement()

        Next

        'Close the "BookMarks" element
        xmlOut.WriteEndElement()

        'Write out the end document

        xmlOut.WriteEndDocument()

        'Close and clean up 

        xmlOut.Flush()


        ' Closing releases the file, so that the next LoadList can open it.
        xmlOut.Close()

        xmlOut = Nothing
        ' The confirmation appears only after the file has been closed, in the script chosen by
        ' cfontSimpFlag.
        If cfontSimpFlag = 1 Then
            MsgBox("已 储 存 书 签！", MsgBoxStyle.OkOnly, "书 签 储 存")
        Else
            MsgBox("已 儲 存 書 簽！", MsgBoxStyle.OkOnly, "書 簽 儲 存")
        End If

    End Sub

End Class
