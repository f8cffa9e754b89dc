' Each click handler ties one toolbar button to a fixed two-digit book number, a chapter count and
' a table of verse counts per chapter. It checks the chapter typed in ChapterNr and turns the book
' and chapter into a lower and an upper verse ID before calling showHtmSelect. An ID is text made
' of the two-digit book, the chapter padded to three digits, and a three-digit verse: "000" for
' the lower bound and the chapter's last verse for the upper. Input that is not numeric, or is
' below 1, leaves every value as it was, and a chapter past the book's end is reset to 1 in the
' text box. Every handler writes lblBook, strBookNr, totalChapNbr, strChapterNr, inVerseIDmin and
' inVerseIDmax before it calls showHtmSelect, so that order must be kept.
Partial Public Class Browser
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles book "20", which has 31 chapters. The handlers below follow the same steps and
    ''' differ only in book number, chapter count and verse table.
    ''' </summary>
    Public Sub TSButton20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton20.Click
        ' Holds the verse count for each chapter, indexed by chapter number starting at 1. Slot 0
        ' is never filled or read.
        Dim strTotalVerseNbr() As String
        ' Text that cannot be read as a number stops the handler before lblBook or any shared
        ' value changes, so the previous selection stays.
        If IsNumeric(Me.ChapterNr.Text) = False Then
            Exit Sub
        End If
        ' Zero and negative chapters also leave. The exitsub label has nothing after it, so this
        ' jump does the same as Exit Sub and changes nothing.
        If CDbl(Me.ChapterNr.Text) < 1 Then GoTo exitsub
        Me.lblBook.Text = Me.TSButton20.Text
        ' The book number stays a two-character string because it becomes the front of each verse
        ' ID. totalChapNbr bounds the chapter check and sizes the table.
        strBookNr = "20" : totalChapNbr = 31
        ' A chapter past the end is replaced, not rejected. Typing 40 puts "1" back in the box, so
        ' the range built below covers chapter 1: "20001000" to "20001033".
        If CDbl(Me.ChapterNr.Text) > totalChapNbr Then
            ' The value given to strChapterNr here does not last, because it is overwritten from
            ' the text box further down. The new text box value is what counts.
            Me.ChapterNr.Text = "1" : strChapterNr = 1
        End If
        ' Allocates indices 0 through 31. The array starts as Nothing, so Preserve has nothing to
        ' keep and simply creates it.
        ReDim Preserve strTotalVerseNbr(totalChapNbr)
        ' Counts are stored as three-digit strings so they can be appended to an ID with no
        ' formatting. A count of 100 or more would make the ID one character longer.
        strTotalVerseNbr(1) = "033" : strTotalVerseNbr(2) = "022" : strTotalVerseNbr(3) = "035" : strTotalVerseNbr(4) = "027" : strTotalVerseNbr(5) = "023"
        strTotalVerseNbr(6) = "035" : strTotalVerseNbr(7) = "027" : strTotalVerseNbr(8) = "036" : strTotalVerseNbr(9) = "018" : strTotalVerseNbr(10) = "032"
        strTotalVerseNbr(11) = "031" : strTotalVerseNbr(12) = "028" : strTotalVerseNbr(13) = "025" : strTotalVerseNbr(14) = "035" : strTotalVerseNbr(15) = "033"
        strTotalVerseNbr(16) = "033" : strTotalVerseNbr(17) = "028" : strTotalVerseNbr(18) = "024" : strTotalVerseNbr(19) = "029" : strTotalVerseNbr(20) = "030"
        strTotalVerseNbr(21) = "031" : strTotalVerseNbr(22) = "029" : strTotalVerseNbr(23) = "035" : strTotalVerseNbr(24) = "034" : strTotalVerseNbr(25) = "028"
        strTotalVerseNbr(26) = "028" : strTotalVerseNbr(27) = "027" : strTotalVerseNbr(28) = "028" : strTotalVerseNbr(29) = "027" : strTotalVerseNbr(30) = "033"
        strTotalVerseNbr(31) = "031"
        ' Reads the chapter again from the text box, so a reset to "1" above is picked up here.
        strChapterNr = Me.ChapterNr.Text
        ' Pads to three digits: "7" becomes "007" and "12" becomes "012". In-range integer
        ' chapters never have three digits here, so no other case comes up.
        If Len(strChapterNr) = 1 Then strChapterNr = "00" & strChapterNr Else If Len(strChapterNr) = 2 Then strChapterNr = "0" & strChapterNr
        ' The lower bound uses verse "000", which is below every real verse. Chapter 7 gives
        ' "20007000".
        inVerseIDmin = strBookNr & strChapterNr & "000"
        ' CInt turns the padded text back into an index: "007" gives 7, and strTotalVerseNbr(7) is
        ' "027", so the upper bound is "20007027".
        inVerseIDmax = strBookNr & strChapterNr & strTotalVerseNbr(CInt(strChapterNr))
        ' Runs only after the label, the book, the chapter and both bounds hold values for the new
        ' selection.
        showHtmSelect()
        ' Skips the empty label, so both the valid path and the invalid path end with nothing more
        ' to do.
        Exit Sub
