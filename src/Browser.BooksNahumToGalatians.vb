' Responds to fifteen toolbar buttons, TSButton34 through TSButton48, each tied to a two-digit
' book number from "34" to "48". Every handler runs the same steps. It checks the chapter typed
' into ChapterNr, shows the button's caption in lblBook, and clamps the chapter to that book's
' chapter count. It then builds an eight-digit ID range from the book number, the three-digit
' chapter and a per-chapter three-digit upper bound. The results go into the class-level fields
' strBookNr, strChapterNr, totalChapNbr, inVerseIDmin and inVerseIDmax, and showHtmSelect is
' called last, only after all of them are set.
Partial Public Class Browser
    Inherits System.Windows.Forms.Form

#Region " T O P T O O L B A R   E V E N T S "
#Region " TitleBar Events "

    ''' <summary>
    ''' Book "34" has three chapters; this handler is the template the later handlers copy, and they
    ''' differ only in the book number, the chapter count and the bound table.
    ''' </summary>
    Public Sub TSButton34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton34.Click
        Dim strChapter As String()

        ' Any text that isn't numeric, including an empty box, ends the handler before anything is
        ' assigned, so lblBook and the ID fields keep the values from the previous click.
        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If

        ' The text is compared with 1 through late-bound numeric conversion, so "0" or "-2" stop
        ' here. This test depends on the IsNumeric check running first, because converting
        ' non-numeric text for the comparison would throw instead of returning False.
        If ChapterNr.Text < 1 Then
            Exit Sub
        End If

        ' The caption is copied before the range check, so the label changes even when the chapter
        ' turns out to be too large and gets reset below.
        lblBook.Text = Me.TSButton34.Text

        strBookNr = "34"

        ' An out-of-range chapter is replaced rather than rejected: with three chapters, typing
        ' "5" writes "1" back into the text box and the rest of the handler uses chapter 1. Every
        ' count in this class is below 100, so any three-digit entry also falls back to chapter 1.
        totalChapNbr = 3
        If ChapterNr.Text > totalChapNbr Then
            ChapterNr.Text = "1"
            strChapterNr = 1
        End If

        ' strChapter is Nothing at this point, so ReDim Preserve simply creates an array with
        ' totalChapNbr + 1 slots. Slot 0 stays Nothing and chapters are looked up from index 1.
        ' The bound has to equal totalChapNbr, or the lookup for the last chapter runs past the
        ' end.
        ReDim Preserve strChapter(totalChapNbr)
        ' Each entry is the closing three digits of the maximum ID for that chapter, stored as
        ' text so that leading zeros survive concatenation.
        strChapter(1) = "015"
        strChapter(2) = "013"
        strChapter(3) = "019"

        ' The chapter is read back from the text box after clamping, so a reset "1" is the value
        ' used. Padding turns "2" into "002" and "12" into "012", while text that is already three
        ' characters long passes through unchanged.
        strChapterNr = ChapterNr.Text
        If Len(strChapterNr) = 1 Then
            strChapterNr = "00" & strChapterNr
        ElseIf Len(strChapterNr) = 2 Then
            strChapterNr = "0" & strChapterNr
        End If

        ' For chapter 2 the minimum is "34" & "002" & "000" = "34002000" and the maximum is
        ' "34002013". The string index "002" converts to the integer 2 for the array lookup.
        inVerseIDmin = strBookNr & strChapterNr & "000"
        inVerseIDmax = strBookNr & strChapterNr & strChapter(strChapterNr)

        ' This call comes last because the label, strBookNr and both ID bounds have all been
        ' assigned by this point.
        showHtmSelect()

    End Sub
