' Turns the chapter typed in ChapterNr, plus the book each button stands for, into a pair of
' verse-ID bounds, then calls ShowHtmSelect. Every handler runs the same steps: check the chapter
' text, label the book, fall back to chapter 1 when the chapter is past the book's chapter count,
' look up that chapter's last verse in a table, and build inVerseIDmin and inVerseIDmax as book
' number, three-digit chapter and three-digit verse. The handlers pass no arguments; they share
' the form-level fields strBookNr, strChapterNr, totalChapNbr and the two bounds, so those fields
' hold the chosen chapter's range when ShowHtmSelect runs. Each handler keeps its own table and
' rebuilds it on every click.
Partial Public Class Browser
    Inherits System.Windows.Forms.Form

#Region "Books"

#Region "Old Testaments Books (8-17)"

    ''' <summary>
    ''' Worked trace: with ChapterNr "2" the bounds become "8002000" and "8002023"; with "5" the
    ''' chapter is past the 4-chapter count, so the box is reset to "1" and the bounds become
    ''' "8001000" and "8001022".
    ''' </summary>
    Public Sub TSButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton8.Click
        ' Holds each chapter's last verse number as a three-digit string, indexed by chapter; it
        ' starts as Nothing and is sized once the chapter count is known.
        Dim VNbr() As String
        ' Rejects empty or non-numeric text first, because the comparisons below convert the text
        ' to a number late-bound and would throw a cast error on such input.
        If Not IsNumeric(ChapterNr.Text) Then Exit Sub
        ' The text is converted to a number for this comparison, so "0" and negative values leave
        ' the handler with nothing changed, not even the book label.
        If ChapterNr.Text < 1 Then Exit Sub

        ' Set only after both checks pass, so a rejected chapter leaves the previous book's label
        ' showing.
        lblBook.Text = TSButton8.Text
        ' Kept as text so it is concatenated, not added, in front of the chapter and verse digits.
        strBookNr = "8"
        totalChapNbr = 4
        ' A numeric comparison, not a string one, so "10" counts as past 4; the reset is written
        ' back into the box, which keeps the table lookup below inside the filled range.
        If ChapterNr.Text > totalChapNbr Then
            ChapterNr.Text = "1"
            strChapterNr = 1
        End If
        ' Sized to totalChapNbr + 1 so chapter numbers index it directly; element 0 stays unset
        ' and is not reached, since chapters below 1 were rejected above.
        ReDim Preserve VNbr(totalChapNbr)
        VNbr(1) = "022" : VNbr(2) = "023" : VNbr(3) = "018" : VNbr(4) = "022" : 'ok!
        ' Re-reads the box, so after a reset this is "1"; the padding below makes the chapter
        ' field three characters wide, e.g. "7" becomes "007" and "24" becomes "024".
        strChapterNr = ChapterNr.Text
        If Len(strChapterNr) = 1 Then strChapterNr = "00" & strChapterNr
        ' Text that is already three characters long, such as "119" or a typed "003", passes both
        ' checks unchanged.
        If Len(strChapterNr) = 2 Then strChapterNr = "0" & strChapterNr
        ' Verse "000" is below every real verse, so the lower bound opens the chapter.
        inVerseIDmin = strBookNr & strChapterNr & "000"
        ' VNbr is indexed with the padded text, which VB converts to an integer, so "002" selects
        ' VNbr(2), and its three-digit entry closes the range.
        inVerseIDmax = strBookNr & strChapterNr & VNbr(strChapterNr)
        ' Runs only after both bounds and the book fields are assigned for this chapter.
        ShowHtmSelect()
    End Sub

    ''' <summary>
    ''' Same steps for a 31-chapter table: chapter 14 gives "9014000" to "9014052", and any chapter
    ''' of 32 or more is reset to 1.
    ''' </summary>
    Public Sub TSButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton9.Click
        Dim VNbr() As String
        If Not IsNumeric(ChapterNr.Text) Then Exit Sub
        If ChapterNr.Text < 1 Then Exit Sub

        lblBook.Text = TSButton9.Text
        strBookNr = "9"
        totalChapNbr = 31
        If ChapterNr.Text > totalChapNbr Then
            ChapterNr.Text = "1"
            strChapterNr = 1
        End If
        ReDim Preserve VNbr(totalChapNbr)
        ' Entries are written with leading zeros so each one fills the three-character verse field
        ' exactly; a count stored as "52" would yield an ID one character short.
        VNbr(1) = "028" : VNbr(2) = "036" : VNbr(3) = "021" : VNbr(4) = "022" : VNbr(5) = "012" : VNbr(6) = "021" : 'ok!
        VNbr(7) = "017" : VNbr(8) = "022" : VNbr(9) = "027" : VNbr(10) = "027" : VNbr(11) = "015" : VNbr(12) = "025" : 'ok!
        VNbr(13) = "023" : VNbr(14) = "052" : VNbr(15) = "035" : VNbr(16) = "023" : VNbr(17) = "058" : VNbr(18) = "030" : 'ok!
        VNbr(19) = "024" : VNbr(20) = "042" : VNbr(21) = "015" : VNbr(22) = "023" : VNbr(23) = "029" : VNbr(24) = "022" : 'ok!
        VNbr(25) = "044" : VNbr(26) = "025" : VNbr(27) = "012" : VNbr(28) = "025" : VNbr(29) = "011" : VNbr(30) = "031" : 'ok!
        VNbr(31) = "013"
        strChapterNr = ChapterNr.Text
        If Len(strChapterNr) = 1 Then strChapterNr = "00" & strChapterNr
        If Len(strChapterNr) = 2 Then strChapterNr = "0" & strChapterNr
        inVerseIDmin = strBookNr & strChapterNr & "000"
        inVerseIDmax = strBookNr & strChapterNr & VNbr(strChapterNr)
        ShowHtmSelect()
    End Sub

    ''' <summary>
    ''' Chapter 3 traces as the comment below shows; chapter 25 or more resets to chapter 1 and
    ''' gives "10001000" to "10001027".
    ''' </summary>
    Public Sub TSButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton10.Click
        Dim VNbr() As String
        If Not IsNumeric(ChapterNr.Text) Then Exit Sub
        If ChapterNr.Text < 1 Then Exit Sub

        lblBook.Text = TSButton10.Text
        ' Two-digit book numbers make the IDs one character longer. For example, chapter 3 spans
        ' "10003000" to "10003039". Chapter and verse keep fixed widths, so everything before the
        ' last six digits is the book number.
        strBookNr = "10"
        totalChapNbr = 24
        If ChapterNr.Text > totalChapNbr Then
            ChapterNr.Text = "1"
            strChapterNr = 1
        End If
        ReDim Preserve VNbr(totalChapNbr)
        ' Every index from 1 to totalChapNbr must be filled; an unset entry is Nothing, and the
        ' upper bound would then end after the chapter digits with no verse field.
        VNbr(1) = "027" : VNbr(2) = "032" : VNbr(3) = "039" : VNbr(4) = "012" : VNbr(5) = "025" : VNbr(6) = "023" : 'ok!
        VNbr(7) = "029" : VNbr(8) = "018" : VNbr(9) = "013" : VNbr(10) = "019" : VNbr(11) = "027" : VNbr(12) = "031" : 'ok!
        VNbr(13) = "039" : VNbr(14) = "033" : VNbr(15) = "037" : VNbr(16) = "023" : VNbr(17) = "029" : VNbr(18) = "033" : 'ok!
        VNbr(19) = "043" : VNbr(20) = "026" : VNbr(21) = "022" : VNbr(22) = "051" : VNbr(23) = "039" : VNbr(24) = "025" : 'ok!
        strChapterNr = ChapterNr.Text
        If Len(strChapterNr) = 1 Then strChapterNr = "00" & strChapterNr
        If Len(strChapterNr) = 2 Then strChapterNr = "0" & strChapterNr
        inVerseIDmin = strBookNr & strChapterNr & "000"
        inVerseIDmax = strBookNr & strChapterNr & VNbr(strChapterNr)
        ShowHtmSelect()
    End Sub

    ''' <summary>
    ''' Chapter 8 traces to "11008000" through "11008066".
    ''' </summary>
    Public Sub TSButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton11.Click
        Dim VNbr() As String
        If Not IsNumeric(ChapterNr.Text) Then Exit Sub
        If ChapterNr.Text < 1 Then Exit Sub

        lblBook.Text = TSButton11.Text
        strBookNr = "11"
        ' Must equal the highest index filled in the table below, since it both caps accepted
        ' chapters and sizes VNbr.
        totalChapNbr = 22
        If ChapterNr.Text > totalChapNbr Then
            ChapterNr.Text = "1"
            strChapterNr = 1
        End If
        ReDim Preserve VNbr(totalChapNbr)
        VNbr(1) = "053" : VNbr(2) = "046" : VNbr(3) = "028" : VNbr(4) = "034" : VNbr(5) = "018" : VNbr(6) = "038" : 'ok!
        VNbr(7) = "051" : VNbr(8) = "066" : VNbr(9) = "028" : VNbr(10) = "029" : VNbr(11) = "043" : VNbr(12) = "033" : 'ok!
        VNbr(13) = "034" : VNbr(14) = "031" : VNbr(15) = "034" : VNbr(16) = "034" : VNbr(17) = "024" : VNbr(18) = "046" : 'ok!
        VNbr(19) = "021" : VNbr(20) = "043" : VNbr(21) = "029" : VNbr(22) = "053" : 'ok!
        strChapterNr = ChapterNr.Text
        If Len(strChapterNr) = 1 Then strChapterNr = "00" & strChapterNr
        If Len(strChapterNr) = 2 Then strChapterNr = "0" & strChapterNr
        inVerseIDmin = strBookNr & strChapterNr & "000"
        inVerseIDmax = strBookNr & strChapterNr & VNbr(strChapterNr)
        ShowHtmSelect()
    End Sub

    ''' <summary>
    ''' Chapter 4 traces to "12004000" through "12004044"; chapter 26 resets to 1 and gives
    ''' "12001000" to "12001018".
    ''' </summary>
    Public Sub TSButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton12.Click
        Dim VNbr() As String
        If Not IsNumeric(ChapterNr.Text) Then Exit Sub
        If ChapterNr.Text < 1 Then Exit Sub

        lblBook.Text = TSButton12.Text
        strBookNr = "12"
        totalChapNbr = 25
        If ChapterNr.Text > totalChapNbr Then
            ChapterNr.Text = "1"
            strChapterNr = 1
        End If
        ReDim Preserve VNbr(totalChapNbr)
        VNbr(1) = "018" : VNbr(2) = "025" : VNbr(3) = "027" : VNbr(4) = "044" : VNbr(5) = "027" : VNbr(6) = "033" : 'ok!
        VNbr(7) = "020" : VNbr(8) = "029" : VNbr(9) = "037" : VNbr(10) = "036" : VNbr(11) = "021" : VNbr(12) = "021" : 'ok!
        VNbr(13) = "025" : VNbr(14) = "029" : VNbr(15) = "038" : VNbr(16) = "020" : VNbr(17) = "041" : VNbr(18) = "037" : 'ok!
        VNbr(19) = "037" : VNbr(20) = "021" : VNbr(21) = "026" : VNbr(22) = "020" : VNbr(23) = "037" : VNbr(24) = "020" : 'ok!
        ' The last entry must sit at index totalChapNbr (25) so the final chapter has a closing
        ' bound.
        VNbr(25) = "030" : 'ok!
        strChapterNr = ChapterNr.Text
        If Len(strChapterNr) = 1 Then strChapterNr = "00" & strChapterNr
        If Len(strChapterNr) = 2 Then strChapterNr = "0" & strChapterNr
        inVerseIDmin = strBookNr & strChapterNr & "000"
        inVerseIDmax = strBookNr & strChapterNr & VNbr(strChapterNr)
        ShowHtmSelect()
    End Sub

    ''' <summary>
    ''' Chapter 6 has the largest entry in this table and traces to "13006000" through "13006081".
    ''' </summary>
    Public Sub TSButton13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton13.Click
        Dim VNbr() As String
        If Not IsNumeric(ChapterNr.Text) Then Exit Sub
        If ChapterNr.Text < 1 Then Exit Sub

        lblBook.Text = TSButton13.Text
        strBookNr = "13"
        ' Chapters above 29 fall back to chapter 1, whose range ends at "13001054".
        totalChapNbr = 29
        If ChapterNr.Text > totalChapNbr Then
            ChapterNr.Text = "1"
            strChapterNr = 1
        End If
        ReDim Preserve VNbr(totalChapNbr)
        VNbr(1) = "054" : VNbr(2) = "055" : VNbr(3) = "024" : VNbr(4) = "043" : VNbr(5) = "026" : VNbr(6) = "081" : 'ok!
        VNbr(7) = "040" : VNbr(8) = "040" : VNbr(9) = "044" : VNbr(10) = "014" : VNbr(11) = "047" : VNbr(12) = "040" : 'ok!
        VNbr(13) = "014" : VNbr(14) = "017" : VNbr(15) = "029" : VNbr(16) = "043" : VNbr(17) = "027" : VNbr(18) = "017" : 'ok!
        VNbr(19) = "019" : VNbr(20) = "008" : VNbr(21) = "031" : VNbr(22) = "019" : VNbr(23) = "032" : VNbr(24) = "031" : 'ok!
        VNbr(25) = "031" : VNbr(26) = "032" : VNbr(27) = "034" : VNbr(28) = "021" : VNbr(29) = "030" : 'ok!
        strChapterNr = ChapterNr.Text
        If Len(strChapterNr) = 1 Then strChapterNr = "00" & strChapterNr
        If Len(strChapterNr) = 2 Then strChapterNr = "0" & strChapterNr
        inVerseIDmin = strBookNr & strChapterNr & "000"
        inVerseIDmax = strBookNr & strChapterNr & VNbr(strChapterNr)
        ShowHtmSelect()
    End Sub

    ''' <summary>
    ''' Chapter 36 is accepted because the range check is strictly greater than, and traces to
    ''' "14036000" through "14036023"; 37 resets to 1.
    ''' </summary>
    Public Sub TSButton14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton14.Click
        Dim VNbr() As String
        If Not IsNumeric(ChapterNr.Text) Then Exit Sub
        If ChapterNr.Text < 1 Then Exit Sub

        lblBook.Text = TSButton14.Text
        strBookNr = "14"
        totalChapNbr = 36
        If ChapterNr.Text > totalChapNbr Then
            ChapterNr.Text = "1"
            strChapterNr = 1
        End If
        ReDim Preserve VNbr(totalChapNbr)
        VNbr(1) = "017" : VNbr(2) = "018" : VNbr(3) = "017" : VNbr(4) = "022" : VNbr(5) = "014" : VNbr(6) = "042" : 'ok!
        VNbr(7) = "022" : VNbr(8) = "018" : VNbr(9) = "031" : VNbr(10) = "019" : VNbr(11) = "023" : VNbr(12) = "016" : 'ok!
        VNbr(13) = "022" : VNbr(14) = "015" : VNbr(15) = "019" : VNbr(16) = "014" : VNbr(17) = "019" : VNbr(18) = "034" : 'ok!
        VNbr(19) = "011" : VNbr(20) = "037" : VNbr(21) = "020" : VNbr(22) = "012" : VNbr(23) = "021" : VNbr(24) = "027" : 'ok!
        VNbr(25) = "028" : VNbr(26) = "023" : VNbr(27) = "009" : VNbr(28) = "027" : VNbr(29) = "036" : VNbr(30) = "027" : 'ok!
        VNbr(31) = "021" : VNbr(32) = "033" : VNbr(33) = "025" : VNbr(34) = "033" : VNbr(35) = "027" : VNbr(36) = "023" : 'ok!
        strChapterNr = ChapterNr.Text
        If Len(strChapterNr) = 1 Then strChapterNr = "00" & strChapterNr
        If Len(strChapterNr) = 2 Then strChapterNr = "0" & strChapterNr
        inVerseIDmin = strBookNr & strChapterNr & "000"
        inVerseIDmax = strBookNr & strChapterNr & VNbr(strChapterNr)
        ShowHtmSelect()
    End Sub

    ''' <summary>
    ''' Chapter 2 traces to "15002000" through "15002070".
    ''' </summary>
    Public Sub TSButton15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton15.Click
        Dim VNbr() As String
        If Not IsNumeric(ChapterNr.Text) Then Exit Sub
        If ChapterNr.Text < 1 Then Exit Sub

        lblBook.Text = TSButton15.Text
        strBookNr = "15"
        totalChapNbr = 10
        If ChapterNr.Text > totalChapNbr Then
            ChapterNr.Text = "1"
            strChapterNr = 1
        End If
        ReDim Preserve VNbr(totalChapNbr)
        ' Ten entries match totalChapNbr = 10; adding a chapter means raising that count too, or
        ' the new entry is past the array's end.
        VNbr(1) = "011" : VNbr(2) = "070" : VNbr(3) = "013" : VNbr(4) = "024" : VNbr(5) = "017" : VNbr(6) = "022" : 'ok!
        VNbr(7) = "028" : VNbr(8) = "036" : VNbr(9) = "015" : VNbr(10) = "044" : 'ok!
        strChapterNr = ChapterNr.Text
        If Len(strChapterNr) = 1 Then strChapterNr = "00" & strChapterNr
        If Len(strChapterNr) = 2 Then strChapterNr = "0" & strChapterNr
        inVerseIDmin = strBookNr & strChapterNr & "000"
        inVerseIDmax = strBookNr & strChapterNr & VNbr(strChapterNr)
        ShowHtmSelect()
    End Sub

    ''' <summary>
    ''' Chapter 7 traces to "16007000" through "16007073"; chapter 14 resets to 1 and gives
    ''' "16001000" to "16001011".
    ''' </summary>
    Public Sub TSButton16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton16.Click
        Dim VNbr() As String
        If Not IsNumeric(ChapterNr.Text) Then Exit Sub
        If ChapterNr.Text < 1 Then Exit Sub

        lblBook.Text = TSButton16.Text
        strBookNr = "16"
        totalChapNbr = 13
        If ChapterNr.Text > totalChapNbr Then
            ChapterNr.Text = "1"
            strChapterNr = 1
        End If
        ReDim Preserve VNbr(totalChapNbr)
        VNbr(1) = "011" : VNbr(2) = "020" : VNbr(3) = "032" : VNbr(4) = "023" : VNbr(5) = "019" : VNbr(6) = "019" : 'ok!
        VNbr(7) = "073" : VNbr(8) = "018" : VNbr(9) = "038" : VNbr(10) = "039" : VNbr(11) = "036" : VNbr(12) = "047" : 'ok!
        VNbr(13) = "031" : 'ok!
        strChapterNr = ChapterNr.Text
        If Len(strChapterNr) = 1 Then strChapterNr = "00" & strChapterNr
        If Len(strChapterNr) = 2 Then strChapterNr = "0" & strChapterNr
        inVerseIDmin = strBookNr & strChapterNr & "000"
        inVerseIDmax = strBookNr & strChapterNr & VNbr(strChapterNr)
        ShowHtmSelect()
    End Sub

    ''' <summary>
    ''' Chapter 10 traces to "17010000" through "17010003"; chapter 11 resets to 1.
    ''' </summary>
    Public Sub TSButton17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton17.Click
        Dim VNbr() As String
        If Not IsNumeric(ChapterNr.Text) Then Exit Sub
        If ChapterNr.Text < 1 Then Exit Sub

        lblBook.Text = TSButton17.Text
        strBookNr = "17"
        totalChapNbr = 10
        If ChapterNr.Text > totalChapNbr Then
            ChapterNr.Text = "1"
            strChapterNr = 1
        End If
        ReDim Preserve VNbr(totalChapNbr)
        VNbr(1) = "022" : VNbr(2) = "023" : VNbr(3) = "015" : VNbr(4) = "017" : VNbr(5) = "014" : VNbr(6) = "014" : 'ok!
        ' Single-digit counts such as "003" still carry two leading zeros so the upper bound keeps
        ' its fixed width.
        VNbr(7) = "010" : VNbr(8) = "017" : VNbr(9) = "032" : VNbr(10) = "003" : 'ok!
        strChapterNr = ChapterNr.Text
        If Len(strChapterNr) = 1 Then strChapterNr = "00" & strChapterNr
        If Len(strChapterNr) = 2 Then strChapterNr = "0" & strChapterNr
        inVerseIDmin = strBookNr & strChapterNr & "000"
        inVerseIDmax = strBookNr & strChapterNr & VNbr(strChapterNr)
        ShowHtmSelect()
    End Sub
#End Region

#Region "Old Testaments Books"
    ''' <summary>
    ''' Chapter 25 traces to "18025000" through "18025006"; chapter 43 resets to 1 and gives
    ''' "18001000" to "18001022".
    ''' </summary>
    Public Sub TSButton18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton18.Click 'hiob
        Dim VNbr() As String
        If Not IsNumeric(ChapterNr.Text) Then Exit Sub
        If ChapterNr.Text < 1 Then Exit Sub

        lblBook.Text = TSButton18.Text
        strBookNr = "18"
        totalChapNbr = 42
        If ChapterNr.Text > totalChapNbr Then
            ChapterNr.Text = "1"
            strChapterNr = 1
        End If
        ReDim Preserve VNbr(totalChapNbr)
        VNbr(1) = "022" : VNbr(2) = "013" : VNbr(3) = "026" : VNbr(4) = "021" : VNbr(5) = "027" : VNbr(6) = "030" : 'ok!
        VNbr(7) = "021" : VNbr(8) = "022" : VNbr(9) = "035" : VNbr(10) = "022" : VNbr(11) = "020" : VNbr(12) = "025" : 'ok!
        VNbr(13) = "028" : VNbr(14) = "022" : VNbr(15) = "035" : VNbr(16) = "022" : VNbr(17) = "016" : VNbr(18) = "021" : 'ok!
        VNbr(19) = "029" : VNbr(20) = "029" : VNbr(21) = "034" : VNbr(22) = "030" : VNbr(23) = "017" : VNbr(24) = "025" : 'ok!
        VNbr(25) = "006" : VNbr(26) = "014" : VNbr(27) = "023" : VNbr(28) = "028" : VNbr(29) = "025" : VNbr(30) = "031" : 'ok!
        VNbr(31) = "040" : VNbr(32) = "022" : VNbr(33) = "033" : VNbr(34) = "037" : VNbr(35) = "016" : VNbr(36) = "033" : 'ok!
        VNbr(37) = "024" : VNbr(38) = "041" : VNbr(39) = "030" : VNbr(40) = "024" : VNbr(41) = "034" : VNbr(42) = "017" : 'ok!
        strChapterNr = ChapterNr.Text
        If Len(strChapterNr) = 1 Then strChapterNr = "00" & strChapterNr
        If Len(strChapterNr) = 2 Then strChapterNr = "0" & strChapterNr
        inVerseIDmin = strBookNr & strChapterNr & "000"
        inVerseIDmax = strBookNr & strChapterNr & VNbr(strChapterNr)
        ShowHtmSelect()
    End Sub

    ''' <summary>
    ''' The 150-chapter table is the only one here whose chapters reach three digits, so for
    ''' chapters 100 to 150 the padding adds nothing and the text goes in as typed, e.g. "150" gives
    ''' "19150000" to "19150006".
    ''' </summary>
    Public Sub TSButton19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton19.Click 'psalm
        Dim VNbr() As String
        If Not IsNumeric(ChapterNr.Text) Then Exit Sub
        If ChapterNr.Text < 1 Then Exit Sub

        lblBook.Text = TSButton19.Text
        strBookNr = "19"
        ' Typing 151 or more resets the box to "1", giving "19001000" to "19001006".
        totalChapNbr = 150
        If ChapterNr.Text > totalChapNbr Then
            ChapterNr.Text = "1"
            strChapterNr = 1
        End If
        ReDim Preserve VNbr(totalChapNbr)
        VNbr(1) = "006" : VNbr(2) = "012" : VNbr(3) = "008" : VNbr(4) = "008" : VNbr(5) = "012" : VNbr(6) = "010" : 'ok!
        VNbr(7) = "017" : VNbr(8) = "009" : VNbr(9) = "020" : VNbr(10) = "018" : VNbr(11) = "007" : VNbr(12) = "008" : 'ok!
        VNbr(13) = "006" : VNbr(14) = "007" : VNbr(15) = "005" : VNbr(16) = "011" : VNbr(17) = "015" : VNbr(18) = "050" : 'ok!
        VNbr(19) = "014" : VNbr(20) = "009" : VNbr(21) = "013" : VNbr(22) = "031" : VNbr(23) = "006" : VNbr(24) = "010" : 'ok!
        VNbr(25) = "022" : VNbr(26) = "012" : VNbr(27) = "014" : VNbr(28) = "009" : VNbr(29) = "011" : VNbr(30) = "012" : 'ok!
        VNbr(31) = "024" : VNbr(32) = "011" : VNbr(33) = "022" : VNbr(34) = "022" : VNbr(35) = "028" : VNbr(36) = "012" : 'ok!
        VNbr(37) = "040" : VNbr(38) = "022" : VNbr(39) = "013" : VNbr(40) = "017" : VNbr(41) = "013" : VNbr(42) = "011" : 'ok!
        VNbr(43) = "005" : VNbr(44) = "026" : VNbr(45) = "017" : VNbr(46) = "011" : VNbr(47) = "009" : VNbr(48) = "014" : 'ok!
        VNbr(49) = "020" : VNbr(50) = "023" : VNbr(51) = "019" : VNbr(52) = "009" : VNbr(53) = "006" : VNbr(54) = "007" : 'ok!
        VNbr(55) = "023" : VNbr(56) = "013" : VNbr(57) = "011" : VNbr(58) = "011" : VNbr(59) = "017" : VNbr(60) = "012" : 'ok!
        VNbr(61) = "008" : VNbr(62) = "012" : VNbr(63) = "011" : VNbr(64) = "010" : VNbr(65) = "013" : VNbr(66) = "020" : 'ok!
        VNbr(67) = "007" : VNbr(68) = "035" : VNbr(69) = "036" : VNbr(70) = "005" : VNbr(71) = "024" : VNbr(72) = "020" : 'ok!
        VNbr(73) = "028" : VNbr(74) = "023" : VNbr(75) = "010" : VNbr(76) = "012" : VNbr(77) = "020" : VNbr(78) = "072" : 'ok!
        VNbr(79) = "013" : VNbr(80) = "019" : VNbr(81) = "016" : VNbr(82) = "008" : VNbr(83) = "018" : VNbr(84) = "012" : 'ok!
        VNbr(85) = "013" : VNbr(86) = "017" : VNbr(87) = "007" : VNbr(88) = "018" : VNbr(89) = "052" : VNbr(90) = "017" : 'ok!
        VNbr(91) = "016" : VNbr(92) = "015" : VNbr(93) = "005" : VNbr(94) = "023" : VNbr(95) = "011" : VNbr(96) = "013" : 'ok!
        VNbr(97) = "012" : VNbr(98) = "009" : VNbr(99) = "009" : VNbr(100) = "005" : VNbr(101) = "008" : VNbr(102) = "028" : 'ok!
        VNbr(103) = "022" : VNbr(104) = "035" : VNbr(105) = "045" : VNbr(106) = "048" : VNbr(107) = "043" : VNbr(108) = "013" : 'ok!
        VNbr(109) = "031" : VNbr(110) = "007" : VNbr(111) = "010" : VNbr(112) = "010" : VNbr(113) = "009" : VNbr(114) = "008" : 'ok!
        ' Entry 119 uses all three verse digits ("176"); since the verse field is three
        ' characters, a count above 999 would not fit the ID layout.
        VNbr(115) = "018" : VNbr(116) = "019" : VNbr(117) = "002" : VNbr(118) = "029" : VNbr(119) = "176" : VNbr(120) = "007" : 'ok!
        VNbr(121) = "008" : VNbr(122) = "009" : VNbr(123) = "004" : VNbr(124) = "008" : VNbr(125) = "005" : VNbr(126) = "006" : 'ok!
        VNbr(127) = "005" : VNbr(128) = "006" : VNbr(129) = "008" : VNbr(130) = "008" : VNbr(131) = "003" : VNbr(132) = "018" : 'ok!
        VNbr(133) = "003" : VNbr(134) = "003" : VNbr(135) = "021" : VNbr(136) = "026" : VNbr(137) = "009" : VNbr(138) = "008" : 'ok!
        VNbr(139) = "024" : VNbr(140) = "013" : VNbr(141) = "010" : VNbr(142) = "007" : VNbr(143) = "012" : VNbr(144) = "015" : 'ok!
        VNbr(145) = "021" : VNbr(146) = "010" : VNbr(147) = "020" : VNbr(148) = "014" : VNbr(149) = "009" : VNbr(150) = "006" : 'ok!
        strChapterNr = ChapterNr.Text
        If Len(strChapterNr) = 1 Then strChapterNr = "00" & strChapterNr
        If Len(strChapterNr) = 2 Then strChapterNr = "0" & strChapterNr
        inVerseIDmin = strBookNr & strChapterNr & "000"
        ' For chapter 119 this yields "19119176", with the lower bound "19119000".
        inVerseIDmax = strBookNr & strChapterNr & VNbr(strChapterNr)
        ShowHtmSelect()
    End Sub

#End Region

#End Region

End Class