exitsub:

    End Sub
    ''' <summary>
    ''' Same steps for book "21", which has 12 chapters.
    ''' </summary>
    Public Sub TSButton21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton21.Click
        Dim strTotalVerseNbr() As String
        If IsNumeric(Me.ChapterNr.Text) = False Then
            Exit Sub
        End If
        ' A chapter below 1 leaves lblBook showing the book selected before.
        If CDbl(Me.ChapterNr.Text) < 1 Then GoTo exitsub
        Me.lblBook.Text = Me.TSButton21.Text
        ' Any chapter of 13 or more is turned back into 1 below.
        strBookNr = "21" : totalChapNbr = 12
        If CDbl(Me.ChapterNr.Text) > totalChapNbr Then
            Me.ChapterNr.Text = "1" : strChapterNr = 1
        End If
        ' Indices 0 to 12 are allocated. Only 1 to 12 receive counts.
        ReDim Preserve strTotalVerseNbr(totalChapNbr)
        strTotalVerseNbr(1) = "018" : strTotalVerseNbr(2) = "026" : strTotalVerseNbr(3) = "022" : strTotalVerseNbr(4) = "016" : strTotalVerseNbr(5) = "020"
        strTotalVerseNbr(6) = "012" : strTotalVerseNbr(7) = "029" : strTotalVerseNbr(8) = "017" : strTotalVerseNbr(9) = "018" : strTotalVerseNbr(10) = "020"
        strTotalVerseNbr(11) = "010" : strTotalVerseNbr(12) = "014"
        strChapterNr = Me.ChapterNr.Text
        ' A single digit such as "9" becomes "009". A two-digit value such as "11" becomes "011".
        If Len(strChapterNr) = 1 Then strChapterNr = "00" & strChapterNr Else If Len(strChapterNr) = 2 Then strChapterNr = "0" & strChapterNr
        inVerseIDmin = strBookNr & strChapterNr & "000"
        ' Chapter 7 looks up "029", giving "21007029". Chapter 11 gives "21011010".
        inVerseIDmax = strBookNr & strChapterNr & strTotalVerseNbr(CInt(strChapterNr))
        showHtmSelect()
        Exit Sub
exitsub:

    End Sub
    ''' <summary>
    ''' Same steps for book "22", which has 8 chapters.
    ''' </summary>
    Public Sub TSButton22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton22.Click
        Dim strTotalVerseNbr() As String
        If IsNumeric(Me.ChapterNr.Text) = False Then
            Exit Sub
        End If
        If CDbl(Me.ChapterNr.Text) < 1 Then GoTo exitsub
        Me.lblBook.Text = Me.TSButton22.Text
        ' With only 8 chapters, any two-digit number entered is out of range and is reset to 1.
        strBookNr = "22" : totalChapNbr = 8
        If CDbl(Me.ChapterNr.Text) > totalChapNbr Then
            Me.ChapterNr.Text = "1" : strChapterNr = 1
        End If
        ' One slot per chapter plus the unused slot 0.
        ReDim Preserve strTotalVerseNbr(totalChapNbr)
        strTotalVerseNbr(1) = "017" : strTotalVerseNbr(2) = "017" : strTotalVerseNbr(3) = "011" : strTotalVerseNbr(4) = "016" : strTotalVerseNbr(5) = "016"
        strTotalVerseNbr(6) = "013" : strTotalVerseNbr(7) = "013" : strTotalVerseNbr(8) = "014"
        strChapterNr = Me.ChapterNr.Text
        If Len(strChapterNr) = 1 Then strChapterNr = "00" & strChapterNr Else If Len(strChapterNr) = 2 Then strChapterNr = "0" & strChapterNr
        ' Chapter 3 gives the lower bound "22003000".
        inVerseIDmin = strBookNr & strChapterNr & "000"
        ' strTotalVerseNbr(3) is "011", so chapter 3 runs up to "22003011".
        inVerseIDmax = strBookNr & strChapterNr & strTotalVerseNbr(CInt(strChapterNr))
        showHtmSelect()
        Exit Sub
