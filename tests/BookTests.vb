''' <summary>
''' Checks the book buttons and chapter navigation through the globals the browser sets, where
''' inVerseIDmin and inVerseIDmax bound the chapter shown and totalChapNbr counts the book's
''' chapters. A verse ID is the book number followed by three digits of chapter and three of verse,
''' so 1050026 is book 1, chapter 50, verse 26, and a chapter's minimum ends in 000. Each test sets
''' the chapter box before a button click or Enter.
''' </summary>
Public Class BookTests
    <Fact>
    Public Sub BookButtonsOneToSevenOpenTheirLastChapter()
        Run(Sub()
                Dim b = Start(0, "1001")
                Dim books = {b.TSButton1, b.TSButton2, b.TSButton3, b.TSButton4, b.TSButton5, b.TSButton6, b.TSButton7}
                ' Book, last chapter and its last verse, as the last verse of the book.
                Dim lastVerses = {"1050026", "2040038", "3027034", "4036013", "5034012", "6024033", "7021025"}
                For i = 0 To 6
                    ' For 1050026, Mid from position 2 for 3 characters gives 050, so the box
                    ' holds 50, and the expected minimum is 1050 followed by 000.
                    b.ChapterNr.Text = CInt(Mid(lastVerses(i), 2, 3))
                    books(i).PerformClick()
                    Assert.Equal(books(i).Text, b.lblBook.Text)
                    Assert.Equal(CInt(Mid(lastVerses(i), 2, 3)), totalChapNbr)
                    Assert.Equal(Left(lastVerses(i), 4) & "000", inVerseIDmin)
                    Assert.Equal(lastVerses(i), inVerseIDmax)
                Next
                ' Genesis 50:26: 棺 is U+68FA.
                b.ChapterNr.Text = "50"
                b.TSButton1.PerformClick()
                Assert.Contains("&#26874;", Page("melsarex.net"))
            End Sub)
    End Sub

    <Fact>
    Public Sub BookButtonIgnoresABadChapterAndFallsBackToOnePastTheLast()
        Run(Sub()
                Dim b = Start(0, "1001")
                ' Non-numeric text, 0 and an empty box all leave the browser on Genesis 1 instead
                ' of opening the second book.
                For Each bad In {"abc", "0", ""}
                    b.ChapterNr.Text = bad
                    b.TSButton2.PerformClick()
                    Assert.Equal("創 世 紀", b.lblBook.Text)
                    Assert.Equal("1001000", inVerseIDmin)
                Next
                ' Book 2 has 40 chapters (2040038 above), so 41 is out of range; the box resets to
                ' 1 and the first chapter is shown, ending at verse 22.
                b.ChapterNr.Text = "41"
                b.TSButton2.PerformClick()
                Assert.Equal("1", b.ChapterNr.Text)
                Assert.Equal("2001000", inVerseIDmin)
                Assert.Equal("2001022", inVerseIDmax)
            End Sub)
    End Sub

    <Fact>
    Public Sub ChapterRangeEndsAtTheChaptersLastVerse()
        Run(Sub()
                Dim b = Start(0, "1001")
                For Each lastVerse In {"9025044", "10003039", "13004043", "13016043", "13022019", "14030027", "16012047", "18003026", "19049020", "19063011", "19076012", "19116019",
                                       "20023035", "20026028", "21007029", "24034022", "24043013", "26016063", "26018032", "26039029", "43007053", "51002023"}
                    ' The book as its button left it, and Enter in the chapter box.
                    strBookNr = Left(lastVerse, Len(lastVerse) - 6)
                    ' For 19116019 the last six digits are chapter and verse, so book 19 is what
                    ' remains, and Mid from Len - 5 takes 116; counting from the right handles
                    ' one- and two-digit books alike.
                    b.ChapterNr.Text = CInt(Mid(lastVerse, Len(lastVerse) - 5, 3))
                    PressEnter(b.ChapterNr)
                    Assert.Equal(lastVerse, inVerseIDmax)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub ChapterEnterAndFirstPreviousNextLastStayInTheBook()
        Run(Sub()
                Dim b = Start(0, "1001")
                b.ChapterNr.Text = "2"
                PressEnter(b.ChapterNr)
                Assert.Equal("1002000", inVerseIDmin)
                ' Genesis 2:1: 齊 is U+9F4A.
                Assert.Contains("&#40778;", Page("melsarex.net"))
                b.tsbPrevious.PerformClick()
                ' Previous from chapter 2 stops at 1, so the second click changes nothing.
                b.tsbPrevious.PerformClick()
                Assert.Equal("1", b.ChapterNr.Text)
                Assert.Equal("1001000", inVerseIDmin)
                b.tsbLast.PerformClick()
                Assert.Equal("50", b.ChapterNr.Text)
                ' Next on the last chapter, 50, stays there.
                b.tsbNext.PerformClick()
                Assert.Equal("50", b.ChapterNr.Text)
                Assert.Equal("1050026", inVerseIDmax)
                b.tsbFirst.PerformClick()
                Assert.Equal("1001000", inVerseIDmin)
                b.ChapterNr.Text = "3"
                ' Next steps from the chapter typed in the box, 3, not from the chapter shown, 1.
                b.tsbNext.PerformClick()
                Assert.Equal("1004000", inVerseIDmin)
            End Sub)
    End Sub
End Class