#End Region
#Region " TitleBar Events "

    ''' <summary>
    ''' Same steps as the book "34" handler, here for book "35" with three chapters.
    ''' </summary>
    Public Sub TSButton35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton35.Click
        Dim strChapter As String()

        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If

        If ChapterNr.Text < 1 Then
            Exit Sub
        End If

        lblBook.Text = Me.TSButton35.Text

        strBookNr = "35"

        totalChapNbr = 3
        ' Typing "4" resets the chapter to 1, which gives the range "35001000" to "35001017".
        If ChapterNr.Text > totalChapNbr Then
            ChapterNr.Text = "1"
            strChapterNr = 1
        End If

        ReDim Preserve strChapter(totalChapNbr)
        strChapter(1) = "017"
        strChapter(2) = "020"
        strChapter(3) = "019"

        strChapterNr = ChapterNr.Text
        If Len(strChapterNr) = 1 Then
            strChapterNr = "00" & strChapterNr
        ElseIf Len(strChapterNr) = 2 Then
            strChapterNr = "0" & strChapterNr
        End If

        inVerseIDmin = strBookNr & strChapterNr & "000"
        inVerseIDmax = strBookNr & strChapterNr & strChapter(strChapterNr)

        showHtmSelect()

    End Sub
#End Region
#Region " TitleBar Events "
    ''' <summary>
    ''' Book "36" has three chapters; chapter 3 yields the range "36003000" to "36003020".
    ''' </summary>
    Public Sub TSButton36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton36.Click
        Dim strChapter As String()

        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If

        If ChapterNr.Text < 1 Then
            Exit Sub
        End If

        lblBook.Text = Me.TSButton36.Text

        strBookNr = "36"

        totalChapNbr = 3
        If ChapterNr.Text > totalChapNbr Then
            ChapterNr.Text = "1"
            strChapterNr = 1
        End If

        ReDim Preserve strChapter(totalChapNbr)
        strChapter(1) = "018"
        strChapter(2) = "015"
        strChapter(3) = "020"

        strChapterNr = ChapterNr.Text
        If Len(strChapterNr) = 1 Then
            strChapterNr = "00" & strChapterNr
        ElseIf Len(strChapterNr) = 2 Then
            strChapterNr = "0" & strChapterNr
        End If

        inVerseIDmin = strBookNr & strChapterNr & "000"
        inVerseIDmax = strBookNr & strChapterNr & strChapter(strChapterNr)

        showHtmSelect()

    End Sub
#End Region
#Region " TitleBar Events "
    ''' <summary>
    ''' Book "37" has only two chapters, so the array holds indexes 0 to 2 and an entry of "3" falls
    ''' back to chapter 1.
    ''' </summary>
    Public Sub TSButton37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton37.Click
        Dim strChapter As String()

        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If

        If ChapterNr.Text < 1 Then
            Exit Sub
        End If

        lblBook.Text = Me.TSButton37.Text

        strBookNr = "37"

        totalChapNbr = 2
        If ChapterNr.Text > totalChapNbr Then
            ChapterNr.Text = "1"
            strChapterNr = 1
        End If

        ReDim Preserve strChapter(totalChapNbr)
        strChapter(1) = "015"
        strChapter(2) = "023"

        strChapterNr = ChapterNr.Text
        If Len(strChapterNr) = 1 Then
            strChapterNr = "00" & strChapterNr
        ElseIf Len(strChapterNr) = 2 Then
            strChapterNr = "0" & strChapterNr
        End If

        inVerseIDmin = strBookNr & strChapterNr & "000"
        ' Chapter 2 gives "37002000" to "37002023", using the bound "023".
        inVerseIDmax = strBookNr & strChapterNr & strChapter(strChapterNr)

        showHtmSelect()

    End Sub

#End Region
#Region " TitleBar Events "
    ''' <summary>
    ''' Book "38" has fourteen chapters, so two-digit chapter entries are possible here.
    ''' </summary>
    Public Sub TSButton38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton38.Click
        Dim strChapter As String()

        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If

        If ChapterNr.Text < 1 Then
            Exit Sub
        End If

        lblBook.Text = Me.TSButton38.Text

        strBookNr = "38"

        totalChapNbr = 14
        ' Values from 15 upward reset to chapter 1; 14 is the highest value accepted as typed.
        If ChapterNr.Text > totalChapNbr Then
            ChapterNr.Text = "1"
            strChapterNr = 1
        End If

        ReDim Preserve strChapter(totalChapNbr)
        strChapter(1) = "021"
        strChapter(2) = "013"
        strChapter(3) = "010"
        strChapter(4) = "014"
        strChapter(5) = "011"
        strChapter(6) = "015"
        strChapter(7) = "014"
        strChapter(8) = "023"
        strChapter(9) = "017"
        strChapter(10) = "012"
        strChapter(11) = "017"
        strChapter(12) = "014"
        strChapter(13) = "009"
        strChapter(14) = "021"


        ' A two-digit entry such as "10" gets a single leading zero and becomes "010", which makes
        ' the range "38010000" to "38010012".
        strChapterNr = ChapterNr.Text
        If Len(strChapterNr) = 1 Then
            strChapterNr = "00" & strChapterNr
        ElseIf Len(strChapterNr) = 2 Then
            strChapterNr = "0" & strChapterNr
        End If

        inVerseIDmin = strBookNr & strChapterNr & "000"
        inVerseIDmax = strBookNr & strChapterNr & strChapter(strChapterNr)

        showHtmSelect()

    End Sub

#End Region
#Region " TitleBar Events "
    ''' <summary>
    ''' Book "39" has four chapters; for chapter 4 the bound "006" gives "39004000" to "39004006".
    ''' </summary>
    Public Sub TSButton39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton39.Click
        Dim strChapter As String()

        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If

        If ChapterNr.Text < 1 Then
            Exit Sub
        End If

        lblBook.Text = Me.TSButton39.Text

        strBookNr = "39"

        totalChapNbr = 4
        If ChapterNr.Text > totalChapNbr Then
            ChapterNr.Text = "1"
            strChapterNr = 1
        End If

        ReDim Preserve strChapter(totalChapNbr)
        strChapter(1) = "014"
        strChapter(2) = "017"
        strChapter(3) = "018"
        strChapter(4) = "006"

        strChapterNr = ChapterNr.Text
        If Len(strChapterNr) = 1 Then
            strChapterNr = "00" & strChapterNr
        ElseIf Len(strChapterNr) = 2 Then
            strChapterNr = "0" & strChapterNr
        End If

        inVerseIDmin = strBookNr & strChapterNr & "000"
        inVerseIDmax = strBookNr & strChapterNr & strChapter(strChapterNr)

        showHtmSelect()

    End Sub