exitsub:

    End Sub
    ''' <summary>
    ''' Same steps for book "23". Its 66 chapters make this the longest table in the group.
    ''' </summary>
    Public Sub TSButton23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton23.Click
        Dim strTotalVerseNbr() As String
        If IsNumeric(Me.ChapterNr.Text) = False Then
            Exit Sub
        End If
        If CDbl(Me.ChapterNr.Text) < 1 Then GoTo exitsub
        Me.lblBook.Text = Me.TSButton23.Text
        ' Two-digit chapters are the usual input here, and 67 or more resets to 1.
        strBookNr = "23" : totalChapNbr = 66
        If CDbl(Me.ChapterNr.Text) > totalChapNbr Then
            Me.ChapterNr.Text = "1" : strChapterNr = 1
        End If
        ReDim Preserve strTotalVerseNbr(totalChapNbr)
        strTotalVerseNbr(1) = "031" : strTotalVerseNbr(2) = "022" : strTotalVerseNbr(3) = "026" : strTotalVerseNbr(4) = "006" : strTotalVerseNbr(5) = "030"
        strTotalVerseNbr(6) = "013" : strTotalVerseNbr(7) = "025" : strTotalVerseNbr(8) = "022" : strTotalVerseNbr(9) = "021" : strTotalVerseNbr(10) = "034"
        strTotalVerseNbr(11) = "016" : strTotalVerseNbr(12) = "006" : strTotalVerseNbr(13) = "022" : strTotalVerseNbr(14) = "032" : strTotalVerseNbr(15) = "009"
        strTotalVerseNbr(16) = "014" : strTotalVerseNbr(17) = "014" : strTotalVerseNbr(18) = "007" : strTotalVerseNbr(19) = "025" : strTotalVerseNbr(20) = "006"
        strTotalVerseNbr(21) = "017" : strTotalVerseNbr(22) = "025" : strTotalVerseNbr(23) = "018" : strTotalVerseNbr(24) = "023" : strTotalVerseNbr(25) = "012"
        strTotalVerseNbr(26) = "021" : strTotalVerseNbr(27) = "013" : strTotalVerseNbr(28) = "029" : strTotalVerseNbr(29) = "024" : strTotalVerseNbr(30) = "033"
        strTotalVerseNbr(31) = "009" : strTotalVerseNbr(32) = "020" : strTotalVerseNbr(33) = "024" : strTotalVerseNbr(34) = "017" : strTotalVerseNbr(35) = "010"
        strTotalVerseNbr(36) = "022" : strTotalVerseNbr(37) = "038" : strTotalVerseNbr(38) = "022" : strTotalVerseNbr(39) = "008" : strTotalVerseNbr(40) = "031"
        strTotalVerseNbr(41) = "029" : strTotalVerseNbr(42) = "025" : strTotalVerseNbr(43) = "028" : strTotalVerseNbr(44) = "028" : strTotalVerseNbr(45) = "025"
        strTotalVerseNbr(46) = "013" : strTotalVerseNbr(47) = "015" : strTotalVerseNbr(48) = "022" : strTotalVerseNbr(49) = "026" : strTotalVerseNbr(50) = "011"
        strTotalVerseNbr(51) = "023" : strTotalVerseNbr(52) = "015" : strTotalVerseNbr(53) = "012" : strTotalVerseNbr(54) = "017" : strTotalVerseNbr(55) = "013"
        strTotalVerseNbr(56) = "012" : strTotalVerseNbr(57) = "021" : strTotalVerseNbr(58) = "014" : strTotalVerseNbr(59) = "021" : strTotalVerseNbr(60) = "022"
        strTotalVerseNbr(61) = "011" : strTotalVerseNbr(62) = "012" : strTotalVerseNbr(63) = "019" : strTotalVerseNbr(64) = "012" : strTotalVerseNbr(65) = "025"
        strTotalVerseNbr(66) = "024"
        strChapterNr = Me.ChapterNr.Text
        If Len(strChapterNr) = 1 Then strChapterNr = "00" & strChapterNr Else If Len(strChapterNr) = 2 Then strChapterNr = "0" & strChapterNr
        ' Chapter 37 is padded to "037", giving "23037000".
        inVerseIDmin = strBookNr & strChapterNr & "000"
        ' strTotalVerseNbr(37) is "038", so the upper bound is "23037038". Chapter 4 would give
        ' "23004006".
        inVerseIDmax = strBookNr & strChapterNr & strTotalVerseNbr(CInt(strChapterNr))
        showHtmSelect()
        Exit Sub
exitsub:

    End Sub

    ''' <summary>
    ''' Same steps for book "24", which has 52 chapters.
    ''' </summary>
    Public Sub TSButton24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton24.Click
        Dim strTotalVerseNbr() As String
        If IsNumeric(Me.ChapterNr.Text) = False Then
            Exit Sub
        End If
        If CDbl(Me.ChapterNr.Text) < 1 Then GoTo exitsub
        Me.lblBook.Text = Me.TSButton24.Text
        ' A chapter of 53 or more is reset to 1 before the IDs are built.
        strBookNr = "24" : totalChapNbr = 52
        If CDbl(Me.ChapterNr.Text) > totalChapNbr Then
            Me.ChapterNr.Text = "1" : strChapterNr = 1
        End If
        ' Indices 0 to 52. The counts run from "005" to "064", all three digits.
        ReDim Preserve strTotalVerseNbr(totalChapNbr)
        strTotalVerseNbr(1) = "019" : strTotalVerseNbr(2) = "037" : strTotalVerseNbr(3) = "025" : strTotalVerseNbr(4) = "031" : strTotalVerseNbr(5) = "031"
        strTotalVerseNbr(6) = "030" : strTotalVerseNbr(7) = "034" : strTotalVerseNbr(8) = "022" : strTotalVerseNbr(9) = "026" : strTotalVerseNbr(10) = "025"
        strTotalVerseNbr(11) = "023" : strTotalVerseNbr(12) = "017" : strTotalVerseNbr(13) = "027" : strTotalVerseNbr(14) = "022" : strTotalVerseNbr(15) = "021"
        strTotalVerseNbr(16) = "021" : strTotalVerseNbr(17) = "027" : strTotalVerseNbr(18) = "023" : strTotalVerseNbr(19) = "015" : strTotalVerseNbr(20) = "018"
        strTotalVerseNbr(21) = "014" : strTotalVerseNbr(22) = "030" : strTotalVerseNbr(23) = "040" : strTotalVerseNbr(24) = "010" : strTotalVerseNbr(25) = "038"
        strTotalVerseNbr(26) = "024" : strTotalVerseNbr(27) = "022" : strTotalVerseNbr(28) = "017" : strTotalVerseNbr(29) = "032" : strTotalVerseNbr(30) = "024"
        strTotalVerseNbr(31) = "040" : strTotalVerseNbr(32) = "044" : strTotalVerseNbr(33) = "026" : strTotalVerseNbr(34) = "022" : strTotalVerseNbr(35) = "019"
        strTotalVerseNbr(36) = "032" : strTotalVerseNbr(37) = "021" : strTotalVerseNbr(38) = "028" : strTotalVerseNbr(39) = "018" : strTotalVerseNbr(40) = "016"
        strTotalVerseNbr(41) = "018" : strTotalVerseNbr(42) = "022" : strTotalVerseNbr(43) = "013" : strTotalVerseNbr(44) = "030" : strTotalVerseNbr(45) = "005"
        strTotalVerseNbr(46) = "028" : strTotalVerseNbr(47) = "007" : strTotalVerseNbr(48) = "047" : strTotalVerseNbr(49) = "039" : strTotalVerseNbr(50) = "046"
        strTotalVerseNbr(51) = "064" : strTotalVerseNbr(52) = "034"
        strChapterNr = Me.ChapterNr.Text
        If Len(strChapterNr) = 1 Then strChapterNr = "00" & strChapterNr Else If Len(strChapterNr) = 2 Then strChapterNr = "0" & strChapterNr
        inVerseIDmin = strBookNr & strChapterNr & "000"
        ' Chapter 51 has the largest count in this table, "064", so its upper bound is "24051064".
        inVerseIDmax = strBookNr & strChapterNr & strTotalVerseNbr(CInt(strChapterNr))
        showHtmSelect()
        Exit Sub
