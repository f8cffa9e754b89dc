' Handles the Browser form's chapter navigation, its toolbar buttons and the study position that
' is kept between runs. Enter in ChapterNr and the first, previous, next and last buttons all set
' strChapterNr and ChapterNr.Text first, then call selectButton, which hands off to the TSButton
' handler for the current book number. Browser_Load reads LastStudy.xml through getLastStudyID,
' which also restores cfontSimpFlag, before it sets the labels and opens the saved chapter.
' Browser_Disposed writes the book and chapter back through saveParams. ToolStrip3 is rebuilt from
' WebSites.xml by AddToolStripButtons, and each of its buttons opens the URL kept in its Tag.
Imports System.Xml 'used for saving last study ID at runtime

Partial Public Class Browser
    Inherits System.Windows.Forms.Form

    Private Sub ChapterNr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ChapterNr.KeyPress
        'EnterKey is generally the same as clicking the active button
        If e.KeyChar = ControlChars.Cr Then
            ' An empty box is ignored, so strChapterNr keeps its last value and nothing is
            ' reloaded.
            If ChapterNr.Text = "" Then Exit Sub
            strChapterNr = ChapterNr.Text
            selectButton(sender, e) 'determine which button to search for
        End If

    End Sub

    ''' <summary>
    ''' Chooses a TSButtonN_Click handler by the string in DBTier.strBookNr: "1" calls
    ''' TSButton1_Click and "66" calls TSButton66_Click. The match is exact, so a value such as
    ''' "01", "67" or "" calls no handler and nothing is shown. Callers set strChapterNr before they
    ''' call this, so the chapter is already chosen when the handler runs.
    ''' </summary>
    Private Sub selectButton(ByVal sender As Object, ByVal e As Object)
        If DBTier.strBookNr = "1" Then
            TSButton1_Click(sender, e)
        ElseIf DBTier.strBookNr = "2" Then
            TSButton2_Click(sender, e)
        ElseIf DBTier.strBookNr = "3" Then
            TSButton3_Click(sender, e)
        ElseIf DBTier.strBookNr = "4" Then
            TSButton4_Click(sender, e)
        ElseIf DBTier.strBookNr = "5" Then
            TSButton5_Click(sender, e)
        ElseIf DBTier.strBookNr = "6" Then
            TSButton6_Click(sender, e)
        ElseIf DBTier.strBookNr = "7" Then
            TSButton7_Click(sender, e)
        ElseIf DBTier.strBookNr = "8" Then
            TSButton8_Click(sender, e)
        ElseIf DBTier.strBookNr = "9" Then
            TSButton9_Click(sender, e)
        ElseIf DBTier.strBookNr = "10" Then
            TSButton10_Click(sender, e)
        ElseIf DBTier.strBookNr = "11" Then
            TSButton11_Click(sender, e)
        ElseIf DBTier.strBookNr = "12" Then
            TSButton12_Click(sender, e)
        ElseIf DBTier.strBookNr = "13" Then
            TSButton13_Click(sender, e)
        ElseIf DBTier.strBookNr = "14" Then
            TSButton14_Click(sender, e)
        ElseIf DBTier.strBookNr = "15" Then
            TSButton15_Click(sender, e)
        ElseIf DBTier.strBookNr = "16" Then
            TSButton16_Click(sender, e)
        ElseIf DBTier.strBookNr = "17" Then
            TSButton17_Click(sender, e)
        ElseIf DBTier.strBookNr = "18" Then
            TSButton18_Click(sender, e)
        ElseIf DBTier.strBookNr = "19" Then
            TSButton19_Click(sender, e)
        ElseIf DBTier.strBookNr = "20" Then
            TSButton20_Click(sender, e)
        ElseIf DBTier.strBookNr = "21" Then
            TSButton21_Click(sender, e)
        ElseIf DBTier.strBookNr = "22" Then
            TSButton22_Click(sender, e)
        ElseIf DBTier.strBookNr = "23" Then
            TSButton23_Click(sender, e)
        ElseIf DBTier.strBookNr = "24" Then
            TSButton24_Click(sender, e)
        ElseIf DBTier.strBookNr = "25" Then
            TSButton25_Click(sender, e)
        ElseIf DBTier.strBookNr = "26" Then
            TSButton26_Click(sender, e)
        ElseIf DBTier.strBookNr = "27" Then
            TSButton27_Click(sender, e)
        ElseIf DBTier.strBookNr = "28" Then
            TSButton28_Click(sender, e)
        ElseIf DBTier.strBookNr = "29" Then
            TSButton29_Click(sender, e)
        ElseIf DBTier.strBookNr = "30" Then
            TSButton30_Click(sender, e)
        ElseIf DBTier.strBookNr = "31" Then
            TSButton31_Click(sender, e)
        ElseIf DBTier.strBookNr = "32" Then
            TSButton32_Click(sender, e)
        ElseIf DBTier.strBookNr = "33" Then
            TSButton33_Click(sender, e)
        ElseIf DBTier.strBookNr = "34" Then
            TSButton34_Click(sender, e)
        ElseIf DBTier.strBookNr = "35" Then
            TSButton35_Click(sender, e)
        ElseIf DBTier.strBookNr = "36" Then
            TSButton36_Click(sender, e)
        ElseIf DBTier.strBookNr = "37" Then
            TSButton37_Click(sender, e)
        ElseIf DBTier.strBookNr = "38" Then
            TSButton38_Click(sender, e)
        ElseIf DBTier.strBookNr = "39" Then
            TSButton39_Click(sender, e)
        ElseIf DBTier.strBookNr = "40" Then
            TSButton40_Click(sender, e)
        ElseIf DBTier.strBookNr = "41" Then
            TSButton41_Click(sender, e)
        ElseIf DBTier.strBookNr = "42" Then
            TSButton42_Click(sender, e)
        ElseIf DBTier.strBookNr = "43" Then
            TSButton43_Click(sender, e)
        ElseIf DBTier.strBookNr = "44" Then
            TSButton44_Click(sender, e)
        ElseIf DBTier.strBookNr = "45" Then
            TSButton45_Click(sender, e)
        ElseIf DBTier.strBookNr = "46" Then
            TSButton46_Click(sender, e)
        ElseIf DBTier.strBookNr = "47" Then
            TSButton47_Click(sender, e)
        ElseIf DBTier.strBookNr = "48" Then
            TSButton48_Click(sender, e)
        ElseIf DBTier.strBookNr = "49" Then
            TSButton49_Click(sender, e)
        ElseIf DBTier.strBookNr = "50" Then
            TSButton50_Click(sender, e)
        ElseIf DBTier.strBookNr = "51" Then
            TSButton51_Click(sender, e)
        ElseIf DBTier.strBookNr = "52" Then
            TSButton52_Click(sender, e)
        ElseIf DBTier.strBookNr = "53" Then
            TSButton53_Click(sender, e)
        ElseIf DBTier.strBookNr = "54" Then
            TSButton54_Click(sender, e)
        ElseIf DBTier.strBookNr = "55" Then
            TSButton55_Click(sender, e)
        ElseIf DBTier.strBookNr = "56" Then
            TSButton56_Click(sender, e)
        ElseIf DBTier.strBookNr = "57" Then
            TSButton57_Click(sender, e)
        ElseIf DBTier.strBookNr = "58" Then
            TSButton58_Click(sender, e)
        ElseIf DBTier.strBookNr = "59" Then
            TSButton59_Click(sender, e)
        ElseIf DBTier.strBookNr = "60" Then
            TSButton60_Click(sender, e)
        ElseIf DBTier.strBookNr = "61" Then
            TSButton61_Click(sender, e)
        ElseIf DBTier.strBookNr = "62" Then
            TSButton62_Click(sender, e)
        ElseIf DBTier.strBookNr = "63" Then
            TSButton63_Click(sender, e)
        ElseIf DBTier.strBookNr = "64" Then
            TSButton64_Click(sender, e)
        ElseIf DBTier.strBookNr = "65" Then
            TSButton65_Click(sender, e)
        ElseIf DBTier.strBookNr = "66" Then
            TSButton66_Click(sender, e)
        End If
    End Sub

    Private Sub tsbFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFirst.Click
        strChapterNr = 1
        ChapterNr.Text = 1
        selectButton(sender, e)
    End Sub

    Private Sub tsbPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrevious.Click
        ' The text is converted to a number implicitly, so "3" becomes 2 and is written back as
        ' text.
        ChapterNr.Text = ChapterNr.Text - 1
        strChapterNr = ChapterNr.Text
        ' At chapter 1 the text becomes "0". It is put back to 1, so the first chapter is simply
        ' reloaded.
        If strChapterNr <= 0 Then
            strChapterNr = 1
            ChapterNr.Text = 1
        End If
        selectButton(sender, e)
    End Sub

    Private Sub tsbNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNext.Click
        ' Works the same way as tsbPrevious_Click, but stops at DBTier.totalChapNbr.
        ChapterNr.Text = ChapterNr.Text + 1
        strChapterNr = ChapterNr.Text
        ' With totalChapNbr = 50, pressing next at chapter 50 gives 51, which is put back to 50.
        If ChapterNr.Text > DBTier.totalChapNbr Then
            strChapterNr = DBTier.totalChapNbr
            ChapterNr.Text = DBTier.totalChapNbr
        End If
        selectButton(sender, e)
    End Sub

    ''' <summary>
    ''' Jumps straight to the last chapter of the current book, which DBTier.totalChapNbr gives.
    ''' </summary>
    Private Sub tsbLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbLast.Click
        strChapterNr = DBTier.totalChapNbr
        ChapterNr.Text = DBTier.totalChapNbr
        selectButton(sender, e)
    End Sub

    Private Sub tsbManageBM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbManageBM.Click
        ' A flag value of 1 labels the BookMarks form in simplified characters. Any other value
        ' uses traditional characters.
        If DBTier.cfontSimpFlag = 1 Then
            BookMarks.btnAddSite.Text = "加 入 书 签"
            BookMarks.btnRemoveBookMark.Text = "删 除 书 签"
            BookMarks.Label1.Text = "书 签 标 题"
            BookMarks.Label2.Text = "书 卷"
            BookMarks.btnOK.Text = "储 存 书 签"
            BookMarks.Label3.Text = "章 数"
            BookMarks.Label4.Text = "节 数"
            BookMarks.btnUpdate.Text = "更 新"
        Else
            BookMarks.btnAddSite.Text = "加 入 書 簽"
            BookMarks.btnRemoveBookMark.Text = "刪 除 書 簽"
            BookMarks.Label1.Text = "書 簽 標 題"
            BookMarks.Label2.Text = "書 卷"
            BookMarks.btnOK.Text = "儲 存 書 簽"
            BookMarks.Label3.Text = "章 數"
            BookMarks.Label4.Text = "節 數"
            BookMarks.btnUpdate.Text = "更 新"
        End If
        BookMarks.Show()
        ' ToolStrip3 is rebuilt after the BookMarks form is shown, so it reloads whatever is at
        ' xmlPath at that moment.
        AddToolStripButtons()
    End Sub

    ''' <summary>
    ''' Overwrites the file at xmlLSPath with one InitParams/Param element that holds isSimplifiedC
    ''' and LastStudy. getLastStudyID reads back this same layout.
    ''' </summary>
    Private Sub saveParams(ByVal inSimpFlag As Integer, ByVal inBCVid As String)
        Dim writer As New XmlTextWriter(xmlLSPath, System.Text.Encoding.UTF8)
        With writer
            ' Write out the XML declaration
            ' Utilize the XmlTextWriter formatting property to 
            ' allow control over how the xml document is saved
            ' In this case we are using indentation.
            .Formatting = Formatting.Indented

            ' Write the document root
            .WriteStartDocument()

            ' Write the root element
            .WriteStartElement("InitParams")

            ' Write the note element
            .WriteStartElement("Param")
            ' The integer flag is converted to text implicitly, so 1 is stored as "1".
            ' getLastStudyID turns it back with CInt.
            .WriteElementString("isSimplifiedC", inSimpFlag)
            .WriteElementString("LastStudy", inBCVid)
            .WriteEndElement()

            ' Write the close tag for the root element
            .WriteEndElement()

            ' Write the XML to file and close the writer
            .WriteEndDocument()
            .Flush()
            .Close()
        End With
        ' The form is closed after the file is written.
        Me.Close()
    End Sub

    ' Read the saved parameters from the XML document
    Private Function getLastStudyID()
        ' Load the file and start reading from it
        Dim lastStudyID As String = ""
        ' Reads the file that saveParams writes.
        Dim reader As New XmlTextReader(xmlLSPath)
        reader.MoveToContent()

        Dim elementName As String = ""

        ' Parse the file and read each of the nodes.
        Dim isFirstNodeB As Boolean = True
        ' Keeps the name of the most recent start element so that each text node can be matched to
        ' the element that holds it.
        While reader.Read()
            If isFirstNodeB Then
                isFirstNodeB = False
            End If
            Select Case reader.NodeType
                Case XmlNodeType.Element
                    elementName = reader.Name
                Case XmlNodeType.Text
                    If elementName = "isSimplifiedC" Then
                        ' As a side effect this restores the script flag. Browser_Load relies on
                        ' it being set before setBtnLang runs.
                        cfontSimpFlag = CInt(reader.Value)
                    ElseIf elementName = "LastStudy" Then
                        lastStudyID = reader.Value
                    End If
            End Select
        End While
        reader.Close()
        ' If the file has no LastStudy text, the empty string from the declaration is returned.
        Return lastStudyID
    End Function

    Private Sub tsbHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHelp.Click
        ' Opens the simplified help page when the flag is 1, and the other help page for any other
        ' value.
        If cfontSimpFlag = 1 Then
            WebBrowser1.Url = New System.Uri(helpSPath)
        Else
            WebBrowser1.Url = New System.Uri(helpPath)
        End If
    End Sub

    Private Sub tsbUpgrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbUpgrade.Click
        ' Each fixed-address button replaces whatever WebBrowser1 is showing with that page.
        WebBrowser1.Url = New System.Uri("http://www.publisher.example/pyBible/index.htm")
    End Sub

    Private Sub tsbContactUs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbContactUs.Click
        ' The mailto: name set as FileName is passed to the shell to start, so the system's mail
        ' handler opens it.
        Dim myProcessStartInfo As New ProcessStartInfo("Outlook.exe")
        myProcessStartInfo.FileName = "mailto:webmaster@publisher.example"
        System.Diagnostics.Process.Start(myProcessStartInfo)
    End Sub

    Private Sub tsbSingAlong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSingAlong.Click
        WebBrowser1.Url = New System.Uri("http://www.publisher.example/SingAlongWeb/index.htm")
    End Sub

    Private Sub tsbMelsaRex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbMelsaRex.Click
        WebBrowser1.Url = New System.Uri("http://publisher.example/ChoiceLinks/index.htm")
    End Sub

    Private Sub Browser_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Dim tmpBCVid As String

        ' Book and the chapter as 3 digits are joined with no separator, so book "1" and chapter
        ' "5" give "1005", as Browser_Load reads it back.
        tmpBCVid = strBookNr & Format(Val(strChapterNr), "000")
        ' The script flag is saved next to the position, so both are restored on the next load.
        saveParams(cfontSimpFlag, tmpBCVid)
    End Sub

    Private Sub tsbOnOffPY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbOnOffPY.Click
        ' The py toggle does nothing unless cwOnOffFlag is 1.
        If cwOnOffFlag = 1 Then
            ' Flips pyOnOffFlag and redraws the same verse range, inVerseIDmin to inVerseIDmax,
            ' either with or without it. The button colour shows the new state: dark gray for off
            ' and aquamarine for on.
            If pyOnOffFlag = 1 Then
                pyOnOffFlag = 0
                tsbOnOffPY.BackColor = Color.DarkGray
                showHtmNOpy(inVerseIDmin, inVerseIDmax)
            Else
                pyOnOffFlag = 1
                tsbOnOffPY.BackColor = Color.Aquamarine
                showHtm(inVerseIDmin, inVerseIDmax)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the paths of the program's files (all in its own folder), restores the script and the
    ''' chapter saved in LastStudy.xml and shows that chapter.
    ''' </summary>
    Private Sub Browser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Every path below is built from the program's own folder plus a trailing separator.
        Dim appPath As String = My.Application.Info.DirectoryPath & IO.Path.DirectorySeparatorChar
        Dim lastStudy As String

        connectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & appPath & "pyBible.mdb"
        xmlPath = appPath & "WebSites.xml"
        xmlBMPath = appPath & "BookMarks.xml"
        xmlLSPath = appPath & "LastStudy.xml"
        helpPath = appPath & "help.htm"
        helpSPath = appPath & "helpS.htm"
        ' The pages are written beside the tone images 1.gif to 5.gif that they show.
        tempPathString = appPath & "temp" & IO.Path.DirectorySeparatorChar

        ' Book number followed by the 3-digit chapter, as Browser_Disposed writes it.
        lastStudy = getLastStudyID()
        ' Must come after getLastStudyID, because that call restores cfontSimpFlag, which the
        ' labels depend on.
        setBtnLang()
        tsbOnOffCW.Enabled = True
        tsbOnOffPY.Enabled = True
        tsbManageBM.Enabled = True
        AddToolStripButtons()

        ' The last three characters are the chapter and everything before them is the book. "1005"
        ' gives book "1" and chapter 5, and "66022" gives book "66" and chapter 22. The string
        ' must be at least four characters long for this split.
        strBookNr = Mid(lastStudy, 1, Len(lastStudy) - 3)
        ' CInt drops the leading zeros, so "005" is shown as 5.
        ChapterNr.Text = CInt(Mid(lastStudy, Len(lastStudy) - 2))
        strChapterNr = ChapterNr.Text
        ' The same dispatch that navigation uses opens the restored chapter.
        selectButton(sender, e)
    End Sub

    ''' <summary>
    ''' Rebuilds ToolStrip3 with one button for each web site in the list at xmlPath. A button opens
    ''' its URL in WebBrowser1.
    ''' </summary>
    Public Sub AddToolStripButtons()
        ' Clearing first keeps buttons from piling up, since this runs on load and again after the
        ' bookmarks form is opened.
        ToolStrip3.Items.Clear()
        xmldoc.Load(xmlPath)
        ' Each WebSite element needs Name and URL child elements, because their InnerText becomes
        ' the button caption and its Tag.
        For Each site As XmlNode In xmldoc.SelectNodes("/WebSites/WebSite")
            Dim tsbSite As New ToolStripButton(site("Name").InnerText)
            tsbSite.Tag = site("URL").InnerText
            ' Every generated button shares one handler, which finds its own URL through sender.
            AddHandler tsbSite.Click, AddressOf tsbSite_Click
            ToolStrip3.Items.Add(tsbSite)
        Next
    End Sub

    Private Sub tsbSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Reads back the URL string that AddToolStripButtons stored in the Tag.
        WebBrowser1.Url = New System.Uri(CStr(CType(sender, ToolStripButton).Tag))
    End Sub

    Private Sub tsbManage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbManage.Click
        ' Opens the Sites form. The buttons in ToolStrip3 change only when AddToolStripButtons
        ' runs again.
        Sites.Show()
    End Sub

    Private Sub tsbWiseKid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbWiseKid.Click
        WebBrowser1.Url = New System.Uri("http://www.publisher.example/WiseKid/index.htm")
    End Sub

End Class