#End Region
#Region " TitleBar Events "
    ''' <summary>
    ''' Book "40" has twenty-eight chapters, and the table below must list all twenty-eight so that
    ''' every accepted chapter has a bound.
    ''' </summary>
    Public Sub TSButton40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton40.Click
        Dim strChapter As String()

        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If

        If ChapterNr.Text < 1 Then
            Exit Sub
        End If

        lblBook.Text = Me.TSButton40.Text

        strBookNr = "40"

        totalChapNbr = 28
        ' Entries of "29" or higher are replaced with chapter 1.
        If ChapterNr.Text > totalChapNbr Then
            ChapterNr.Text = "1"
            strChapterNr = 1
        End If

        ReDim Preserve strChapter(totalChapNbr)
        strChapter(1) = "025"
        strChapter(2) = "023"
        strChapter(3) = "017"
        strChapter(4) = "025"
        strChapter(5) = "048"
        strChapter(6) = "034"
        strChapter(7) = "029"
        strChapter(8) = "034"
        strChapter(9) = "038"
        strChapter(10) = "042"
        strChapter(11) = "030"
        strChapter(12) = "050"
        strChapter(13) = "058"
        strChapter(14) = "036"
        strChapter(15) = "039"
        strChapter(16) = "028"
        strChapter(17) = "027"
        strChapter(18) = "035"
        strChapter(19) = "030"
        strChapter(20) = "034"
        strChapter(21) = "046"
        strChapter(22) = "046"
        strChapter(23) = "039"
        strChapter(24) = "051"
        strChapter(25) = "046"
        strChapter(26) = "075"
        strChapter(27) = "066"
        strChapter(28) = "020"


        strChapterNr = ChapterNr.Text
        If Len(strChapterNr) = 1 Then
            strChapterNr = "00" & strChapterNr
        ElseIf Len(strChapterNr) = 2 Then
            strChapterNr = "0" & strChapterNr
        End If

        inVerseIDmin = strBookNr & strChapterNr & "000"
        ' For chapter 26 the range is "40026000" to "40026075", the largest bound in this table.
        inVerseIDmax = strBookNr & strChapterNr & strChapter(strChapterNr)

        showHtmSelect()

    End Sub