exitsub:

    End Sub
    ''' <summary>
    ''' Same steps for book "25", which has 5 chapters.
    ''' </summary>
    Public Sub TSButton25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton25.Click
        Dim strTotalVerseNbr() As String
        If IsNumeric(Me.ChapterNr.Text) = False Then
            Exit Sub
        End If
        If CDbl(Me.ChapterNr.Text) < 1 Then GoTo exitsub
        Me.lblBook.Text = Me.TSButton25.Text
        ' Any chapter above 5 is turned back into 1.
        strBookNr = "25" : totalChapNbr = 5
        If CDbl(Me.ChapterNr.Text) > totalChapNbr Then
            Me.ChapterNr.Text = "1" : strChapterNr = 1
        End If
        ReDim Preserve strTotalVerseNbr(totalChapNbr)
        ' Chapter 3's count, "066", is three times each of the other chapters' counts.
        strTotalVerseNbr(1) = "022" : strTotalVerseNbr(2) = "022" : strTotalVerseNbr(3) = "066" : strTotalVerseNbr(4) = "022" : strTotalVerseNbr(5) = "022"
        strChapterNr = Me.ChapterNr.Text
        If Len(strChapterNr) = 1 Then strChapterNr = "00" & strChapterNr Else If Len(strChapterNr) = 2 Then strChapterNr = "0" & strChapterNr
        inVerseIDmin = strBookNr & strChapterNr & "000"
        ' Chapter 3 gives "25003000" to "25003066". Chapter 1 gives "25001000" to "25001022".
        inVerseIDmax = strBookNr & strChapterNr & strTotalVerseNbr(CInt(strChapterNr))
        showHtmSelect()
        Exit Sub
exitsub:

    End Sub
    ''' <summary>
    ''' Same steps for book "26", which has 48 chapters.
    ''' </summary>
    Public Sub TSButton26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton26.Click
        Dim strTotalVerseNbr() As String
        If IsNumeric(Me.ChapterNr.Text) = False Then
            Exit Sub
        End If
        If CDbl(Me.ChapterNr.Text) < 1 Then GoTo exitsub
        Me.lblBook.Text = Me.TSButton26.Text
        ' A chapter of 49 or more resets to 1.
        strBookNr = "26" : totalChapNbr = 48
        If CDbl(Me.ChapterNr.Text) > totalChapNbr Then
            Me.ChapterNr.Text = "1" : strChapterNr = 1
        End If
        ' Indices 0 to 48. Only 1 to 48 are read through CInt below.
        ReDim Preserve strTotalVerseNbr(totalChapNbr)
        strTotalVerseNbr(1) = "028" : strTotalVerseNbr(2) = "010" : strTotalVerseNbr(3) = "027" : strTotalVerseNbr(4) = "017" : strTotalVerseNbr(5) = "017"
        strTotalVerseNbr(6) = "014" : strTotalVerseNbr(7) = "027" : strTotalVerseNbr(8) = "018" : strTotalVerseNbr(9) = "011" : strTotalVerseNbr(10) = "022"
        strTotalVerseNbr(11) = "025" : strTotalVerseNbr(12) = "028" : strTotalVerseNbr(13) = "023" : strTotalVerseNbr(14) = "023" : strTotalVerseNbr(15) = "008"
        strTotalVerseNbr(16) = "063" : strTotalVerseNbr(17) = "024" : strTotalVerseNbr(18) = "032" : strTotalVerseNbr(19) = "014" : strTotalVerseNbr(20) = "049"
        strTotalVerseNbr(21) = "032" : strTotalVerseNbr(22) = "031" : strTotalVerseNbr(23) = "049" : strTotalVerseNbr(24) = "027" : strTotalVerseNbr(25) = "017"
        strTotalVerseNbr(26) = "021" : strTotalVerseNbr(27) = "036" : strTotalVerseNbr(28) = "026" : strTotalVerseNbr(29) = "021" : strTotalVerseNbr(30) = "026"
        strTotalVerseNbr(31) = "018" : strTotalVerseNbr(32) = "032" : strTotalVerseNbr(33) = "033" : strTotalVerseNbr(34) = "031" : strTotalVerseNbr(35) = "015"
        strTotalVerseNbr(36) = "038" : strTotalVerseNbr(37) = "028" : strTotalVerseNbr(38) = "023" : strTotalVerseNbr(39) = "029" : strTotalVerseNbr(40) = "049"
        strTotalVerseNbr(41) = "026" : strTotalVerseNbr(42) = "020" : strTotalVerseNbr(43) = "027" : strTotalVerseNbr(44) = "031" : strTotalVerseNbr(45) = "025"
        strTotalVerseNbr(46) = "024" : strTotalVerseNbr(47) = "023" : strTotalVerseNbr(48) = "035"
        strChapterNr = Me.ChapterNr.Text
        If Len(strChapterNr) = 1 Then strChapterNr = "00" & strChapterNr Else If Len(strChapterNr) = 2 Then strChapterNr = "0" & strChapterNr
        inVerseIDmin = strBookNr & strChapterNr & "000"
        ' Chapter 16 looks up "063", so the upper bound is "26016063".
        inVerseIDmax = strBookNr & strChapterNr & strTotalVerseNbr(CInt(strChapterNr))
        showHtmSelect()
        Exit Sub
