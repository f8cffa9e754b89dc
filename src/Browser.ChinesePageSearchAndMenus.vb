' Renders a verse range as a Chinese-only HTML page, picks one of three page renderers from two
' on/off flags, hands search terms to the foundList window, fills the BookMarks form from a verse
' ID, and relabels the whole form in traditional or simplified characters. cfontSimpFlag is shared
' across these parts: it picks the database column the page reads and the script of every menu
' caption. pyOnOffFlag and cwOnOffFlag choose between showHtm, showHtmNOpy and showHtmOnlyPY,
' always over the range held in inVerseIDmin and inVerseIDmax. Search paths close foundList, store
' seekVerse and seekVersePY, then show it; the script switch relabels controls before calling
' selectButton.
Partial Public Class Browser
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes verses minVerseID..maxVerseID, Chinese only with no pinyin, into melsarex.htm under
    ''' tempPathString and shows it in WebBrowser1. The script of the text follows cfontSimpFlag.
    ''' </summary>
    Private Sub showHtmNOpy(ByVal minVerseID As String, ByVal maxVerseID As String)

        Dim myCmd As New OleDb.OleDbCommand
        Dim myConnection As OleDb.OleDbConnection
        Dim myReader As OleDb.OleDbDataReader
        Dim strSQL As String
        Dim headMeta, bodyEnd, htmEnd As String
        Dim verseRefs As String
        Dim i As Integer
        Dim charCount As Integer
        Dim myParameter1, myParameter2 As OleDb.OleDbParameter
        myParameter1 = New OleDb.OleDbParameter
        myParameter2 = New OleDb.OleDbParameter
        Dim charCode As UInteger
        Dim bodyStart As String
        Dim verseCellStart As String
        Dim fontEnd As String
        Dim trStart As String
        Dim numberCellStart As String
        Dim emptyLine As String
        Dim chineseFont As String
        Dim tableStart As String
        Dim headStart As String
        Dim tableEnd As String
        Dim headEnd As String
        Dim trEnd As String

        Dim htmStart As String
        ' Encoding.Unicode yields two bytes per UTF-16 code unit, which the reference loop below
        ' reads in pairs.
        Dim utf16 As System.Text.Encoding = System.Text.Encoding.Unicode
        ' Any runtime error, such as a non-numeric VerseID, a missing file path or a failed query,
        ' ends the method and reaches the caller; the browser keeps the page it showed before.
        Dim verseBytes() As Byte
        Dim pagePath As String
        Dim verseText As String

        numberCellStart = " "
        Dim verseNr As Integer
        verseNr = 0


        ' Flag 0 reads the Verse column and any other value reads VerseS; only column 1 is read in
        ' the loop, so this choice alone sets the script of the page, and VersePY is selected but
        ' not read here.
        If cfontSimpFlag = 0 Then
            strSQL = "SELECT VerseID, Verse, VersePY FROM CUVPY WHERE VerseID>= ? AND VerseID <= ? ORDER BY VerseID"
        Else
            ' 如果是簡體版
            strSQL = "SELECT VerseID, VerseS, VersePY FROM CUVPY WHERE VerseID>= ? AND VerseID <= ? ORDER BY VerseID"

        End If

        ' OleDb binds ? placeholders by position, so the parameters must be added in this order:
        ' the first becomes the lower bound and the second the upper. Both bounds are inclusive;
        ' if min is greater than max no rows come back and the page holds only the head and the
        ' closing tags.
        myCmd = New OleDb.OleDbCommand(strSQL)
        myParameter1.Value = CLng(minVerseID)
        myParameter2.Value = CLng(maxVerseID)
        myCmd.Parameters.Add(myParameter1)
        myCmd.Parameters.Add(myParameter2)

        ' connectionString is a shared field; the connection is opened only after the output file
        ' is ready.
        myConnection = New OleDb.OleDbConnection(connectionString)


        htmStart = "<html>"
        headStart = "<head>"
        headMeta = "<meta http-equiv=Content-Type content=text/html; charset=UTF-8>"
        headEnd = "</head>"
        bodyStart = "<body>"
        tableStart = "<table width='100%' border='0'>"
        trStart = "<tr>"
        numberCellStart = "<td width='6%' valign='top'><div align='center'><font color='maroon'>"
        emptyLine = ""
        verseCellStart = "<td width='94%'>"
        chineseFont = "<font size=4 face='MingLiU'>"
        fontEnd = "</font>"
        trEnd = "</tr>"
        tableEnd = "</table>"
        bodyEnd = "</body>"
        htmEnd = "</html>"


        ' 在这个时候 创建melsarex.htm 文件
        pagePath = tempPathString & "melsarex.htm"

        ' Releasing file number 1 first keeps FileOpen from failing if an earlier render left it
        ' open. Output mode truncates melsarex.htm.
        FileClose(1)
        ' The file name is appended directly to tempPathString, so that path must already end with
        ' a separator.
        FileOpen(1, pagePath, OpenMode.Output)

        myConnection.Open()
        myCmd.Connection = myConnection
        ' SingleResult tells the provider one result set is expected; rows arrive ordered by
        ' VerseID, which sets both the display order and the row numbers.
        myReader = myCmd.ExecuteReader(CommandBehavior.SingleResult)

        ' 写入html 的头部信息 因为要写入到Htm文件中，
        ' 所以一个PrintLine 方法就是写入到一行
        PrintLine(1, (htmStart))

        PrintLine(1, (headStart))
        PrintLine(1, (headMeta))
        PrintLine(1, (headEnd))

        ' Chinese text never reaches the file as raw characters, only as the ASCII numeric
        ' references built below, so its display does not rest on the file's byte encoding
        ' matching the meta line.
        While myReader.Read
            verseRefs = ""
            ' verseNr counts rows from 1, so the number shown is the row's position in the range,
            ' not the verse part of the VerseID; a range starting at verse 5 still labels its
            ' first row 1.
            verseNr = verseNr + 1
            ' GetString throws on a NULL column, so every verse in the range needs text in the
            ' chosen column.
            verseText = myReader.GetString(1)
            verseBytes = utf16.GetBytes(verseText)
            ' Len counts UTF-16 code units, half of verseBytes.Length, so the last pair the loop
            ' reads starts at byte charCount * 2 - 2.
            charCount = Len(verseText)

            ' Turn each UTF-16 code unit into an HTML numeric reference. Encoding.Unicode is
            ' little-endian, so the high byte sits at i + 1. For example, 神 is U+795E, stored as
            ' bytes 5E 79, giving 0x79 * 256 + 0x5E = 31070, which is written as "&#31070;". A
            ' character outside the BMP yields two references, one for each surrogate. An empty
            ' verse skips the loop and prints an empty cell.
            For i = 0 To charCount * 2 - 1 Step 2
                ' Byte times 256 widens to Integer, and the largest result, 255 * 256 + 255 =
                ' 65535, fits the UInteger.
                charCode = verseBytes(i + 1) * 256 + verseBytes(i)
                verseRefs = verseRefs & "&#" & charCode & ";"
            Next
            ' The verse now holds only references; a two-character verse becomes two "&#n;" groups
            ' in a row.
            verseText = verseRefs
            ' 因为要写入到Htm文件中，
            ' 所以一个PrintLine 方法就是写入到一行
            PrintLine(1, (bodyStart))

            PrintLine(1, (tableStart))
            PrintLine(1, (trStart))
            PrintLine(1, (numberCellStart))
            ' PrintLine writes the integer's decimal digits, so the row number lands inside the
            ' maroon number cell opened just before.
            PrintLine(1, (verseNr))

            PrintLine(1, (emptyLine))
            PrintLine(1, (verseCellStart))
            PrintLine(1, (chineseFont))
            PrintLine(1, (verseText))
            PrintLine(1, (fontEnd))


            PrintLine(1, (trEnd))
        End While


        ' The closing table, body and html tags are written once, after all rows.
        PrintLine(1, (tableEnd))
        PrintLine(1, (bodyEnd))
        PrintLine(1, (htmEnd))
        ' Closing the file before the browser is pointed at it makes sure every line has been
        ' written out when the page loads.
        FileClose(1)

        myConnection.Close()

        ' New Uri turns the absolute file path into a file URI for the browser; a relative
        ' tempPathString would make the constructor throw UriFormatException.
        WebBrowser1.Url = New System.Uri(pagePath)

    End Sub

    ''' <summary>
    ''' Acts only while pinyin is shown: the Chinese flag then flips and the page is rebuilt with
    ''' pinyin alone or with both. With pinyin off the click does nothing, so this handler never
    ''' sets both flags to 0. The button colour tracks the flag: DarkGray for off, Pink for on.
    ''' </summary>
    Private Sub tsbOnOffCW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbOnOffCW.Click

        If pyOnOffFlag = 1 Then
            ' 中文拼音切换
            If cwOnOffFlag = 1 Then
                cwOnOffFlag = 0
                tsbOnOffCW.BackColor = Color.DarkGray
                showHtmOnlyPY(inVerseIDmin, inVerseIDmax)
            Else
                cwOnOffFlag = 1
                tsbOnOffCW.BackColor = Color.Pink
                showHtm(inVerseIDmin, inVerseIDmax)
            End If
        End If


    End Sub


    ''' <summary>
    ''' Maps the two flags to a renderer over the stored range: both at 1 gives Chinese with pinyin,
    ''' only cwOnOffFlag at 1 gives Chinese alone, only pyOnOffFlag at 1 gives pinyin alone. Any
    ''' other pair, such as both at 0, matches no branch and the browser keeps its current page.
    ''' </summary>
    Private Sub showHtmSelect()


        If pyOnOffFlag = 1 And cwOnOffFlag = 1 Then
            showHtm(inVerseIDmin, inVerseIDmax)
        ElseIf pyOnOffFlag = 0 And cwOnOffFlag = 1 Then
            showHtmNOpy(inVerseIDmin, inVerseIDmax)
        ElseIf pyOnOffFlag = 1 And cwOnOffFlag = 0 Then
            showHtmOnlyPY(inVerseIDmin, inVerseIDmax)
        End If

    End Sub




    ''' <summary>
    ''' Right button only. The verse ID is read as book digits followed by a three-digit chapter and
    ''' a three-digit verse, and chapter and verse go into the BookMarks text boxes without leading
    ''' zeros.
    ''' </summary>
    Private Sub Browser_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' 如果是鼠标右键
        Dim iBM As Integer
        Dim iCommand As Integer
        Dim ichapBM As Integer
        Dim currentVerseID As String

        If e.Button = Windows.Forms.MouseButtons.Right Then

            BookMarks.txtChapID.Text = CStr(iBM)
            BookMarks.txtVerseID.Text = CStr(CInt(strVerseNr))
            BookMarks.Show()

            currentVerseID = gstrVerseID(iCommand + 1)

            ' The book number is every character except the last six. For "1003016" that is Mid(s,
            ' 1, 1) = "1"; the chapter is then Mid(s, 2, 3) = "003" and the verse Mid(s, 5, 3) =
            ' "016". A two-digit book such as "40005003" shifts both by one: book "40", chapter
            ' "005", verse "003". An ID shorter than six characters gives Mid a negative length,
            ' which throws ArgumentException.
            strBookNr = Microsoft.VisualBasic.Mid(currentVerseID, 1, Len(currentVerseID) - 6)
            strChapterNr = Microsoft.VisualBasic.Mid(currentVerseID, Len(strBookNr) + 1, 3)

            ' The round trip through CInt and CStr drops leading zeros, so "003" is stored back as
            ' "3".
            ichapBM = CInt(strChapterNr)
            strChapterNr = CStr(ichapBM)
            strVerseNr = Mid(currentVerseID, Len(strBookNr) + 4, 3)

            BookMarks.txtChapID.Text = CStr(ichapBM)
            ' The verse gets the same treatment: "016" is shown as "16".
            BookMarks.txtVerseID.Text = CStr(CInt(strVerseNr))


            BookMarks.Show()


        End If

    End Sub

    ''' <summary>
    ''' Any key, not only Enter, closes and disposes foundList and clears seekMatchFlag, so typing
    ''' into the box removes the old result window. Only Enter with at least one box non-empty
    ''' stores both terms and shows the list again.
    ''' </summary>
    Private Sub txtCW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCW.KeyPress
        foundList.Close()
        foundList.Dispose()
        seekMatchFlag = 0
        Dim searchSQL = ""
        If e.KeyChar = ControlChars.Cr Then
            If txtCW.Text = "" And txtPY.Text = "" Then
                Exit Sub
            End If
            ' Both terms are stored before Show, so they are already set when the window opens, an
            ' empty box included.
            seekVerse = txtCW.Text
            seekVersePY = txtPY.Text
            ' 如果有正确的寻找词，就显示寻找结果窗体。
            foundList.Show()
        End If

    End Sub
    ''' <summary>
    ''' Same steps as txtCW_KeyPress, so Enter in either box searches with the contents of both
    ''' boxes.
    ''' </summary>
    Private Sub txtPY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPY.KeyPress
        foundList.Close()
        foundList.Dispose()
        seekMatchFlag = 0
        If e.KeyChar = ControlChars.Cr Then
            If txtCW.Text = "" And txtPY.Text = "" Then
                Exit Sub
            End If
            seekVerse = txtCW.Text
            seekVersePY = txtPY.Text
            foundList.Show()
        End If
    End Sub

    ''' <summary>
    ''' The toolbar path: the same close, reset, check and show as the Enter handlers, without a key
    ''' test. Nothing is shown when both boxes are empty, yet the old window is still closed first.
    ''' </summary>
    Private Sub searchCW_PY()
        foundList.Close()
        foundList.Dispose()
        seekMatchFlag = 0
        If txtCW.Text = "" And txtPY.Text = "" Then
            Exit Sub
        End If
        seekVerse = txtCW.Text
        seekVersePY = txtPY.Text
        foundList.Show()
    End Sub

    Private Sub tsbSeekVerses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSeekVerses.Click
        searchCW_PY()
    End Sub

    ''' <summary>
    ''' Flips cfontSimpFlag and relabels the form. The button caption names the script a click would
    ''' switch to, not the one in use: with simplified on it reads 繁 體. All captions are set before
    ''' selectButton is reached.
    ''' </summary>
    Private Sub btnCFont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCFont.Click
        ' 要实现转换繁体和简体字体

        If cfontSimpFlag = 1 Then
            btnCFont.Text = "简 体"
            btnCFont.ForeColor = Color.DarkGoldenrod
            cfontSimpFlag = 0
            showTradMenu()
        Else
            btnCFont.Text = "繁 體"
            btnCFont.ForeColor = Color.Crimson
            cfontSimpFlag = 1
            showSimpMenu()
        End If

        ' With no chapter entered there is nothing to pass on, so only the labels change.
        If ChapterNr.Text = "" Then
            Exit Sub
        End If

        ' strChapterNr is taken from the box before selectButton is called with this button's own
        ' sender and arguments.
        strChapterNr = ChapterNr.Text
        selectButton(sender, e)

    End Sub
    ''' <summary>
    ''' Sets every menu caption, tooltip, label and the window title in traditional characters. Each
    ''' book button TSButtonN gets its name as Text and "N. name" as tooltip, with N the button's
    ''' own number from 1 to 66. lblBook is reset to the same name as TSButton1.
    ''' </summary>
    Private Sub showTradMenu()
        tsbOnOffCW.Text = " 中 文 顯 示"
        tsbOnOffPY.Text = "拼 音 顯 示"
        tsbHelp.Text = "使 用 說 明"
        tsbManageBM.Text = "書 簽 管 理"
        tsbUpgrade.Text = "軟 件 更 新"
        tsbContactUs.Text = "聯 絡 我 們"
        tsbSingAlong.Text = "聖 詩 軟 件"
        tsbManage.Text = "網 站 管 理"
        btnCFont.Text = "简 体"

        Label3.Text = "章"
        Label2.Text = "第"
        lblBook.Text = "創 世 紀"


        TSButton58.Text = "希 伯 來 書"
        TSButton58.ToolTipText = "58. 希 伯 來 書"

        TSButton59.Text = "雅 各 書"
        TSButton59.ToolTipText = "59. 雅 各 書"

        TSButton60.Text = "彼 得 前 書"
        TSButton60.ToolTipText = "60. 彼 得 前 書"

        TSButton61.Text = "彼 得 後 書"
        TSButton61.ToolTipText = "61. 彼 得 後 書"

        TSButton62.Text = "約 翰 一 書"
        TSButton62.ToolTipText = "62. 約 翰 一 書"

        TSButton63.Text = "約 翰 二 書"
        TSButton63.ToolTipText = "63. 約 翰 二 書"

        TSButton64.Text = "約 翰 三 書"
        TSButton64.ToolTipText = "64. 約 翰 三 書"

        TSButton65.Text = "猶 大 書"
        TSButton65.ToolTipText = "65. 猶 大 書"


        TSButton66.Text = "啟 示 錄"
        TSButton66.ToolTipText = "66. 啟 示 錄"


        TSButton49.Text = "以 弗 所 書"
        TSButton49.ToolTipText = "49. 以 弗 所 書"

        TSButton50.Text = "腓 立 比 書"
        TSButton50.ToolTipText = "50. 腓 立 比 書"

        TSButton51.Text = "歌 羅 西 書"
        TSButton51.ToolTipText = "51. 歌 羅 西 書"

        TSButton52.Text = "帖 撒 羅 尼 迦 前 書"
        TSButton52.ToolTipText = "52. 帖 撒 羅 尼 迦 前 書"

        TSButton53.Text = "帖 撒 羅 尼 迦 後 書"
        TSButton53.ToolTipText = "53. 帖 撒 羅 尼 迦 後 書"

        TSButton54.Text = "提 摩 太 前 書"
        TSButton54.ToolTipText = "54. 提 摩 太 前 書"

        TSButton55.Text = "提 摩 太 後 書"
        TSButton55.ToolTipText = "55. 提 摩 太 後 書"

        TSButton56.Text = "提 多 書"
        TSButton56.ToolTipText = "56. 提 多 書"

        TSButton57.Text = "腓 利 門 書"
        TSButton57.ToolTipText = "57. 腓 利 門 書"

        TSButton40.Text = "馬 太 福 音"
        TSButton40.ToolTipText = "40. 馬 太 福 音"

        TSButton41.Text = "馬 可 福 音"
        TSButton41.ToolTipText = "41. 馬 可 福 音"

        TSButton42.Text = "路 加 福 音"
        TSButton42.ToolTipText = "42. 路 加 福 音"

        TSButton43.Text = "約 翰 福 音"
        TSButton43.ToolTipText = "43. 約 翰 福 音"

        TSButton44.Text = "使 徒 行 傳"
        TSButton44.ToolTipText = "44. 使 徒 行 傳"

        TSButton45.Text = "羅 馬 書"
        TSButton45.ToolTipText = "45. 羅 馬 書"

        TSButton46.Text = "歌 林 多 前 書"
        TSButton46.ToolTipText = "46. 歌 林 多 前 書"

        TSButton47.Text = "歌 林 多 後 書"
        TSButton47.ToolTipText = "47. 歌 林 多 後 書"

        TSButton48.Text = "加 拉 太 書"
        TSButton48.ToolTipText = "48. 加 拉 太 書"

        TSButton27.Text = "但 以 理 書"
        TSButton27.ToolTipText = "27. 但 以 理 書"

        TSButton28.Text = "何 西 阿 書"
        TSButton28.ToolTipText = "28. 何 西 阿 書"

        TSButton29.Text = "約 珥 書"
        TSButton29.ToolTipText = "29. 約 珥 書"

        TSButton30.Text = "阿 摩 司 書"
        TSButton30.ToolTipText = "30. 阿 摩 司 書"

        TSButton31.Text = "俄 巴 底 亞 書"
        TSButton31.ToolTipText = "31. 俄 巴 底 亞 書"

        TSButton32.Text = "約 拿 書"
        TSButton32.ToolTipText = "32. 約 拿 書"

        TSButton33.Text = "彌 迦 書"
        TSButton33.ToolTipText = "33. 彌 迦 書"

        TSButton34.Text = "那 鴻 書"
        TSButton34.ToolTipText = "34. 那 鴻 書"

        TSButton35.Text = "哈 巴 谷 書"
        TSButton35.ToolTipText = "35. 哈 巴 谷 書"

        TSButton36.Text = "西 番 雅 書"
        TSButton36.ToolTipText = "36. 西 番 雅 書"

        TSButton37.Text = "哈 該 書"
        TSButton37.ToolTipText = "37. 哈 該 書"

        TSButton38.Text = "撒 迦 利 亞 書"
        TSButton38.ToolTipText = "38. 撒 迦 利 亞 書"

        TSButton39.Text = "瑪 拉 基 書"
        TSButton39.ToolTipText = "39. 瑪 拉 基 書"

        TSButton14.Text = "歷 代 志 下"
        TSButton14.ToolTipText = "14. 歷 代 志 下"

        TSButton15.Text = "以 斯 拉 記"
        TSButton15.ToolTipText = "15. 以 斯 拉 記"

        TSButton16.Text = "尼 希 米 記"
        TSButton16.ToolTipText = "16. 尼 希 米 記"

        TSButton17.Text = "以 斯 帖 記"
        TSButton17.ToolTipText = "17. 以 斯 帖 記"

        TSButton18.Text = "約 伯 記"
        TSButton18.ToolTipText = "18. 約 伯 記"

        TSButton19.Text = "詩 篇"
        TSButton19.ToolTipText = "19. 詩 篇"

        TSButton20.Text = "箴 言"
        TSButton20.ToolTipText = "20. 箴 言"

        TSButton21.Text = "傳 道 書"
        TSButton21.ToolTipText = "21. 傳 道 書"

        TSButton22.Text = "雅 歌"
        TSButton22.ToolTipText = "22. 雅 歌"

        TSButton23.Text = "以 賽 亞 書"
        TSButton23.ToolTipText = "23. 以 賽 亞 書"

        TSButton24.Text = "耶 利 米 書"
        TSButton24.ToolTipText = "24. 耶 利 米 書"

        TSButton25.Text = "耶 利 米 哀 歌"
        TSButton25.ToolTipText = "25. 耶 利 米 哀 歌"

        TSButton26.Text = "以 西 結 書"
        TSButton26.ToolTipText = "26. 以 西 結 書"

        TSButton1.Text = "創 世 紀"
        TSButton1.ToolTipText = "1. 創 世 紀"

        TSButton2.Text = "出 埃 及 記"
        TSButton2.ToolTipText = "2. 出 埃 及 記"

        TSButton3.Text = "利 未 記"
        TSButton3.ToolTipText = "3. 利 未 記"

        TSButton4.Text = "民 數 記"
        TSButton4.ToolTipText = "4. 民 數 記"

        TSButton5.Text = "申 命 記"
        TSButton5.ToolTipText = "5. 申 命 記"

        TSButton6.Text = "約 書 亞 記"
        TSButton6.ToolTipText = "6. 約 書 亞 記"

        TSButton7.Text = "士 師 記"
        TSButton7.ToolTipText = "7. 士 師 記"

        TSButton8.Text = "路 得 記"
        TSButton8.ToolTipText = "8. 路 得 記"

        TSButton9.Text = "撒 母 耳 記 上"
        TSButton9.ToolTipText = "9. 撒 母 耳 記 上"

        TSButton10.Text = "撒 母 耳 記 下"
        TSButton10.ToolTipText = "10. 撒 母 耳 記 下"

        TSButton11.Text = "列 王 記 上"
        TSButton11.ToolTipText = "11. 列 王 記 上"

        TSButton12.Text = "列 王 記 下"
        TSButton12.ToolTipText = "12. 列 王 記 下"

        TSButton13.Text = "歷 代 志 上"
        TSButton13.ToolTipText = "13. 歷 代 志 上"

        tsbFirst.Text = "首 章"
        tsbFirst.ToolTipText = "首 章"

        tsbPrevious.Text = "上一章"
        tsbPrevious.ToolTipText = "上一章"

        tsbNext.Text = "下一章"
        tsbNext.ToolTipText = "下一章"


        tsbLast.Text = "末 章"
        tsbLast.ToolTipText = "末 章"

        txtPY.ToolTipText = "1. 輸入中文或拼音"

        txtCW.ToolTipText = "2. 輸入中文或拼音"

        tsbSeekVerses.Text = "尋 找"
        Me.Text = "漢 語 拼 音 新 舊 約 聖 經 ( 和 合 本 )  -  免 費 版"

    End Sub
    ''' <summary>
    ''' Mirror of showTradMenu in simplified characters, setting the same controls. The two must
    ''' stay in step: a control set in only one of them keeps the other script's text after a
    ''' switch.
    ''' </summary>
    Private Sub showSimpMenu()
        tsbOnOffCW.Text = " 中 文 显 示"
        tsbOnOffPY.Text = "拼 音 显 示"
        tsbHelp.Text = "使 用 说 明"
        tsbManageBM.Text = "书 签 管 理"
        tsbUpgrade.Text = "软 件 更 新"
        tsbContactUs.Text = "联 络 我 们"
        tsbSingAlong.Text = "圣 诗 软 件"
        tsbManage.Text = "网 站 管 理"
        btnCFont.Text = "繁 體"

        Label3.Text = "章"
        Label2.Text = "第"
        lblBook.Text = "创 世 纪"


        TSButton58.Text = "希 伯 来 书"
        TSButton58.ToolTipText = "58. 希 伯 来 书"

        TSButton59.Text = "雅 各 书"
        TSButton59.ToolTipText = "59. 雅 各 书"

        TSButton60.Text = "彼 得 前 书"
        TSButton60.ToolTipText = "60. 彼 得 前 书"

        TSButton61.Text = "彼 得 後 书"
        TSButton61.ToolTipText = "61. 彼 得 後 书"

        TSButton62.Text = "约 翰 一 书"
        TSButton62.ToolTipText = "62. 约 翰 一 书"

        TSButton63.Text = "约 翰 二 书"
        TSButton63.ToolTipText = "63. 约 翰 二 书"

        TSButton64.Text = "约 翰 三 书"
        TSButton64.ToolTipText = "64. 约 翰 三 书"

        TSButton65.Text = "犹 大 书"
        TSButton65.ToolTipText = "65. 犹 大 书"


        TSButton66.Text = "启 示 录"
        TSButton66.ToolTipText = "66. 启 示 录"


        TSButton49.Text = "以 弗 所 书"
        TSButton49.ToolTipText = "49. 以 弗 所 书"

        TSButton50.Text = "腓 立 比 书"
        TSButton50.ToolTipText = "50. 腓 立 比 书"

        TSButton51.Text = "歌 罗 西 书"
        TSButton51.ToolTipText = "51. 歌 罗 西 书"

        TSButton52.Text = "帖 撒 罗 尼 迦 前 书"
        TSButton52.ToolTipText = "52. 帖 撒 罗 尼 迦 前 书"

        TSButton53.Text = "帖 撒 罗 尼 迦 後 书"
        TSButton53.ToolTipText = "53. 帖 撒 罗 尼 迦 後 书"

        TSButton54.Text = "提 摩 太 前 书"
        TSButton54.ToolTipText = "54. 提 摩 太 前 书"

        TSButton55.Text = "提 摩 太 後 书"
        TSButton55.ToolTipText = "55. 提 摩 太 後 书"

        TSButton56.Text = "提 多 书"
        TSButton56.ToolTipText = "56. 提 多 书"

        TSButton57.Text = "腓 利 门 书"
        TSButton57.ToolTipText = "57. 腓 利 门 书"

        TSButton40.Text = "马 太 福 音"
        TSButton40.ToolTipText = "40. 马 太 福 音"

        TSButton41.Text = "马 可 福 音"
        TSButton41.ToolTipText = "41. 马 可 福 音"

        TSButton42.Text = "路 加 福 音"
        TSButton42.ToolTipText = "42. 路 加 福 音"

        TSButton43.Text = "约 翰 福 音"
        TSButton43.ToolTipText = "43. 约 翰 福 音"

        TSButton44.Text = "使 徒 行 传"
        TSButton44.ToolTipText = "44. 使 徒 行 传"

        TSButton45.Text = "罗 马 书"
        TSButton45.ToolTipText = "45. 罗 马 书"

        TSButton46.Text = "歌 林 多 前 书"
        TSButton46.ToolTipText = "46. 歌 林 多 前 书"

        TSButton47.Text = "歌 林 多 後 书"
        TSButton47.ToolTipText = "47. 歌 林 多 後 书"

        TSButton48.Text = "加 拉 太 书"
        TSButton48.ToolTipText = "48. 加 拉 太 书"

        TSButton27.Text = "但 以 理 书"
        TSButton27.ToolTipText = "27. 但 以 理 书"

        TSButton28.Text = "何 西 阿 书"
        TSButton28.ToolTipText = "28. 何 西 阿 书"

        TSButton29.Text = "约 珥 书"
        TSButton29.ToolTipText = "29. 约 珥 书"

        TSButton30.Text = "阿 摩 司 书"
        TSButton30.ToolTipText = "30. 阿 摩 司 书"

        TSButton31.Text = "俄 巴 底 亚 书"
        TSButton31.ToolTipText = "31. 俄 巴 底 亚 书"

        TSButton32.Text = "约 拿 书"
        TSButton32.ToolTipText = "32. 约 拿 书"

        TSButton33.Text = "弥 迦 书"
        TSButton33.ToolTipText = "33. 弥 迦 书"

        TSButton34.Text = "那 鸿 书"
        TSButton34.ToolTipText = "34. 那 鸿 书"

        TSButton35.Text = "哈 巴 谷 书"
        TSButton35.ToolTipText = "35. 哈 巴 谷 书"

        TSButton36.Text = "西 番 雅 书"
        TSButton36.ToolTipText = "36. 西 番 雅 书"

        TSButton37.Text = "哈 该 书"
        TSButton37.ToolTipText = "37. 哈 该 书"

        TSButton38.Text = "撒 迦 利 亚 书"
        TSButton38.ToolTipText = "38. 撒 迦 利 亚 书"

        TSButton39.Text = "玛 拉 基 书"
        TSButton39.ToolTipText = "39. 玛 拉 基 书"

        TSButton14.Text = "历 代 志 下"
        TSButton14.ToolTipText = "14. 历 代 志 下"

        TSButton15.Text = "以 斯 拉 记"
        TSButton15.ToolTipText = "15. 以 斯 拉 记"

        TSButton16.Text = "尼 希 米 记"
        TSButton16.ToolTipText = "16. 尼 希 米 记"

        TSButton17.Text = "以 斯 帖 记"
        TSButton17.ToolTipText = "17. 以 斯 帖 记"

        TSButton18.Text = "约 伯 记"
        TSButton18.ToolTipText = "18. 约 伯 记"

        TSButton19.Text = "诗 篇"
        TSButton19.ToolTipText = "19. 诗 篇"

        TSButton20.Text = "箴 言"
        TSButton20.ToolTipText = "20. 箴 言"

        TSButton21.Text = "传 道 书"
        TSButton21.ToolTipText = "21. 传 道 书"

        TSButton22.Text = "雅 歌"
        TSButton22.ToolTipText = "22. 雅 歌"

        TSButton23.Text = "以 赛 亚 书"
        TSButton23.ToolTipText = "23. 以 赛 亚 书"

        TSButton24.Text = "耶 利 米 书"
        TSButton24.ToolTipText = "24. 耶 利 米 书"

        TSButton25.Text = "耶 利 米 哀 歌"
        TSButton25.ToolTipText = "25. 耶 利 米 哀 歌"

        TSButton26.Text = "以 西 结 书"
        TSButton26.ToolTipText = "26. 以 西 结 书"

        TSButton1.Text = "创 世 纪"
        TSButton1.ToolTipText = "1. 创 世 纪"

        TSButton2.Text = "出 埃 及 记"
        TSButton2.ToolTipText = "2. 出 埃 及 记"

        TSButton3.Text = "利 未 记"
        TSButton3.ToolTipText = "3. 利 未 记"

        TSButton4.Text = "民 数 记"
        TSButton4.ToolTipText = "4. 民 数 记"

        TSButton5.Text = "申 命 记"
        TSButton5.ToolTipText = "5. 申 命 记"

        TSButton6.Text = "约 书 亚 记"
        TSButton6.ToolTipText = "6. 约 书 亚 记"

        TSButton7.Text = "士 师 记"
        TSButton7.ToolTipText = "7. 士 师 记"

        TSButton8.Text = "路 得 记"
        TSButton8.ToolTipText = "8. 路 得 记"

        TSButton9.Text = "撒 母 耳 记 上"
        TSButton9.ToolTipText = "9. 撒 母 耳 记 上"

        TSButton10.Text = "撒 母 耳 记 下"
        TSButton10.ToolTipText = "10. 撒 母 耳 记 下"

        TSButton11.Text = "列 王 记 上"
        TSButton11.ToolTipText = "11. 列 王 记 上"

        TSButton12.Text = "列 王 记 下"
        TSButton12.ToolTipText = "12. 列 王 记 下"

        TSButton13.Text = "历 代 志 上"
        TSButton13.ToolTipText = "13. 历 代 志 上"

        tsbFirst.Text = "首 章"
        tsbFirst.ToolTipText = "首 章"

        tsbPrevious.Text = "上一章"
        tsbPrevious.ToolTipText = "上一章"

        tsbNext.Text = "下一章"
        tsbNext.ToolTipText = "下一章"


        tsbLast.Text = "末 章"
        tsbLast.ToolTipText = "末 章"

        txtPY.ToolTipText = "1. 输入中文或拼音"

        txtCW.ToolTipText = "2. 输入中文或拼音"

        tsbSeekVerses.Text = "寻 找"
        Me.Text = "汉 语 拼 音 新 旧 约 圣 经 ( 和 合 本 )  -  免 费 版"

    End Sub

    ''' <summary>
    ''' Applies the current cfontSimpFlag without flipping it, setting the button caption, its
    ''' colour and every menu label to match. Unlike btnCFont_Click it calls no renderer, so the
    ''' page shown is left as it is; the colour is set here because neither menu routine sets it.
    ''' </summary>
    Private Sub setBtnLang()
        If cfontSimpFlag = 1 Then
            btnCFont.Text = "繁 體"
            btnCFont.ForeColor = Color.Crimson
            showSimpMenu()
        Else
            btnCFont.Text = "简 体"
            btnCFont.ForeColor = Color.DarkGoldenrod
            showTradMenu()
        End If

    End Sub

End Class