#End Region
#Region " TitleBar Events "
    ''' <summary>
    ''' Book "41" has sixteen chapters.
    ''' </summary>
    Public Sub TSButton41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton41.Click
        Dim strChapter As String()

        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If

        If ChapterNr.Text < 1 Then
            Exit Sub
        End If

        lblBook.Text = Me.TSButton41.Text

        strBookNr = "41"

        totalChapNbr = 16
        If ChapterNr.Text > totalChapNbr Then
            ChapterNr.Text = "1"
            strChapterNr = 1
        End If

        ReDim Preserve strChapter(totalChapNbr)
        strChapter(1) = "045"
        strChapter(2) = "028"
        strChapter(3) = "035"
        strChapter(4) = "041"
        strChapter(5) = "043"
        strChapter(6) = "056"
        strChapter(7) = "037"
        strChapter(8) = "038"
        strChapter(9) = "050"
        strChapter(10) = "052"
        strChapter(11) = "033"
        strChapter(12) = "044"
        strChapter(13) = "037"
        strChapter(14) = "072"
        strChapter(15) = "047"
        strChapter(16) = "020"

        strChapterNr = ChapterNr.Text
        If Len(strChapterNr) = 1 Then
            strChapterNr = "00" & strChapterNr
        ElseIf Len(strChapterNr) = 2 Then
            strChapterNr = "0" & strChapterNr
        End If

        inVerseIDmin = strBookNr & strChapterNr & "000"
        ' Chapter 14 produces the range "41014000" to "41014072".
        inVerseIDmax = strBookNr & strChapterNr & strChapter(strChapterNr)

        showHtmSelect()

    End Sub
#End Region
#Region " TitleBar Events "
    ''' <summary>
    ''' Book "42" has twenty-four chapters. Chapter 1 carries the bound "080", so its range is
    ''' "42001000" to "42001080".
    ''' </summary>
    Public Sub TSButton42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton42.Click
        Dim strChapter As String()

        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If

        If ChapterNr.Text < 1 Then
            Exit Sub
        End If

        lblBook.Text = Me.TSButton42.Text

        strBookNr = "42"

        totalChapNbr = 24
        If ChapterNr.Text > totalChapNbr Then
            ChapterNr.Text = "1"
            strChapterNr = 1
        End If

        ReDim Preserve strChapter(totalChapNbr)
        strChapter(1) = "080"
        strChapter(2) = "052"
        strChapter(3) = "038"
        strChapter(4) = "044"
        strChapter(5) = "039"
        strChapter(6) = "049"
        strChapter(7) = "050"
        strChapter(8) = "056"
        strChapter(9) = "062"
        strChapter(10) = "042"
        strChapter(11) = "054"
        strChapter(12) = "059"
        strChapter(13) = "035"
        strChapter(14) = "035"
        strChapter(15) = "032"
        strChapter(16) = "031"
        strChapter(17) = "037"
        strChapter(18) = "043"
        strChapter(19) = "048"
        strChapter(20) = "047"
        strChapter(21) = "038"
        strChapter(22) = "071"
        strChapter(23) = "056"
        strChapter(24) = "053"

        ' Chapter 9 pads to "009" and looks up "062", giving "42009000" to "42009062".
        strChapterNr = ChapterNr.Text
        If Len(strChapterNr) = 1 Then
            strChapterNr = "00" & strChapterNr
        ElseIf Len(strChapterNr) = 2 Then
            strChapterNr = "0" & strChapterNr
        End If

        inVerseIDmin = strBookNr & strChapterNr & "000"
        inVerseIDmax = strBookNr & strChapterNr & strChapter(strChapterNr)

        showHtmSelect()

    End Sub
#End Region
#Region " TitleBar Events "
    ''' <summary>
    ''' Book "43" has twenty-one chapters, and anything from 22 upward resets to chapter 1.
    ''' </summary>
    Public Sub TSButton43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton43.Click
        Dim strChapter As String()

        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If

        If ChapterNr.Text < 1 Then
            Exit Sub
        End If

        lblBook.Text = Me.TSButton43.Text

        strBookNr = "43"

        totalChapNbr = 21
        If ChapterNr.Text > totalChapNbr Then
            ChapterNr.Text = "1"
            strChapterNr = 1
        End If

        ReDim Preserve strChapter(totalChapNbr)
        strChapter(1) = "051"
        strChapter(2) = "025"
        strChapter(3) = "036"
        strChapter(4) = "054"
        strChapter(5) = "047"
        strChapter(6) = "071"
        strChapter(7) = "053"
        strChapter(8) = "059"
        strChapter(9) = "041"
        strChapter(10) = "042"
        strChapter(11) = "057"
        strChapter(12) = "050"
        strChapter(13) = "038"
        strChapter(14) = "031"
        strChapter(15) = "027"
        strChapter(16) = "033"
        strChapter(17) = "026"
        strChapter(18) = "040"
        strChapter(19) = "042"
        strChapter(20) = "031"
        strChapter(21) = "025"

        strChapterNr = ChapterNr.Text
        If Len(strChapterNr) = 1 Then
            strChapterNr = "00" & strChapterNr
        ElseIf Len(strChapterNr) = 2 Then
            strChapterNr = "0" & strChapterNr
        End If

        inVerseIDmin = strBookNr & strChapterNr & "000"
        ' Chapter 6 produces "43006000" to "43006071".
        inVerseIDmax = strBookNr & strChapterNr & strChapter(strChapterNr)

        showHtmSelect()

    End Sub
