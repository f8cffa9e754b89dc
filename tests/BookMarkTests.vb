''' <summary>
''' Drives the bookmark manager opened by the browser's button, checking that adding, editing,
''' removing, sorting and dragging change its rows, its caption count and the saved file.
''' OpenBookMarks points xmlBMPath at a copy of BookMarks.xml before the click, so each test starts
''' from the one John 3:16 row the assertions expect. Fill sets the four boxes that Add and Update
''' read, and Drop selects a row and raises a drop over another. The double-click and right-click
''' tests check that a chapter and verse pass from a bookmark to the browser and back.
''' </summary>
Public Class BookMarkTests
    Private Function OpenBookMarks(ByVal b As Browser) As BookMarks
        ' Set before the click so that the form that opens works on this copy, which starts with
        ' the single row asserted below.
        xmlBMPath = CopyOf("BookMarks.xml")
        b.tsbManageBM.PerformClick()
        Return Forms.BookMarks
    End Function

    ''' <summary>
    ''' Empty strings pass through unchanged, which lets tests check that a missing field makes Add
    ''' or Update refuse.
    ''' </summary>
    Private Sub Fill(ByVal bm As BookMarks, ByVal desc As String, ByVal book As String, ByVal chapter As String, ByVal verse As String)
        bm.txtDesc.Text = desc
        bm.txtBookID.Text = book
        bm.txtChapID.Text = chapter
        bm.txtVerseID.Text = verse
    End Sub

    <Fact>
    Public Sub BookmarkAddedIsSavedAndLoadedBack()
        Run(Sub()
                Dim b = Start(0, "1001")
                Dim bm = OpenBookMarks(b)
                Assert.Equal({"神 愛 世 人 約 翰 福 音 3 16"}, Rows(bm.lvwBookMarks))
                ' The form's book and chapter start from the browser's current chapter, Genesis 1.
                Assert.Equal("創 世 紀 1", bm.txtBookID.Text & " " & bm.txtChapID.Text)
                Fill(bm, "起 初", "創 世 紀", "1", "1")
                bm.btnAddSite.PerformClick()
                Assert.Equal("書 簽 管 理 （共 2 個）", bm.Text)
                ' OK must produce the save message that Answer captures; closing and reopening
                ' then lists both rows, so the added row reached the file.
                Assert.Equal("書 簽 儲 存", Answer(Sub() bm.btnOK.PerformClick()))
                bm.Close()
                b.tsbManageBM.PerformClick()
                Assert.Equal({"神 愛 世 人 約 翰 福 音 3 16", "起 初 創 世 紀 1 1"}, Rows(Forms.BookMarks.lvwBookMarks))
            End Sub)
    End Sub

    <Fact>
    Public Sub BookmarkEditsNeedEveryFieldAndActOnTheSelectedRow()
        Run(Sub()
                Dim bm = OpenBookMarks(Start(0, "1001"))
                Fill(bm, "", "創 世 紀", "1", "1")
                ' A blank description makes Add refuse with a message and keeps the single row.
                Assert.Equal("加 入 書 簽", Answer(Sub() bm.btnAddSite.PerformClick()))
                Assert.Equal(1, bm.lvwBookMarks.Items.Count)
                ' With no row selected the click loads nothing, so the book box keeps what Fill
                ' put there.
                Raise(bm.lvwBookMarks, "OnClick", EventArgs.Empty)
                Assert.Equal("創 世 紀", bm.txtBookID.Text)
                bm.lvwBookMarks.Items(0).Selected = True
                ' Once row 0 is selected, the click copies its description and verse into the
                ' boxes.
                Raise(bm.lvwBookMarks, "OnClick", EventArgs.Empty)
                Assert.Equal("神 愛 世 人", bm.txtDesc.Text)
                Assert.Equal("16", bm.txtVerseID.Text)
                bm.txtVerseID.Text = ""
                ' Update refuses a blank verse just as Add refuses a blank description; with 17 it
                ' rewrites the selected row in place.
                Assert.Equal("加 入 書 簽", Answer(Sub() bm.btnUpdate.PerformClick()))
                bm.txtVerseID.Text = "17"
                bm.btnUpdate.PerformClick()
                Assert.Equal({"神 愛 世 人 約 翰 福 音 3 17"}, Rows(bm.lvwBookMarks))
                ' Remove deletes the selected row, and the caption count drops to 0.
                bm.btnRemoveBookMark.PerformClick()
                Assert.Empty(bm.lvwBookMarks.Items)
                Assert.Equal("書 簽 管 理 （共 0 個）", bm.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub BookmarkDoubleClickShowsItsChapter()
        Run(Sub()
                Dim b = Start(0, "1001")
                Dim bm = OpenBookMarks(b)
                bm.lvwBookMarks.Items(0).Selected = True
                ' inVerseIDmin 43003000 is book 43, chapter 003, verse 000, the start of the
                ' bookmark's chapter.
                Raise(bm.lvwBookMarks, "OnDoubleClick", EventArgs.Empty)
                Assert.Equal("約 翰 福 音", b.lblBook.Text)
                Assert.Equal("43003000", inVerseIDmin)
            End Sub)
    End Sub

    <Fact>
    Public Sub RightClickOnTheBrowserFillsABookmarkWithTheFirstResult()
        Run(Sub()
                Dim b = Start(0, "1001")
                b.txtPY.Text = "sheng1"
                PressEnter(b.txtPY.TextBox)
                ' The first result for sheng1 is Ruth 4:22, so the right-click opens the bookmark
                ' form holding chapter 4 and verse 22.
                Raise(b, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))
                Assert.True(Forms.BookMarks.Visible)
                Assert.Equal("4 22", Forms.BookMarks.txtChapID.Text & " " & Forms.BookMarks.txtVerseID.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ColumnClickSortsAscendingThenDescending()
        Run(Sub()
                Dim bm = OpenBookMarks(Start(0, "1001"))
                For Each chapter In {"2", "12", "5"}
                    Fill(bm, "b" & chapter, "創 世 紀", chapter, "1")
                    bm.btnAddSite.PerformClick()
                Next
                ' The sorter compares the column's text as strings, so chapter 12 sorts before 2,
                ' and the first row's chapter 3 falls between 2 and 5.
                Raise(bm.lvwBookMarks, "OnColumnClick", New ColumnClickEventArgs(2))
                Assert.Equal({"12", "2", "3", "5"}, bm.lvwBookMarks.Items.Cast(Of ListViewItem).Select(Function(row) row.SubItems(2).Text))
                ' A second click on the same column reverses the order.
                Raise(bm.lvwBookMarks, "OnColumnClick", New ColumnClickEventArgs(2))
                Assert.Equal({"5", "3", "2", "12"}, bm.lvwBookMarks.Items.Cast(Of ListViewItem).Select(Function(row) row.SubItems(2).Text))
                ' Clicking another column sorts ascending again, and the descriptions starting
                ' with b come before the first row's.
                Raise(bm.lvwBookMarks, "OnColumnClick", New ColumnClickEventArgs(0))
                Assert.Equal({"b12", "b2", "b5", "神 愛 世 人"}, bm.lvwBookMarks.Items.Cast(Of ListViewItem).Select(Function(row) row.Text))
            End Sub)
    End Sub

    <Fact>
    Public Sub DragMovesTheSelectedRowsToTheDropRow()
        Run(Sub()
                Dim b = Start(0, "1001")
                Dim bm = OpenBookMarks(b)
                For Each desc In {"b", "c"}
                    Fill(bm, desc, "創 世 紀", "1", "1")
                    bm.btnAddSite.PerformClick()
                Next
                ' The rows are 神 愛 世 人, b and c; dropping row 0 on row 2 moves it to the end.
                Drop(bm.lvwBookMarks, 0, 2)
                Assert.Equal({"b", "c", "神 愛 世 人"}, bm.lvwBookMarks.Items.Cast(Of ListViewItem).Select(Function(row) row.Text))

                xmlPath = CopyOf("WebSites.xml")
                b.tsbManage.PerformClick()
                ' The site list reorders the same way: row 1 dropped on row 0 moves to the top.
                Drop(Forms.Sites.lvwWebSites, 1, 0)
                Assert.Equal({"網 站 精 選", "聖 詩 軟 件"}, Forms.Sites.lvwWebSites.Items.Cast(Of ListViewItem).Select(Function(row) row.Text))
            End Sub)
    End Sub

    ' Drags row from onto row onto, as the mouse drops it there.
    Private Sub Drop(ByVal list As ListView, ByVal from As Integer, ByVal onto As Integer)
        list.Items(from).Selected = True
        ' DragEventArgs carries screen coordinates, so a point 5 pixels inside the target row is
        ' converted from list coordinates.
        Dim target = list.PointToScreen(New System.Drawing.Point(list.Items(onto).Bounds.X + 5, list.Items(onto).Bounds.Y + 5))
        ' The data object is Nothing and both effects are Move, so the rows moved are those the
        ' selection marks.
        Raise(list, "OnDragDrop", New DragEventArgs(Nothing, 0, target.X, target.Y, DragDropEffects.Move, DragDropEffects.Move))
    End Sub
End Class