exitsub:

    End Sub

    ''' <summary>
    ''' Same steps for book "27", which has 12 chapters.
    ''' </summary>
    Public Sub TSButton27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton27.Click
        Dim strTotalVerseNbr() As String
        If IsNumeric(Me.ChapterNr.Text) = False Then
            Exit Sub
        End If
        If CDbl(Me.ChapterNr.Text) < 1 Then GoTo exitsub
        Me.lblBook.Text = Me.TSButton27.Text
        ' A chapter of 13 or more resets to 1.
        strBookNr = "27" : totalChapNbr = 12
        If CDbl(Me.ChapterNr.Text) > totalChapNbr Then
            Me.ChapterNr.Text = "1" : strChapterNr = 1
        End If
        ReDim Preserve strTotalVerseNbr(totalChapNbr)
        strTotalVerseNbr(1) = "021" : strTotalVerseNbr(2) = "049" : strTotalVerseNbr(3) = "030" : strTotalVerseNbr(4) = "037" : strTotalVerseNbr(5) = "031"
        strTotalVerseNbr(6) = "028" : strTotalVerseNbr(7) = "028" : strTotalVerseNbr(8) = "027" : strTotalVerseNbr(9) = "027" : strTotalVerseNbr(10) = "021"
        strTotalVerseNbr(11) = "045" : strTotalVerseNbr(12) = "013"
        strChapterNr = Me.ChapterNr.Text
        If Len(strChapterNr) = 1 Then strChapterNr = "00" & strChapterNr Else If Len(strChapterNr) = 2 Then strChapterNr = "0" & strChapterNr
        inVerseIDmin = strBookNr & strChapterNr & "000"
        ' Chapter 2 looks up "049", giving "27002000" to "27002049".
        inVerseIDmax = strBookNr & strChapterNr & strTotalVerseNbr(CInt(strChapterNr))
        showHtmSelect()
        Exit Sub
exitsub:

    End Sub
    ''' <summary>
    ''' Same steps for book "28", which has 14 chapters.
    ''' </summary>
    Public Sub TSButton28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton28.Click
        Dim strTotalVerseNbr() As String
        If IsNumeric(Me.ChapterNr.Text) = False Then
            Exit Sub
        End If
        If CDbl(Me.ChapterNr.Text) < 1 Then GoTo exitsub
        Me.lblBook.Text = Me.TSButton28.Text
        ' A chapter of 15 or more resets to 1.
        strBookNr = "28" : totalChapNbr = 14
        If CDbl(Me.ChapterNr.Text) > totalChapNbr Then
            Me.ChapterNr.Text = "1" : strChapterNr = 1
        End If
        ReDim Preserve strTotalVerseNbr(totalChapNbr)
        strTotalVerseNbr(1) = "011" : strTotalVerseNbr(2) = "023" : strTotalVerseNbr(3) = "005" : strTotalVerseNbr(4) = "019" : strTotalVerseNbr(5) = "015"
        strTotalVerseNbr(6) = "011" : strTotalVerseNbr(7) = "016" : strTotalVerseNbr(8) = "014" : strTotalVerseNbr(9) = "017" : strTotalVerseNbr(10) = "015"
        strTotalVerseNbr(11) = "012" : strTotalVerseNbr(12) = "014" : strTotalVerseNbr(13) = "016" : strTotalVerseNbr(14) = "009"
        strChapterNr = Me.ChapterNr.Text
        If Len(strChapterNr) = 1 Then strChapterNr = "00" & strChapterNr Else If Len(strChapterNr) = 2 Then strChapterNr = "0" & strChapterNr
        inVerseIDmin = strBookNr & strChapterNr & "000"
        ' Chapter 3 has the smallest count here, "005", so its range is "28003000" to "28003005".
        inVerseIDmax = strBookNr & strChapterNr & strTotalVerseNbr(CInt(strChapterNr))
        showHtmSelect()
        Exit Sub