#End Region
#Region " TitleBar Events "
    ''' <summary>
    ''' Book "44" has twenty-eight chapters, the same count as book "40", but with its own bound
    ''' table.
    ''' </summary>
    Public Sub TSButton44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton44.Click
        Dim strChapter As String()

        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If

        If ChapterNr.Text < 1 Then
            Exit Sub
        End If

        lblBook.Text = Me.TSButton44.Text

        strBookNr = "44"

        totalChapNbr = 28
        If ChapterNr.Text > totalChapNbr Then
            ChapterNr.Text = "1"
            strChapterNr = 1
        End If

        ReDim Preserve strChapter(totalChapNbr)
        strChapter(1) = "026"
        strChapter(2) = "047"
        strChapter(3) = "026"
        strChapter(4) = "037"
        strChapter(5) = "042"
        strChapter(6) = "015"
        strChapter(7) = "060"
        strChapter(8) = "040"
        strChapter(9) = "043"
        strChapter(10) = "048"
        strChapter(11) = "030"
        strChapter(12) = "025"
        strChapter(13) = "052"
        strChapter(14) = "028"
        strChapter(15) = "041"
        strChapter(16) = "040"
        strChapter(17) = "034"
        strChapter(18) = "028"
        strChapter(19) = "041"
        strChapter(20) = "038"
        strChapter(21) = "040"
        strChapter(22) = "030"
        strChapter(23) = "035"
        strChapter(24) = "027"
        strChapter(25) = "027"
        strChapter(26) = "032"
        strChapter(27) = "044"
        strChapter(28) = "031"

        strChapterNr = ChapterNr.Text
        If Len(strChapterNr) = 1 Then
            strChapterNr = "00" & strChapterNr
        ElseIf Len(strChapterNr) = 2 Then
            strChapterNr = "0" & strChapterNr
        End If

        inVerseIDmin = strBookNr & strChapterNr & "000"
        ' Chapter 7 produces "44007000" to "44007060".
        inVerseIDmax = strBookNr & strChapterNr & strChapter(strChapterNr)

        showHtmSelect()

    End Sub
#End Region
#Region " TitleBar Events "
    ''' <summary>
    ''' Book "45" has sixteen chapters.
    ''' </summary>
    Public Sub TSButton45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton45.Click
        Dim strChapter As String()

        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If

        If ChapterNr.Text < 1 Then
            Exit Sub
        End If

        lblBook.Text = Me.TSButton45.Text

        strBookNr = "45"

        totalChapNbr = 16
        If ChapterNr.Text > totalChapNbr Then
            ChapterNr.Text = "1"
            strChapterNr = 1
        End If

        ReDim Preserve strChapter(totalChapNbr)
        strChapter(1) = "032"
        strChapter(2) = "029"
        strChapter(3) = "031"
        strChapter(4) = "025"
        strChapter(5) = "021"
        strChapter(6) = "023"
        strChapter(7) = "025"
        strChapter(8) = "039"
        strChapter(9) = "033"
        strChapter(10) = "021"
        strChapter(11) = "036"
        strChapter(12) = "021"
        strChapter(13) = "014"
        strChapter(14) = "023"
        strChapter(15) = "033"
        strChapter(16) = "027"

        strChapterNr = ChapterNr.Text
        If Len(strChapterNr) = 1 Then
            strChapterNr = "00" & strChapterNr
        ElseIf Len(strChapterNr) = 2 Then
            strChapterNr = "0" & strChapterNr
        End If

        inVerseIDmin = strBookNr & strChapterNr & "000"
        ' Chapter 13 has the smallest bound in this table, so its range is "45013000" to
        ' "45013014".
        inVerseIDmax = strBookNr & strChapterNr & strChapter(strChapterNr)

        showHtmSelect()

    End Sub
#End Region
#Region " TitleBar Events "
    ''' <summary>
    ''' Book "46" has sixteen chapters.
    ''' </summary>
    Public Sub TSButton46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton46.Click
        Dim strChapter As String()

        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If

        If ChapterNr.Text < 1 Then
            Exit Sub
        End If

        lblBook.Text = Me.TSButton46.Text

        strBookNr = "46"

        totalChapNbr = 16
        If ChapterNr.Text > totalChapNbr Then
            ChapterNr.Text = "1"
            strChapterNr = 1
        End If

        ReDim Preserve strChapter(totalChapNbr)
        strChapter(1) = "031"
        strChapter(2) = "016"
        strChapter(3) = "023"
        strChapter(4) = "021"
        strChapter(5) = "013"
        strChapter(6) = "020"
        strChapter(7) = "040"
        strChapter(8) = "013"
        strChapter(9) = "027"
        strChapter(10) = "033"
        strChapter(11) = "034"
        strChapter(12) = "031"
        strChapter(13) = "013"
        strChapter(14) = "040"
        strChapter(15) = "058"
        strChapter(16) = "024"

        strChapterNr = ChapterNr.Text
        If Len(strChapterNr) = 1 Then
            strChapterNr = "00" & strChapterNr
        ElseIf Len(strChapterNr) = 2 Then
            strChapterNr = "0" & strChapterNr
        End If

        inVerseIDmin = strBookNr & strChapterNr & "000"
        ' Chapter 15 produces "46015000" to "46015058".
        inVerseIDmax = strBookNr & strChapterNr & strChapter(strChapterNr)

        showHtmSelect()

    End Sub
