''' <summary>
''' Calls DBTier's data methods directly on a database copy and checks the globals they fill:
''' strVerse, strVersePY and countTable. A verse with ID 66001001 is added, changed three ways and
''' deleted, after which the list is back to its 11 rows. The search boxes are filled to match the
''' terms passed in.
''' </summary>
Public Class DBTierTests
    <Fact>
    Public Sub DataCallsListGetSearchAddUpdateAndDelete()
        Run(Sub()
                Dim b = Start(0, "1001")
                UseDatabaseCopy()
                Dim db As New DBTier()
                Assert.Equal(11, db.VersesList().Tables("CUVPY").Rows.Count)
                strBookNr = "1"
                ' With strBookNr set to 1, verse 2 reads the second verse of Genesis.
                db.VerseGetItem(2)
                Assert.Equal("地是空虛混沌，淵面黑暗；神的靈運行在水面上。", strVerse)
                db.VerseIDGetItem("43003016")
                Assert.StartsWith("shen2 ai4 shi4 ren2 , ", strVersePY)

                b.txtCW.Text = "神"
                db.VerseSearch("神", "")
                Assert.Equal(7, countTable)
                b.txtPY.Text = "ai4 shi4"
                Assert.Equal("43003016", db.VerseSearch("神", "ai4 shi4").Tables("CUVPY").Rows(0)("VerseID").ToString())
                Assert.Equal(1, countTable)

                db.VersesAddItem(66001001, "甲", "jia3 ")
                strBookNr = "66"
                b.ChapterNr.Text = "1"
                ' An empty pinyin argument keeps the stored jia3 while the text changes.
                db.VerseUpdateItem("CUVPY", "1", "乙", "")
                db.VerseIDGetItem("66001001")
                Assert.Equal("乙 jia3 ", strVerse & " " & strVersePY)
                strIDVerse = ""
                strIDVersePY = "yi3 "
                ' VerseIDUpdate takes its values from strIDVerse and strIDVersePY; the empty text
                ' keeps 乙, and only the pinyin changes.
                db.VerseIDUpdate("CUVPY", "66001001")
                db.VerseIDGetItem("66001001")
                Assert.Equal("乙 yi3 ", strVerse & " " & strVersePY)
                db.VerseUpdateItem("CUVPY", "1", "丙", "bing3 ")
                db.VerseIDGetItem("66001001")
                Assert.Equal("丙 bing3 ", strVerse & " " & strVersePY)

                db.VersesDeleteItem(66001001)
                Assert.Equal(11, db.VersesList().Tables("CUVPY").Rows.Count)
                ' A verse that is not there: the error is shown and the last verse read stays.
                Assert.NotNull(Answer(Sub() db.VerseIDGetItem("66001001")))
                Assert.Equal("丙", strVerse)
            End Sub)
    End Sub
End Class