exitsub:

    End Sub
    ''' <summary>
    ''' Same steps for book "29", which has 3 chapters.
    ''' </summary>
    Public Sub TSButton29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton29.Click
        Dim strTotalVerseNbr() As String
        If IsNumeric(Me.ChapterNr.Text) = False Then
            Exit Sub
        End If
        If CDbl(Me.ChapterNr.Text) < 1 Then GoTo exitsub
        Me.lblBook.Text = Me.TSButton29.Text
        ' Any chapter above 3 resets to 1.
        strBookNr = "29" : totalChapNbr = 3
        If CDbl(Me.ChapterNr.Text) > totalChapNbr Then
            Me.ChapterNr.Text = "1" : strChapterNr = 1
        End If
        ReDim Preserve strTotalVerseNbr(totalChapNbr)
        strTotalVerseNbr(1) = "020" : strTotalVerseNbr(2) = "032" : strTotalVerseNbr(3) = "021"
        strChapterNr = Me.ChapterNr.Text
        If Len(strChapterNr) = 1 Then strChapterNr = "00" & strChapterNr Else If Len(strChapterNr) = 2 Then strChapterNr = "0" & strChapterNr
        inVerseIDmin = strBookNr & strChapterNr & "000"
        ' Chapter 2 looks up "032", giving an upper bound of "29002032".
        inVerseIDmax = strBookNr & strChapterNr & strTotalVerseNbr(CInt(strChapterNr))
        showHtmSelect()
        Exit Sub
exitsub:

    End Sub
    ''' <summary>
    ''' Same steps for book "30", which has 9 chapters.
    ''' </summary>
    Public Sub TSButton30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton30.Click
        Dim strTotalVerseNbr() As String
        If IsNumeric(Me.ChapterNr.Text) = False Then
            Exit Sub
        End If
        If CDbl(Me.ChapterNr.Text) < 1 Then GoTo exitsub
        Me.lblBook.Text = Me.TSButton30.Text
        ' Any chapter above 9 resets to 1, so a two-digit entry always ends up as chapter 1.
        strBookNr = "30" : totalChapNbr = 9
        If CDbl(Me.ChapterNr.Text) > totalChapNbr Then
            Me.ChapterNr.Text = "1" : strChapterNr = 1
        End If
        ReDim Preserve strTotalVerseNbr(totalChapNbr)
        strTotalVerseNbr(1) = "015" : strTotalVerseNbr(2) = "016" : strTotalVerseNbr(3) = "015" : strTotalVerseNbr(4) = "013" : strTotalVerseNbr(5) = "027"
        strTotalVerseNbr(6) = "014" : strTotalVerseNbr(7) = "017" : strTotalVerseNbr(8) = "014" : strTotalVerseNbr(9) = "015"
        strChapterNr = Me.ChapterNr.Text
        If Len(strChapterNr) = 1 Then strChapterNr = "00" & strChapterNr Else If Len(strChapterNr) = 2 Then strChapterNr = "0" & strChapterNr
        inVerseIDmin = strBookNr & strChapterNr & "000"
        ' Chapter 5 looks up "027", giving "30005000" to "30005027".
        inVerseIDmax = strBookNr & strChapterNr & strTotalVerseNbr(CInt(strChapterNr))
        showHtmSelect()
        Exit Sub
