''' <summary>
''' Checks what the browser restores when it starts and what it saves when it closes. Start with 1
''' and 43003 brings it up simplified on John 3 with both site buttons built. Closing writes
''' LastStudy.xml, and its isSimplifiedC and LastStudy values bring the same script and chapter back
''' when the browser is shown again.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartRestoresScriptAndChapterAndBuildsTheSiteButtons()
        Run(Sub()
                Dim b = Start(1, "43003")
                Assert.Equal(1, cfontSimpFlag)
                Assert.Equal("繁 體", b.btnCFont.Text)
                Assert.Equal("约 翰 福 音", b.lblBook.Text)
                Assert.Equal("3", b.ChapterNr.Text)
                Assert.True(b.tsbOnOffCW.Enabled And b.tsbOnOffPY.Enabled And b.tsbManageBM.Enabled)
                Assert.Equal({"聖 詩 軟 件", "網 站 精 選"}, b.ToolStrip3.Items.Cast(Of ToolStripItem).Select(Function(site) site.Text))
                ' John 3:16 from VerseS: 爱 is U+7231.
                Assert.Contains("&#29233;", Page("melsarex.net"))
            End Sub)
    End Sub

    <Fact>
    Public Sub ClosingSavesScriptAndChapterForTheNextStart()
        Run(Sub()
                Dim b = Start(0, "1001")
                b.ChapterNr.Text = "4"
                b.TSButton8.PerformClick()
                b.btnCFont.PerformClick()
                ' The bookmark's traditional book name fits no simplified button: only its chapter is taken.
                xmlBMPath = CopyOf("BookMarks.xml")
                b.tsbManageBM.PerformClick()
                Forms.BookMarks.lvwBookMarks.Items(0).Selected = True
                Raise(Forms.BookMarks.lvwBookMarks, "OnDoubleClick", EventArgs.Empty)
                b.Close()
                Dim saved As New Xml.XmlDocument()
                saved.Load(Path.Combine(Folder, "LastStudy.xml"))
                Assert.Equal("1", saved.SelectSingleNode("/InitParams/Param/isSimplifiedC").InnerText)
                ' LastStudy is the book number followed by a three-digit chapter: 8003 is book 8,
                ' chapter 3, the bookmark's chapter kept in the book that TSButton8 chose.
                Assert.Equal("8003", saved.SelectSingleNode("/InitParams/Param/LastStudy").InnerText)

                ' Because the flag is cleared first, the simplified captions after Show come from
                ' what Close saved.
                cfontSimpFlag = 0
                Forms.Browser.Show()
                Assert.Equal("路 得 记", Forms.Browser.lblBook.Text)
                Assert.Equal("3", Forms.Browser.ChapterNr.Text)
                Assert.Equal("繁 體", Forms.Browser.btnCFont.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub HelpPageOfEachScriptShips()
        Run(Sub()
                Start(0, "1001")
                ' Each script has its own help file, and both must carry their titles.
                Assert.Contains("使 用 說 明", File.ReadAllText(helpPath))
                Assert.Contains("使 用 说 明", File.ReadAllText(helpSPath))
            End Sub)
    End Sub
End Class