#End Region
#Region " TitleBar Events "
    ''' <summary>
    ''' Book "47" has thirteen chapters, and an entry of "14" or more falls back to chapter 1.
    ''' </summary>
    Public Sub TSButton47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton47.Click
        Dim strChapter As String()

        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If

        If ChapterNr.Text < 1 Then
            Exit Sub
        End If

        lblBook.Text = Me.TSButton47.Text

        strBookNr = "47"

        totalChapNbr = 13
        If ChapterNr.Text > totalChapNbr Then
            ChapterNr.Text = "1"
            strChapterNr = 1
        End If

        ReDim Preserve strChapter(totalChapNbr)
        strChapter(1) = "024"
        strChapter(2) = "017"
        strChapter(3) = "018"
        strChapter(4) = "018"
        strChapter(5) = "021"
        strChapter(6) = "018"
        strChapter(7) = "016"
        strChapter(8) = "024"
        strChapter(9) = "015"
        strChapter(10) = "018"
        strChapter(11) = "033"
        strChapter(12) = "021"
        strChapter(13) = "014"

        strChapterNr = ChapterNr.Text
        If Len(strChapterNr) = 1 Then
            strChapterNr = "00" & strChapterNr
        ElseIf Len(strChapterNr) = 2 Then
            strChapterNr = "0" & strChapterNr
        End If

        inVerseIDmin = strBookNr & strChapterNr & "000"
        ' Chapter 11 produces "47011000" to "47011033".
        inVerseIDmax = strBookNr & strChapterNr & strChapter(strChapterNr)

        showHtmSelect()

    End Sub
#End Region
#Region " TitleBar Events "
    ''' <summary>
    ''' Book "48" has six chapters; this is the last handler in this class, and it follows the same
    ''' steps as the others.
    ''' </summary>
    Public Sub TSButton48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton48.Click
        Dim strChapter As String()

        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If

        If ChapterNr.Text < 1 Then
            Exit Sub
        End If

        lblBook.Text = Me.TSButton48.Text

        strBookNr = "48"

        totalChapNbr = 6
        ' An entry of "7" or higher is reset to "1" in the text box before the range is built.
        If ChapterNr.Text > totalChapNbr Then
            ChapterNr.Text = "1"
            strChapterNr = 1
        End If

        ReDim Preserve strChapter(totalChapNbr)
        strChapter(1) = "024"
        strChapter(2) = "021"
        strChapter(3) = "029"
        strChapter(4) = "031"
        strChapter(5) = "026"
        strChapter(6) = "018"

        strChapterNr = ChapterNr.Text
        If Len(strChapterNr) = 1 Then
            strChapterNr = "00" & strChapterNr
        ElseIf Len(strChapterNr) = 2 Then
            strChapterNr = "0" & strChapterNr
        End If

        inVerseIDmin = strBookNr & strChapterNr & "000"
        ' Chapter 3 produces "48003000" to "48003029", and that range is what showHtmSelect runs
        ' with.
        inVerseIDmax = strBookNr & strChapterNr & strChapter(strChapterNr)

        showHtmSelect()

    End Sub
#End Region
#End Region

End Class
