Partial Public Class Browser
    Inherits System.Windows.Forms.Form

#Region "Books"

#Region "Old Testaments Books (1-7)"

    ''' <summary>
    ''' The last string lists each chapter's last verse in order, so book 1 chapter 2 reads "025"
    ''' and gives "1002000" to "1002025".
    ''' </summary>
    Public Sub TSButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton1.Click
        showBook(TSButton1, "1", "031 025 024 026 032 022 024 022 029 032 032 020 018 024 021 016 027 033 038 018 034 024 020 067 034 035 046 022 035 043 055 032 020 031 029 043 036 030 023 023 057 038 034 034 028 034 031 022 033 026")
    End Sub

    Public Sub TSButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton2.Click
        showBook(TSButton2, "2", "022 025 022 031 023 030 025 032 035 029 010 051 022 031 027 036 016 027 025 026 036 031 033 018 040 037 021 043 046 038 018 035 023 035 035 038 029 031 043 038")
    End Sub

    Public Sub TSButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton3.Click
        showBook(TSButton3, "3", "017 016 017 035 019 030 038 036 024 020 047 008 059 057 033 034 016 030 037 027 024 033 044 023 055 046 034")
    End Sub

    Public Sub TSButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton4.Click
        showBook(TSButton4, "4", "054 034 051 049 031 027 089 026 023 036 035 016 033 045 041 050 013 032 022 029 035 041 030 025 018 065 023 031 040 016 054 042 056 029 034 013")
    End Sub

    Public Sub TSButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton5.Click
        showBook(TSButton5, "5", "046 037 029 049 033 025 026 020 029 022 032 032 018 029 023 022 020 022 021 020 023 030 025 022 019 019 026 068 029 020 030 052 029 012")
    End Sub

    Public Sub TSButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton6.Click
        showBook(TSButton6, "6", "018 024 017 024 015 027 026 035 027 043 023 024 033 015 063 010 018 028 051 009 045 034 016 033")
    End Sub

    Public Sub TSButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton7.Click
        showBook(TSButton7, "7", "036 023 031 024 031 040 025 035 057 018 040 015 025 020 020 031 013 031 030 048 025")
    End Sub

    ''' <summary>
    ''' The steps of TSButton8_Click for one book: lastVerses holds the three-digit last verse of each
    ''' chapter in order, so its count is the book's chapter count.
    ''' </summary>
    Private Sub showBook(ByVal button As ToolStripButton, ByVal bookNr As String, ByVal lastVerses As String)
        ' Local table of last verses, rebuilt from lastVerses on every call.
        Dim VNbr() As String
        If Not IsNumeric(ChapterNr.Text) Then Exit Sub
        ' The text is compared as a number, so zero or a negative chapter exits before the label
        ' or book number changes.
        If ChapterNr.Text < 1 Then Exit Sub

        lblBook.Text = button.Text
        strBookNr = bookNr
        ' Index 0 is a placeholder, so each chapter number indexes its own entry directly.
        VNbr = Split("000 " & lastVerses)
        ' Because of the placeholder, the upper bound equals the chapter count: book 7's string
        ' has 21 entries, so totalChapNbr is 21.
        totalChapNbr = UBound(VNbr)
        ' The reset has to come before ChapterNr.Text is copied below, so the index into VNbr
        ' stays within the table.
        If ChapterNr.Text > totalChapNbr Then
            ChapterNr.Text = "1"
            strChapterNr = 1
        End If
        strChapterNr = ChapterNr.Text
        ' Two separate Ifs still pad once: "3" becomes "003", whose length of 3 skips the second
        ' test.
        If Len(strChapterNr) = 1 Then strChapterNr = "00" & strChapterNr
        If Len(strChapterNr) = 2 Then strChapterNr = "0" & strChapterNr
        inVerseIDmin = strBookNr & strChapterNr & "000"
        ' The padded chapter converts back to an index, so "003" reads VNbr(3).
        inVerseIDmax = strBookNr & strChapterNr & VNbr(strChapterNr)
        ' Called only after both bounds are set for this click.
        showHtmSelect()
    End Sub

#End Region

#End Region

End Class