exitsub:

    End Sub
    ''' <summary>
    ''' Same steps for book "31", which has a single chapter.
    ''' </summary>
    Public Sub TSButton31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton31.Click
        Dim strTotalVerseNbr() As String
        If IsNumeric(Me.ChapterNr.Text) = False Then
            Exit Sub
        End If
        If CDbl(Me.ChapterNr.Text) < 1 Then GoTo exitsub
        Me.lblBook.Text = Me.TSButton31.Text
        ' With totalChapNbr at 1, any number above 1 resets to 1, so only chapter 1 is ever built.
        strBookNr = "31" : totalChapNbr = 1
        If CDbl(Me.ChapterNr.Text) > totalChapNbr Then
            Me.ChapterNr.Text = "1" : strChapterNr = 1
        End If
        ' Indices 0 and 1. Only index 1 holds a count.
        ReDim Preserve strTotalVerseNbr(totalChapNbr)
        strTotalVerseNbr(1) = "021"
        strChapterNr = Me.ChapterNr.Text
        If Len(strChapterNr) = 1 Then strChapterNr = "00" & strChapterNr Else If Len(strChapterNr) = 2 Then strChapterNr = "0" & strChapterNr
        inVerseIDmin = strBookNr & strChapterNr & "000"
        ' Chapter 1 looks up "021", so every valid click gives "31001000" to "31001021".
        inVerseIDmax = strBookNr & strChapterNr & strTotalVerseNbr(CInt(strChapterNr))
        showHtmSelect()
        Exit Sub
exitsub:

    End Sub
    ''' <summary>
    ''' Same steps for book "32", which has 4 chapters.
    ''' </summary>
    Public Sub TSButton32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton32.Click
        Dim strTotalVerseNbr() As String
        If IsNumeric(Me.ChapterNr.Text) = False Then
            Exit Sub
        End If
        If CDbl(Me.ChapterNr.Text) < 1 Then GoTo exitsub
        Me.lblBook.Text = Me.TSButton32.Text
        ' Any chapter above 4 resets to 1.
        strBookNr = "32" : totalChapNbr = 4
        If CDbl(Me.ChapterNr.Text) > totalChapNbr Then
            Me.ChapterNr.Text = "1" : strChapterNr = 1
        End If
        ReDim Preserve strTotalVerseNbr(totalChapNbr)
        strTotalVerseNbr(1) = "017" : strTotalVerseNbr(2) = "010" : strTotalVerseNbr(3) = "010" : strTotalVerseNbr(4) = "011"
        strChapterNr = Me.ChapterNr.Text
        If Len(strChapterNr) = 1 Then strChapterNr = "00" & strChapterNr Else If Len(strChapterNr) = 2 Then strChapterNr = "0" & strChapterNr
        inVerseIDmin = strBookNr & strChapterNr & "000"
        ' Chapter 4 looks up "011", giving "32004011".
        inVerseIDmax = strBookNr & strChapterNr & strTotalVerseNbr(CInt(strChapterNr))
        showHtmSelect()
        Exit Sub
