' Each handler answers one toolbar button by fixing a book number and building the verse-ID range
' for the chapter typed into ChapterNr. The handlers differ only in the book number, the chapter
' count and the table of per-chapter upper-bound suffixes; the checks, the zero padding and the ID
' assembly are the same in each. Results are written to shared DBTier fields (strBookNr,
' totalChapNbr, strChapterNr, inVerseIDmin, inVerseIDmax) and to lblBook. showHtmSelect is called
' only after all of them are set. A non-numeric chapter or one below 1 leaves every field
' unchanged, while a chapter above the book's count is reset to 1 in the text box.
Option Strict On
Imports System.Data.OleDb
Imports System.Resources
Imports Microsoft.Win32

Partial Public Class Browser
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region
    ''' <summary>
    ''' Builds the range for book "49", which has six chapters. The typed chapter picks one entry
    ''' from the six-entry suffix table below.
    ''' </summary>
    Sub TSButton49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton49.Click
        Dim lastVerseid() As String
        ' IsNumeric guards the CDbl calls that follow, which would throw on text such as "abc" or
        ' an empty box. Leaving early keeps the previous book and range in DBTier as they were.
        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If
        ' Zero and negative chapters stop here too, so the table lookup never sees index 0 or
        ' lower.
        If CDbl(ChapterNr.Text) < 1 Then
            Exit Sub
        End If
        lblBook.Text = TSButton49.Text
        DBTier.strBookNr = "49"
        ' This must be set before the upper-bound check on the next line, which compares against
        ' it.
        DBTier.totalChapNbr = 6
        ' An out-of-range chapter such as 9 is not rejected. Instead the text box is rewritten to
        ' "1", so the user sees chapter 1 of the newly chosen book.
        If CDbl(ChapterNr.Text) > DBTier.totalChapNbr Then
            ChapterNr.Text = "1"
            DBTier.strChapterNr = CStr(1)
        End If
        ' Allocates indices 0 through totalChapNbr. Index 0 stays Nothing and is never read,
        ' because chapter values below 1 have already exited.
        ReDim Preserve lastVerseid(DBTier.totalChapNbr)

        ' Every suffix has three characters, so it fills the same fixed-width slot as the padded
        ' chapter and the "000" lower bound.
        lastVerseid(1) = "023"
        lastVerseid(2) = "022"
        lastVerseid(3) = "021"
        lastVerseid(4) = "032"
        lastVerseid(5) = "033"
        lastVerseid(6) = "024"

        ' Re-reads the text box, so after a reset the "1" written above flows through here. This
        ' value replaces the earlier assignment of CStr(1).
        DBTier.strChapterNr = ChapterNr.Text
        ' Pads to three digits: "4" becomes "004", "12" becomes "012", and a three-character value
        ' is left as it is.
        If Len(DBTier.strChapterNr) = 1 Then
            DBTier.strChapterNr = "00" & DBTier.strChapterNr
        ElseIf Len(DBTier.strChapterNr) = 2 Then
            DBTier.strChapterNr = "0" & DBTier.strChapterNr
        End If

        ' Example: chapter 4 gives "49" & "004" & "000" = "49004000", the lowest ID for that
        ' chapter.
        DBTier.inVerseIDmin = DBTier.strBookNr & DBTier.strChapterNr & "000"
        ' CInt turns the padded "004" back into 4 to index the table, giving "49" & "004" & "032"
        ' = "49004032".
        DBTier.inVerseIDmax = DBTier.strBookNr & DBTier.strChapterNr & lastVerseid(CInt(DBTier.strChapterNr))
        ' Runs last, once lblBook and every DBTier field for this selection have been written.
        showHtmSelect()
    End Sub

    ''' <summary>
    ''' Same steps as the handler above, for book "50" with four chapters. A typed 5 is reset to
    ''' chapter 1.
    ''' </summary>
    Sub TSButton50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton50.Click
        Dim lastVerseid() As String
        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If
        If CDbl(ChapterNr.Text) < 1 Then
            Exit Sub
        End If
        lblBook.Text = TSButton50.Text
        DBTier.strBookNr = "50"
        DBTier.totalChapNbr = 4
        If CDbl(ChapterNr.Text) > DBTier.totalChapNbr Then
            ChapterNr.Text = "1"
            DBTier.strChapterNr = CStr(1)
        End If
        ' With four chapters the array spans 0 to 4, so the upper-bound check above is what keeps
        ' the CInt index inside the array.
        ReDim Preserve lastVerseid(DBTier.totalChapNbr)

        lastVerseid(1) = "030"
        lastVerseid(2) = "030"
        lastVerseid(3) = "021"
        lastVerseid(4) = "023"

        DBTier.strChapterNr = ChapterNr.Text
        If Len(DBTier.strChapterNr) = 1 Then
            DBTier.strChapterNr = "00" & DBTier.strChapterNr
        ElseIf Len(DBTier.strChapterNr) = 2 Then
            DBTier.strChapterNr = "0" & DBTier.strChapterNr
        End If

        DBTier.inVerseIDmin = DBTier.strBookNr & DBTier.strChapterNr & "000"
        ' Chapter 2 here gives min "50002000" and max "50002030".
        DBTier.inVerseIDmax = DBTier.strBookNr & DBTier.strChapterNr & lastVerseid(CInt(DBTier.strChapterNr))
        showHtmSelect()
    End Sub

    ''' <summary>
    ''' Book "51" with four chapters. The table below holds one suffix for each chapter 1 through 4.
    ''' </summary>
    Sub TSButton51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton51.Click
        Dim lastVerseid() As String
        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If
        If CDbl(ChapterNr.Text) < 1 Then
            Exit Sub
        End If
        lblBook.Text = TSButton51.Text
        DBTier.strBookNr = "51"
        DBTier.totalChapNbr = 4
        ' Because totalChapNbr was just set to 4, this compares the typed chapter against this
        ' book's count, not the count left from the last book clicked.
        If CDbl(ChapterNr.Text) > DBTier.totalChapNbr Then
            ChapterNr.Text = "1"
            DBTier.strChapterNr = CStr(1)
        End If
        ReDim Preserve lastVerseid(DBTier.totalChapNbr)

        lastVerseid(1) = "029"
        lastVerseid(2) = "023"
        lastVerseid(3) = "025"
        lastVerseid(4) = "018"

        DBTier.strChapterNr = ChapterNr.Text
        If Len(DBTier.strChapterNr) = 1 Then
            DBTier.strChapterNr = "00" & DBTier.strChapterNr
        ElseIf Len(DBTier.strChapterNr) = 2 Then
            DBTier.strChapterNr = "0" & DBTier.strChapterNr
        End If

        DBTier.inVerseIDmin = DBTier.strBookNr & DBTier.strChapterNr & "000"
        ' Chapter 3 gives "51" & "003" & "025" = "51003025".
        DBTier.inVerseIDmax = DBTier.strBookNr & DBTier.strChapterNr & lastVerseid(CInt(DBTier.strChapterNr))
        showHtmSelect()
    End Sub

    ''' <summary>
    ''' Book "52" with five chapters. A chapter typed while another book was shown is kept if it is
    ''' 5 or less.
    ''' </summary>
    Sub TSButton52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton52.Click
        Dim lastVerseid() As String
        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If
        If CDbl(ChapterNr.Text) < 1 Then
            Exit Sub
        End If
        lblBook.Text = TSButton52.Text
        DBTier.strBookNr = "52"
        DBTier.totalChapNbr = 5
        If CDbl(ChapterNr.Text) > DBTier.totalChapNbr Then
            ChapterNr.Text = "1"
            DBTier.strChapterNr = CStr(1)
        End If
        ReDim Preserve lastVerseid(DBTier.totalChapNbr)

        lastVerseid(1) = "010"
        lastVerseid(2) = "020"
        lastVerseid(3) = "013"
        lastVerseid(4) = "018"
        lastVerseid(5) = "028"

        DBTier.strChapterNr = ChapterNr.Text
        ' A one-digit chapter such as "5" becomes "005" here. The padded value is what ends up in
        ' DBTier.strChapterNr.
        If Len(DBTier.strChapterNr) = 1 Then
            DBTier.strChapterNr = "00" & DBTier.strChapterNr
        ElseIf Len(DBTier.strChapterNr) = 2 Then
            DBTier.strChapterNr = "0" & DBTier.strChapterNr
        End If

        DBTier.inVerseIDmin = DBTier.strBookNr & DBTier.strChapterNr & "000"
        ' Chapter 1 gives the range "52001000" to "52001010".
        DBTier.inVerseIDmax = DBTier.strBookNr & DBTier.strChapterNr & lastVerseid(CInt(DBTier.strChapterNr))
        showHtmSelect()
    End Sub

    ''' <summary>
    ''' Book "53" with three chapters. Typing 4 and clicking shows chapter 1.
    ''' </summary>
    Sub TSButton53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton53.Click
        Dim lastVerseid() As String
        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If
        If CDbl(ChapterNr.Text) < 1 Then
            Exit Sub
        End If
        lblBook.Text = TSButton53.Text
        DBTier.strBookNr = "53"
        DBTier.totalChapNbr = 3
        If CDbl(ChapterNr.Text) > DBTier.totalChapNbr Then
            ChapterNr.Text = "1"
            DBTier.strChapterNr = CStr(1)
        End If
        ' Sized to 3, so the array holds indices 0 to 3, matching the three suffixes assigned
        ' next.
        ReDim Preserve lastVerseid(DBTier.totalChapNbr)

        lastVerseid(1) = "012"
        lastVerseid(2) = "017"
        lastVerseid(3) = "018"

        DBTier.strChapterNr = ChapterNr.Text
        If Len(DBTier.strChapterNr) = 1 Then
            DBTier.strChapterNr = "00" & DBTier.strChapterNr
        ElseIf Len(DBTier.strChapterNr) = 2 Then
            DBTier.strChapterNr = "0" & DBTier.strChapterNr
        End If

        DBTier.inVerseIDmin = DBTier.strBookNr & DBTier.strChapterNr & "000"
        ' Chapter 3 gives "53003018" as the upper bound.
        DBTier.inVerseIDmax = DBTier.strBookNr & DBTier.strChapterNr & lastVerseid(CInt(DBTier.strChapterNr))
        showHtmSelect()
    End Sub

    ''' <summary>
    ''' Book "54" with six chapters, following the same sequence of check, reset, pad and build.
    ''' </summary>
    Sub TSButton54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton54.Click
        Dim lastVerseid() As String
        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If
        If CDbl(ChapterNr.Text) < 1 Then
            Exit Sub
        End If
        lblBook.Text = TSButton54.Text
        DBTier.strBookNr = "54"
        DBTier.totalChapNbr = 6
        ' For example "7" exceeds 6, so both the text box and the chapter field are set back to 1
        ' before the range is built.
        If CDbl(ChapterNr.Text) > DBTier.totalChapNbr Then
            ChapterNr.Text = "1"
            DBTier.strChapterNr = CStr(1)
        End If
        ReDim Preserve lastVerseid(DBTier.totalChapNbr)

        lastVerseid(1) = "020"
        lastVerseid(2) = "015"
        lastVerseid(3) = "016"
        lastVerseid(4) = "016"
        lastVerseid(5) = "025"
        lastVerseid(6) = "021"

        DBTier.strChapterNr = ChapterNr.Text
        If Len(DBTier.strChapterNr) = 1 Then
            DBTier.strChapterNr = "00" & DBTier.strChapterNr
        ElseIf Len(DBTier.strChapterNr) = 2 Then
            DBTier.strChapterNr = "0" & DBTier.strChapterNr
        End If

        DBTier.inVerseIDmin = DBTier.strBookNr & DBTier.strChapterNr & "000"
        ' Chapter 6 gives "54006021".
        DBTier.inVerseIDmax = DBTier.strBookNr & DBTier.strChapterNr & lastVerseid(CInt(DBTier.strChapterNr))
        showHtmSelect()
    End Sub
    ''' <summary>
    ''' Book "55" with four chapters. The table's four entries line up with indices 1 to 4.
    ''' </summary>
    Sub TSButton55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton55.Click
        Dim lastVerseid() As String
        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If
        If CDbl(ChapterNr.Text) < 1 Then
            Exit Sub
        End If
        lblBook.Text = TSButton55.Text
        DBTier.strBookNr = "55"
        DBTier.totalChapNbr = 4
        If CDbl(ChapterNr.Text) > DBTier.totalChapNbr Then
            ChapterNr.Text = "1"
            DBTier.strChapterNr = CStr(1)
        End If
        ReDim Preserve lastVerseid(DBTier.totalChapNbr)

        lastVerseid(1) = "018"
        lastVerseid(2) = "026"
        lastVerseid(3) = "017"
        lastVerseid(4) = "022"

        DBTier.strChapterNr = ChapterNr.Text
        If Len(DBTier.strChapterNr) = 1 Then
            DBTier.strChapterNr = "00" & DBTier.strChapterNr
        ElseIf Len(DBTier.strChapterNr) = 2 Then
            DBTier.strChapterNr = "0" & DBTier.strChapterNr
        End If

        DBTier.inVerseIDmin = DBTier.strBookNr & DBTier.strChapterNr & "000"
        ' Chapter 2 gives the range "55002000" to "55002026".
        DBTier.inVerseIDmax = DBTier.strBookNr & DBTier.strChapterNr & lastVerseid(CInt(DBTier.strChapterNr))
        showHtmSelect()
    End Sub

    ''' <summary>
    ''' Book "56" with three chapters. Chapters 2 and 3 share the same suffix value, and each entry
    ''' is still assigned separately.
    ''' </summary>
    Sub TSButton56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton56.Click
        Dim lastVerseid() As String
        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If
        If CDbl(ChapterNr.Text) < 1 Then
            Exit Sub
        End If
        lblBook.Text = TSButton56.Text
        DBTier.strBookNr = "56"
        DBTier.totalChapNbr = 3
        If CDbl(ChapterNr.Text) > DBTier.totalChapNbr Then
            ChapterNr.Text = "1"
            DBTier.strChapterNr = CStr(1)
        End If
        ReDim Preserve lastVerseid(DBTier.totalChapNbr)

        lastVerseid(1) = "016"
        lastVerseid(2) = "015"
        lastVerseid(3) = "015"

        DBTier.strChapterNr = ChapterNr.Text
        If Len(DBTier.strChapterNr) = 1 Then
            DBTier.strChapterNr = "00" & DBTier.strChapterNr
        ElseIf Len(DBTier.strChapterNr) = 2 Then
            DBTier.strChapterNr = "0" & DBTier.strChapterNr
        End If

        DBTier.inVerseIDmin = DBTier.strBookNr & DBTier.strChapterNr & "000"
        ' Chapter 1 gives "56001016".
        DBTier.inVerseIDmax = DBTier.strBookNr & DBTier.strChapterNr & lastVerseid(CInt(DBTier.strChapterNr))
        showHtmSelect()
    End Sub

    ''' <summary>
    ''' Book "57" has a single chapter. A typed value above 1 is reset to "1", and values below 1
    ''' exit, so the lookup reads index 1.
    ''' </summary>
    Sub TSButton57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton57.Click
        Dim lastVerseid() As String
        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If
        If CDbl(ChapterNr.Text) < 1 Then
            Exit Sub
        End If
        lblBook.Text = TSButton57.Text
        DBTier.strBookNr = "57"
        DBTier.totalChapNbr = 1
        If CDbl(ChapterNr.Text) > DBTier.totalChapNbr Then
            ChapterNr.Text = "1"
            DBTier.strChapterNr = CStr(1)
        End If
        ' With totalChapNbr = 1 the array has just indices 0 and 1.
        ReDim Preserve lastVerseid(DBTier.totalChapNbr)

        lastVerseid(1) = "025"

        DBTier.strChapterNr = ChapterNr.Text
        If Len(DBTier.strChapterNr) = 1 Then
            DBTier.strChapterNr = "00" & DBTier.strChapterNr
        ElseIf Len(DBTier.strChapterNr) = 2 Then
            DBTier.strChapterNr = "0" & DBTier.strChapterNr
        End If

        DBTier.inVerseIDmin = DBTier.strBookNr & DBTier.strChapterNr & "000"
        ' For chapter 1 the range is "57001000" to "57001025".
        DBTier.inVerseIDmax = DBTier.strBookNr & DBTier.strChapterNr & lastVerseid(CInt(DBTier.strChapterNr))
        showHtmSelect()
    End Sub
    'end book 57

    '*******************Hebrews **************
    Sub TSButton58_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton58.Click
        ' Book "58" with thirteen chapters, the only handler here whose chapter count has two
        ' digits.
        Dim lastVerseid() As String
        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If
        If CDbl(ChapterNr.Text) < 1 Then
            Exit Sub
        End If
        lblBook.Text = TSButton58.Text
        DBTier.strBookNr = "58"
        ' Chapters 10 to 13 are valid here, so the two-digit padding branch below is reached for
        ' this book.
        DBTier.totalChapNbr = 13
        If CDbl(ChapterNr.Text) > DBTier.totalChapNbr Then
            ChapterNr.Text = "1"
            DBTier.strChapterNr = CStr(1)
        End If
        ReDim Preserve lastVerseid(DBTier.totalChapNbr)

        lastVerseid(1) = "014"
        lastVerseid(2) = "018"
        lastVerseid(3) = "019"
        lastVerseid(4) = "016"
        lastVerseid(5) = "014"
        lastVerseid(6) = "020"
        lastVerseid(7) = "028"
        lastVerseid(8) = "013"
        lastVerseid(9) = "028"
        lastVerseid(10) = "039"
        lastVerseid(11) = "040"
        lastVerseid(12) = "029"
        lastVerseid(13) = "025"

        DBTier.strChapterNr = ChapterNr.Text
        If Len(DBTier.strChapterNr) = 1 Then
            DBTier.strChapterNr = "00" & DBTier.strChapterNr
        ElseIf Len(DBTier.strChapterNr) = 2 Then
            ' "13" has length 2 and becomes "013", keeping the chapter slot three characters wide.
            DBTier.strChapterNr = "0" & DBTier.strChapterNr
        End If

        DBTier.inVerseIDmin = DBTier.strBookNr & DBTier.strChapterNr & "000"
        ' Chapter 11 gives "58" & "011" & "040" = "58011040".
        DBTier.inVerseIDmax = DBTier.strBookNr & DBTier.strChapterNr & lastVerseid(CInt(DBTier.strChapterNr))
        showHtmSelect()
    End Sub

    ''' <summary>
    ''' Book "59" with five chapters. The steps match the other handlers; only the number, the count
    ''' and the suffixes differ.
    ''' </summary>
    Sub TSButton59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton59.Click
        Dim lastVerseid() As String
        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If
        If CDbl(ChapterNr.Text) < 1 Then
            Exit Sub
        End If
        lblBook.Text = TSButton59.Text
        DBTier.strBookNr = "59"
        DBTier.totalChapNbr = 5
        If CDbl(ChapterNr.Text) > DBTier.totalChapNbr Then
            ChapterNr.Text = "1"
            DBTier.strChapterNr = CStr(1)
        End If
        ReDim Preserve lastVerseid(DBTier.totalChapNbr)

        lastVerseid(1) = "027"
        lastVerseid(2) = "026"
        lastVerseid(3) = "018"
        lastVerseid(4) = "017"
        lastVerseid(5) = "020"

        DBTier.strChapterNr = ChapterNr.Text
        If Len(DBTier.strChapterNr) = 1 Then
            DBTier.strChapterNr = "00" & DBTier.strChapterNr
        ElseIf Len(DBTier.strChapterNr) = 2 Then
            DBTier.strChapterNr = "0" & DBTier.strChapterNr
        End If

        DBTier.inVerseIDmin = DBTier.strBookNr & DBTier.strChapterNr & "000"
        ' Chapter 1 gives "59001027".
        DBTier.inVerseIDmax = DBTier.strBookNr & DBTier.strChapterNr & lastVerseid(CInt(DBTier.strChapterNr))
        showHtmSelect()
    End Sub
    ''' <summary>
    ''' Book "60" with five chapters.
    ''' </summary>
    Sub TSButton60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton60.Click
        Dim lastVerseid() As String
        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If
        If CDbl(ChapterNr.Text) < 1 Then
            Exit Sub
        End If
        lblBook.Text = TSButton60.Text
        DBTier.strBookNr = "60"
        DBTier.totalChapNbr = 5
        If CDbl(ChapterNr.Text) > DBTier.totalChapNbr Then
            ChapterNr.Text = "1"
            DBTier.strChapterNr = CStr(1)
        End If
        ' Sized from totalChapNbr, so the five assignments below fill indices 1 to 5.
        ReDim Preserve lastVerseid(DBTier.totalChapNbr)

        lastVerseid(1) = "025"
        lastVerseid(2) = "025"
        lastVerseid(3) = "022"
        lastVerseid(4) = "019"
        lastVerseid(5) = "014"

        DBTier.strChapterNr = ChapterNr.Text
        If Len(DBTier.strChapterNr) = 1 Then
            DBTier.strChapterNr = "00" & DBTier.strChapterNr
        ElseIf Len(DBTier.strChapterNr) = 2 Then
            DBTier.strChapterNr = "0" & DBTier.strChapterNr
        End If

        DBTier.inVerseIDmin = DBTier.strBookNr & DBTier.strChapterNr & "000"
        ' Chapter 5 gives the range "60005000" to "60005014".
        DBTier.inVerseIDmax = DBTier.strBookNr & DBTier.strChapterNr & lastVerseid(CInt(DBTier.strChapterNr))
        showHtmSelect()
    End Sub
    ''' <summary>
    ''' Book "61" with three chapters. Any typed chapter from 4 upward shows chapter 1.
    ''' </summary>
    Sub TSButton61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton61.Click
        Dim lastVerseid() As String
        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If
        If CDbl(ChapterNr.Text) < 1 Then
            Exit Sub
        End If
        lblBook.Text = TSButton61.Text
        DBTier.strBookNr = "61"
        DBTier.totalChapNbr = 3
        If CDbl(ChapterNr.Text) > DBTier.totalChapNbr Then
            ChapterNr.Text = "1"
            DBTier.strChapterNr = CStr(1)
        End If
        ReDim Preserve lastVerseid(DBTier.totalChapNbr)

        lastVerseid(1) = "021"
        lastVerseid(2) = "022"
        lastVerseid(3) = "018"

        DBTier.strChapterNr = ChapterNr.Text
        If Len(DBTier.strChapterNr) = 1 Then
            DBTier.strChapterNr = "00" & DBTier.strChapterNr
        ElseIf Len(DBTier.strChapterNr) = 2 Then
            DBTier.strChapterNr = "0" & DBTier.strChapterNr
        End If

        DBTier.inVerseIDmin = DBTier.strBookNr & DBTier.strChapterNr & "000"
        ' Chapter 2 gives "61002022".
        DBTier.inVerseIDmax = DBTier.strBookNr & DBTier.strChapterNr & lastVerseid(CInt(DBTier.strChapterNr))
        showHtmSelect()
    End Sub
    ''' <summary>
    ''' Book "62" with five chapters.
    ''' </summary>
    Sub TSButton62_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton62.Click
        Dim lastVerseid() As String
        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If
        If CDbl(ChapterNr.Text) < 1 Then
            Exit Sub
        End If
        lblBook.Text = TSButton62.Text
        DBTier.strBookNr = "62"
        DBTier.totalChapNbr = 5
        If CDbl(ChapterNr.Text) > DBTier.totalChapNbr Then
            ChapterNr.Text = "1"
            DBTier.strChapterNr = CStr(1)
        End If
        ReDim Preserve lastVerseid(DBTier.totalChapNbr)

        lastVerseid(1) = "010"
        lastVerseid(2) = "029"
        lastVerseid(3) = "024"
        lastVerseid(4) = "021"
        lastVerseid(5) = "021"

        DBTier.strChapterNr = ChapterNr.Text
        If Len(DBTier.strChapterNr) = 1 Then
            DBTier.strChapterNr = "00" & DBTier.strChapterNr
        ElseIf Len(DBTier.strChapterNr) = 2 Then
            DBTier.strChapterNr = "0" & DBTier.strChapterNr
        End If

        DBTier.inVerseIDmin = DBTier.strBookNr & DBTier.strChapterNr & "000"
        ' Chapter 2 gives "62002029".
        DBTier.inVerseIDmax = DBTier.strBookNr & DBTier.strChapterNr & lastVerseid(CInt(DBTier.strChapterNr))
        showHtmSelect()
    End Sub

    ''' <summary>
    ''' Book "63" has a single chapter and behaves like book "57": any accepted input ends up as
    ''' chapter 1.
    ''' </summary>
    Sub TSButton63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton63.Click
        Dim lastVerseid() As String
        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If
        If CDbl(ChapterNr.Text) < 1 Then
            Exit Sub
        End If
        lblBook.Text = TSButton63.Text
        DBTier.strBookNr = "63"
        DBTier.totalChapNbr = 1
        If CDbl(ChapterNr.Text) > DBTier.totalChapNbr Then
            ChapterNr.Text = "1"
            DBTier.strChapterNr = CStr(1)
        End If
        ReDim Preserve lastVerseid(DBTier.totalChapNbr)

        lastVerseid(1) = "013"

        DBTier.strChapterNr = ChapterNr.Text
        If Len(DBTier.strChapterNr) = 1 Then
            DBTier.strChapterNr = "00" & DBTier.strChapterNr
        ElseIf Len(DBTier.strChapterNr) = 2 Then
            DBTier.strChapterNr = "0" & DBTier.strChapterNr
        End If

        DBTier.inVerseIDmin = DBTier.strBookNr & DBTier.strChapterNr & "000"
        ' The range is "63001000" to "63001013".
        DBTier.inVerseIDmax = DBTier.strBookNr & DBTier.strChapterNr & lastVerseid(CInt(DBTier.strChapterNr))
        showHtmSelect()
    End Sub
    ''' <summary>
    ''' Book "64" has a single chapter. Its one suffix entry is the only value the lookup can read.
    ''' </summary>
    Sub TSButton64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSButton64.Click
        Dim lastVerseid() As String
        If IsNumeric(ChapterNr.Text) = False Then
            Exit Sub
        End If
        If CDbl(ChapterNr.Text) < 1 Then
            Exit Sub
        End If
        lblBook.Text = TSButton64.Text
        DBTier.strBookNr = "64"
        DBTier.totalChapNbr = 1
        If CDbl(ChapterNr.Text) > DBTier.totalChapNbr Then
            ChapterNr.Text = "1"
            DBTier.strChapterNr = CStr(1)
        End If
        ReDim Preserve lastVerseid(DBTier.totalChapNbr)

        ' Index 1 is the only chapter reachable here, since the checks above allow no other value
        ' through.
        lastVerseid(1) = "015"

        DBTier.strChapterNr = ChapterNr.Text
        If Len(DBTier.strChapterNr) = 1 Then
            DBTier.strChapterNr = "00" & DBTier.strChapterNr
        ElseIf Len(DBTier.strChapterNr) = 2 Then
            DBTier.strChapterNr = "0" & DBTier.strChapterNr
        End If

        DBTier.inVerseIDmin = DBTier.strBookNr & DBTier.strChapterNr & "000"
        DBTier.inVerseIDmax = DBTier.strBookNr & DBTier.strChapterNr & lastVerseid(CInt(DBTier.strChapterNr))
        ' Called with the range "64001000" to "64001015" once every field is set.
        showHtmSelect()
    End Sub
End Class
