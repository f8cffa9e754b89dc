''' <summary>
''' Runs searches from the browser's two boxes and checks the found list, its caption count and the
''' countTable global. Search sets both boxes, presses Enter in the pinyin box, and returns each row
''' without its last space-separated field, so rows compare as book, chapter and verse. The last
''' test passes a result to the browser by double-click and to the bookmark form by right-click.
''' </summary>
Public Class SearchTests
    Private Function Search(ByVal b As Browser, ByVal chinese As String, ByVal pinyin As String) As String()
        b.txtCW.Text = chinese
        b.txtPY.Text = pinyin
        PressEnter(b.txtPY.TextBox)
        ' LastIndexOf finds the final space, so a row 創 世 紀 1 3 followed by one more field becomes
        ' 創 世 紀 1 3.
        Return Rows(Forms.foundList.lvwFoundVerses).Select(Function(row) row.Substring(0, row.LastIndexOf(" "c))).ToArray()
    End Function

    <Fact>
    Public Sub SearchFindsByChineseTonedAndTonelessPinyin()
        Run(Sub()
                Dim b = Start(0, "1001")
                Assert.Equal({"創 世 紀 1 3"}, Search(b, "光", ""))
                Assert.Equal("經 文 尋 找 輸 出 （共 1 節）", Forms.foundList.Text)
                Assert.Equal({"路 得 記 4 22", "約 翰 福 音 3 16"}, Search(b, "", "sheng1"))
                ' A syllable without a tone digit matches every tone, which adds Genesis 2:3 to
                ' the two sheng1 verses.
                Assert.Equal({"創 世 紀 2 3", "路 得 記 4 22", "約 翰 福 音 3 16"}, Search(b, "", "sheng"))
                ' With both boxes filled, only verses matching both terms are found: yong3 from
                ' the first box and sheng1 from the second.
                Assert.Equal({"約 翰 福 音 3 16"}, Search(b, "yong3", "sheng1"))
            End Sub)
    End Sub

    <Fact>
    Public Sub SearchWithoutMatchSaysSoAndWithoutTermsDoesNothing()
        Run(Sub()
                Dim b = Start(0, "1001")
                Assert.Equal("經 文 尋 找", Answer(Sub() Search(b, "鯨", "")))
                Assert.Equal(0, countTable)
                b.txtCW.Text = ""
                ' With both boxes empty, Enter shows no message and leaves the found list
                ' disposed.
                Assert.Null(Answer(Sub() PressEnter(b.txtCW.TextBox)))
                Assert.True(Forms.m_foundList.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub ResultDoubleClickShowsItsChapterAndRightClickFillsABookmark()
        Run(Sub()
                Dim b = Start(0, "1001")
                Search(b, "", "sheng")
                Dim found = Forms.foundList.lvwFoundVerses
                ' A right-click with no row selected leaves the bookmark form hidden.
                Raise(found, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))
                Assert.False(Forms.BookMarks.Visible)
                found.Items(2).Selected = True
                Raise(found, "OnDoubleClick", EventArgs.Empty)
                Assert.Equal("約 翰 福 音", b.lblBook.Text)
                Assert.Equal("43003000", inVerseIDmin)
                ' Row 2 is deselected first, so only Ruth 4:22 is selected when the right-click
                ' fills the bookmark.
                found.Items(2).Selected = False
                found.Items(1).Selected = True
                Raise(found, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))
                Assert.True(Forms.BookMarks.Visible)
                Assert.Equal("路 得 記 4 22", Forms.BookMarks.txtBookID.Text & " " & Forms.BookMarks.txtChapID.Text & " " & Forms.BookMarks.txtVerseID.Text)
            End Sub)
    End Sub
End Class