exitsub:

    End Sub
    ''' <summary>
    ''' Same steps for book "33", which has 7 chapters.
    ''' </summary>
    Public Sub TSButton33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton33.Click
        Dim strTotalVerseNbr() As String
        If IsNumeric(Me.ChapterNr.Text) = False Then
            Exit Sub
        End If
        If CDbl(Me.ChapterNr.Text) < 1 Then GoTo exitsub
        Me.lblBook.Text = Me.TSButton33.Text
        ' Any chapter above 7 resets to 1.
        strBookNr = "33" : totalChapNbr = 7
        If CDbl(Me.ChapterNr.Text) > totalChapNbr Then
            Me.ChapterNr.Text = "1" : strChapterNr = 1
        End If
        ReDim Preserve strTotalVerseNbr(totalChapNbr)
        strTotalVerseNbr(1) = "016" : strTotalVerseNbr(2) = "013" : strTotalVerseNbr(3) = "012" : strTotalVerseNbr(4) = "013" : strTotalVerseNbr(5) = "015"
        strTotalVerseNbr(6) = "016" : strTotalVerseNbr(7) = "020"
        strChapterNr = Me.ChapterNr.Text
        If Len(strChapterNr) = 1 Then strChapterNr = "00" & strChapterNr Else If Len(strChapterNr) = 2 Then strChapterNr = "0" & strChapterNr
        inVerseIDmin = strBookNr & strChapterNr & "000"
        ' Chapter 7 looks up "020", so the range is "33007000" to "33007020".
        inVerseIDmax = strBookNr & strChapterNr & strTotalVerseNbr(CInt(strChapterNr))
        ' As in every handler here, the call comes last, after the label and all five shared
        ' values are set.
        showHtmSelect()
        Exit Sub
exitsub:

    End Sub

End Class
