' Handles the toolbar buttons for two books, turning the chapter typed in ChapterNr into a
' verse-ID range that showHtmSelect displays. A verse ID is the book number, a three-digit chapter
' and a three-digit verse, so each range runs from verse 000 to that chapter's last verse. Each
' handler sets strBookNr, totalChapNbr, strChapterNr, inVerseIDmin and inVerseIDmax before calling
' showHtmSelect. A helper deletes the file named in filename.
Imports System.IO
Imports System.Resources
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Drawing.Text
Imports System.Media


Partial Public Class Browser
   Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region
    'Jump to this title
    Public Sub TSButton65_Click(sender As Object, e As EventArgs) Handles TSButton65.Click
        Dim endVerse() As String
        ' Non-numeric or below-1 chapter input leaves the current view unchanged.
        If Not IsNumeric(ChapterNr.Text) Then
            Exit Sub
        End If
        If ChapterNr.Text < 1 Then
            Exit Sub
        End If
        lblBook.Text = TSButton65.Text
        strBookNr = "65"
        totalChapNbr = 1
        ' A chapter past the book's count falls back to chapter 1 instead of being rejected.
        If ChapterNr.Text > totalChapNbr Then
            ChapterNr.Text = "1"
            strChapterNr = 1
        End If
        ReDim Preserve endVerse(totalChapNbr)
        ' Entry n holds chapter n's last verse as three digits, matching the ID format; index 0
        ' stays unused.
        endVerse(1) = "025"  'Jude    ' 25 Verses

        strChapterNr = ChapterNr.Text
        ' Pads the chapter to three digits so every ID has a fixed width; text of three or more
        ' characters is left as it is.
        If Len(strChapterNr) = 1 Then
            strChapterNr = "00" & strChapterNr
        ElseIf Len(strChapterNr) = 2 Then
            strChapterNr = "0" & strChapterNr
        End If
        inVerseIDmin = strBookNr & strChapterNr & "000"
        inVerseIDmax = strBookNr & strChapterNr & endVerse(strChapterNr)

        showHtmSelect()

    End Sub
    'Jump to this title
    Public Sub TSButton66_Click(sender As Object, e As EventArgs) Handles TSButton66.Click
        Dim endVerse() As String
        If Not IsNumeric(ChapterNr.Text) Then
            Exit Sub
        End If
        If ChapterNr.Text < 1 Then
            Exit Sub
        End If
        lblBook.Text = TSButton66.Text
        strBookNr = "66"
        totalChapNbr = 22
        If ChapterNr.Text > totalChapNbr Then
            ChapterNr.Text = "1"
            strChapterNr = 1
        End If
        ReDim Preserve endVerse(totalChapNbr)
        endVerse(1) = "020"  'Rev. CHAPTER
        endVerse(2) = "029"
        endVerse(3) = "022"
        endVerse(4) = "011"
        endVerse(5) = "014"
        endVerse(6) = "017"
        endVerse(7) = "017"
        endVerse(8) = "013"
        endVerse(9) = "021"
        endVerse(10) = "011"
        endVerse(11) = "019"
        endVerse(12) = "017"
        endVerse(13) = "018"
        endVerse(14) = "020"
        endVerse(15) = "008"
        endVerse(16) = "021"
        endVerse(17) = "018"
        endVerse(18) = "024"
        endVerse(19) = "021"
        endVerse(20) = "015"
        endVerse(21) = "027"
        endVerse(22) = "021"


        strChapterNr = ChapterNr.Text
        If Len(strChapterNr) = 1 Then
            strChapterNr = "00" & strChapterNr
        ElseIf Len(strChapterNr) = 2 Then
            strChapterNr = "0" & strChapterNr
        End If
        inVerseIDmin = strBookNr & strChapterNr & "000"
        ' The padded chapter string is converted to a number for the index, so chapter 3 gives the
        ' range "66003000" to "66003022".
        inVerseIDmax = strBookNr & strChapterNr & endVerse(strChapterNr)

        showHtmSelect()

    End Sub
    Private Sub btnDeleteTempFile()

        ' Nothing is deleted when no file is recorded; if deletion fails, the error is swallowed
        ' and filename keeps its value.
        If filename = "" Then
            Exit Sub
        End If
        Try
            File.Delete(filename)
            filename = ""
        Catch e As Exception
        End Try

    End Sub

End Class
