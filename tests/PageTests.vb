Imports System.Text.RegularExpressions

''' <summary>
''' Reads the chapter page the browser writes and checks its tables, each of which holds one row of
''' a verse.
''' </summary>
Public Class PageTests
    ' Each table of a page as its pinyin cells (tone digit and text, "-" for an empty cell) and
    ' then its characters.
    Private Function Tables(ByVal page As String) As String()
        ' Splitting on <table and skipping the first piece drops the page head. In each table, an
        ' image cell 3.gif with syllable qi becomes 3qi, a cell holding only a line break becomes
        ' -, and each &#NNNNN; entity is turned back into its character.
        Return page.Split({"<table"}, StringSplitOptions.RemoveEmptyEntries).Skip(1).Select(
            Function(table) String.Join(" ", Regex.Matches(table, "<img src='(\d)\.gif'><br>\s*([^<]*)</font>|<td><font size=2><br></font>").Cast(Of Match).Select(
                Function(cell) If(cell.Groups(1).Success, cell.Groups(1).Value & cell.Groups(2).Value, "-"))) & " | " &
                String.Concat(Regex.Matches(table, "&#(\d+);").Cast(Of Match).Select(Function(character) ChrW(CInt(character.Groups(1).Value))))).ToArray()
    End Function

    <Fact>
    Public Sub ChapterPageSetsToneImageAndSyllableOverEachCharacter()
        Run(Sub()
                Start(0, "1001")
                Dim verses = Tables(Page("melsarex.net"))
                ' Genesis 1 has three verses in the test data, one table each; punctuation gets an
                ' empty pinyin cell, shown as -.
                Assert.Equal(3, verses.Length)
                Assert.Equal("3qi 1chu - 2shen 4chuang 4zao 1tian 4di - | 起初，神創造天地。", verses(0))
            End Sub)
    End Sub

    <Fact>
    Public Sub PinyinOffShowsChineseOnlyAndOnAgainBoth()
        Run(Sub()
                Dim b = Start(0, "1001")
                b.tsbOnOffPY.PerformClick()
                ' With pinyin off the page is melsarex.htm, which has no pinyin cells at all.
                Assert.Equal({" | 起初，神創造天地。", " | 地是空虛混沌，淵面黑暗；神的靈運行在水面上。", " | 神說：「要有光」，就有了光。"}, Tables(Page("melsarex.htm")))
                ' Deleting the .net page first proves that switching pinyin back on writes it
                ' again.
                File.Delete(Path.Combine(Folder, "temp", "melsarex.net"))
                b.tsbOnOffPY.PerformClick()
                Assert.Equal(1, pyOnOffFlag)
                Assert.Contains("<img src='3.gif'>", Page("melsarex.net"))
            End Sub)
    End Sub

    <Fact>
    Public Sub ChineseOffShowsPinyinOnlyAndTheSwitchesNeverTurnBothOff()
        Run(Sub()
                Dim b = Start(0, "1001")
                b.tsbOnOffCW.PerformClick()
                ' With Chinese off, each punctuation mark gets its own tone-5 cell carrying the
                ' mark, and no characters are written.
                Assert.Equal("3qi 1chu 5, 2shen 4chuang 4zao 1tian 4di 5. | ", Tables(Page("melsarex.net"))(0))
                ' Turning pinyin off now would leave nothing shown, so the switch is refused and
                ' the flag stays 1.
                b.tsbOnOffPY.PerformClick()
                Assert.Equal(1, pyOnOffFlag)
                b.tsbOnOffCW.PerformClick()
                Assert.Equal(1, cwOnOffFlag)
                Assert.EndsWith("| 起初，神創造天地。", Tables(Page("melsarex.net"))(0))
                ' Pinyin off is allowed while Chinese is on, after which Chinese off is refused
                ' and its flag stays 1.
                b.tsbOnOffPY.PerformClick()
                b.tsbOnOffCW.PerformClick()
                Assert.Equal(1, cwOnOffFlag)
            End Sub)
    End Sub

    <Fact>
    Public Sub ScriptSwitchRedrawsTheChapterAndTheCaptions()
        Run(Sub()
                Dim b = Start(0, "1001")
                ' The script switch converts the characters and the book captions, while the
                ' pinyin cells stay the same.
                b.btnCFont.PerformClick()
                Assert.Equal(1, cfontSimpFlag)
                Assert.Equal("创 世 纪", b.lblBook.Text)
                Assert.Equal("3qi 1chu - 2shen 4chuang 4zao 1tian 4di - | 起初，神创造天地。", Tables(Page("melsarex.net"))(0))
                b.btnCFont.PerformClick()
                ' Switching back restores the traditional captions, on the book buttons as well.
                Assert.Equal("創 世 紀", b.TSButton1.Text)
                Assert.EndsWith("| 起初，神創造天地。", Tables(Page("melsarex.net"))(0))
            End Sub)
    End Sub

    <Fact>
    Public Sub VerseOverThirtyCharactersWrapsWithItsPinyin()
        Run(Sub()
                Start(0, "43003")
                ' The long verse is split over two tables, and the comma that begins the second
                ' row gets its - cell there.
                Assert.Equal({"2shen 4ai 4shi 2ren - 4shen 4zhi 1jiang 1ta 5de 2du 1sheng 3zi 4ci 3gei 1ta 5men - 4jiao 2yi 4qie 4xin 1ta 5de - 2bu 4zhi 4mie 2wang | 神愛世人，甚至將他的獨生子賜給他們，叫一切信他的，不至滅亡",
                              "- 3fan 2de 3yong 1sheng - | ，反得永生。"}, Tables(Page("melsarex.net")))
            End Sub)
    End Sub

    <Fact>
    Public Sub EnumerationCommaWithoutItsMarkInThePinyinGetsOne()
        Run(Sub()
                Dim b = Start(0, "1001")
                UseDatabaseCopy()
                ' The pinyin has no token for 、, yet each enumeration comma still gets a - cell,
                ' and with Chinese off a 5, cell.
                Call New DBTier().VersesAddItem(66001001, "甲、乙、丙、丁。", "jia3 yi3 bing3 ding1 . ")
                b.ChapterNr.Text = "1"
                b.TSButton66.PerformClick()
                Assert.Equal({"3jia - 3yi - 3bing - 1ding - | 甲、乙、丙、丁。"}, Tables(Page("melsarex.net")))
                b.tsbOnOffCW.PerformClick()
                Assert.Equal({"3jia 5, 3yi 5, 3bing 5, 1ding 5. | "}, Tables(Page("melsarex.net")))
                ' Jude 1:25 has 59 characters: three rows, each a table that is closed.
                b.TSButton65.PerformClick()
                Assert.Equal(3, Regex.Matches(Page("melsarex.net"), "</table>").Count)
                Assert.Equal(3, Regex.Matches(Page("melsarex.net"), "<table").Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub AChapterThatCannotBeReadRaisesItsErrorInEveryView()
        Run(Sub()
                Dim b = Start(0, "1001")
                UseDatabaseCopy()
                ' Fewer pinyin tokens than characters.
                Call New DBTier().VersesAddItem(66001001, "甲乙。", "jia3 . ")
                b.ChapterNr.Text = "1"
                ' The missing pinyin token makes both the book button and the Chinese switch
                ' throw.
                Assert.ThrowsAny(Of Exception)(Sub() b.TSButton66.PerformClick())
                Assert.ThrowsAny(Of Exception)(Sub() b.tsbOnOffCW.PerformClick())
                ' With the connection aimed at pyBible.mdb under a folder named missing, both
                ' switches must still raise the error.
                connectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.Combine(Folder, "missing", "pyBible.mdb")
                Assert.ThrowsAny(Of Exception)(Sub() b.tsbOnOffCW.PerformClick())
                Assert.ThrowsAny(Of Exception)(Sub() b.tsbOnOffPY.PerformClick())
            End Sub)
    End Sub
End Class
