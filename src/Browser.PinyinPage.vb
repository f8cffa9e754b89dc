' Builds an HTML page that shows a range of verses with pinyin above their characters, and
' displays it in the form's WebBrowser1 control. showHtm reads VerseID, a character column and
' VersePY from CUVPY through OLE DB. It splits each VersePY on spaces into 1-based tokens that
' line up by position with the verse's characters, inserts "," tokens at enumeration commas that
' lack one, and records verses whose bracket or punctuation tokens do not line up. It then writes
' each verse as one or more two-row tables to a file through VB file number 1, closes that file,
' and points WebBrowser1 at it.
Imports System.Data.OleDb
Imports System.Text
Partial Public Class Browser
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one HTML page for every verse from minVerseID to maxVerseID, in VerseID order, and
    ''' shows it in WebBrowser1. Each verse gets a pinyin row (a tone image over the toneless
    ''' syllable) above a row of Chinese characters. Rows wrap every charsPerRow characters, and
    ''' verses are numbered from 1 in the order they are read.
    ''' </summary>
    Private Sub showHtm( _
                    ByVal minVerseID As String, _
                    ByVal maxVerseID As String _
                        )
        ' Holds the Asc code of a token's first character as text; VB converts it back to a number
        ' for the >= 97 tests.
        Dim firstCharCode As String
        Dim charCode As UInt32
        Dim intj As Integer
        Dim intr As Integer
        Dim n As Integer
        Dim p As Integer
        Dim enumComma As String
        Dim cn As OleDbConnection
        Dim charsPerRow As Integer
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        ' Filled from index 1 onward, so slot 0 is never set.
        Dim mismatchedVerses() As Integer
        Dim allHtmlPath As String
        Dim fontEnd As String
        Dim tableHtml1 As String
        Dim headHtml2 As String
        Dim headHtml4 As String
        Dim headHtml1 As String
        Dim headHtml5 As String
        Dim inti As Integer
        Dim i2 As Integer
        Dim prmMin As OleDbParameter
        Dim prmMax As OleDbParameter
        prmMin = New OleDbParameter
        prmMax = New OleDbParameter
        Dim nQuotationStart As Integer
        Dim nQuotationEnd As Integer
        ' spacePos(k) is the 1-based position of the k-th space, and spacePos(0) = 0, so token k
        ' is the text between space k-1 and space k.
        Dim spacePos() As Integer
        Dim syllables() As String
        ' 1-based, one UTF-16 code unit per element, so verseChars(i) pairs with syllables(i).
        Dim verseChars() As String
        Dim syllableCount As Integer
        Dim charCount As Integer
        Dim asciiMark As String
        Dim strCN As String
        Dim versePinyin As String
        Dim tableEnd As String
        Dim tdEnd As String
        Dim tdStart As String
        Dim tableHtml3 As String
        Dim tableHtml4 As String
        Dim tableHtml6 As String
        Dim tableHtml5 As String
        Dim strPY As String
        Dim lineText As String
        Dim tones() As String
        Dim tableHtml8 As String
        Dim tableHtml7 As String
        Dim chineseFont As String
        Dim tableHtml2 As String
        Dim utf16 As Encoding = Encoding.Unicode
        ' A runtime error, such as a verse with fewer pinyin tokens than characters, ends the
        ' method and reaches the caller instead of writing wrong cells.
        Dim spacestr As String = " "
        Dim headHtml3 As String
        ' Kept as a string; "verseNr + 1" converts it to a number, and the sum is stored back as
        ' text ("1", "2", ...).
        Dim verseNr As String = 0
        Dim bytesHtml1 As Byte()
        Dim bytesHtml2 As Byte()
        Dim bytesHtml3 As Byte()
        Dim bytesHtml4 As Byte()
        Dim bytesHtml5 As Byte()
        Dim strSQL As String

        ' A flag of 0 reads the Verse column and any other value reads VerseS. Either way it is
        ' column 1 of the reader and is used as the verse's characters.
        If DBTier.cfontSimpFlag = 0 Then
            strSQL = "SELECT VerseID, Verse, VersePY FROM CUVPY WHERE VerseID>= ? AND VerseID <= ? ORDER BY VerseID"
        Else
            strSQL = "SELECT VerseID, VerseS, VersePY FROM CUVPY WHERE VerseID>= ? AND VerseID <= ? ORDER BY VerseID"
        End If
        cmd = New OleDbCommand(strSQL)
        ' Val turns the text into a Double, and text that is not numeric gives 0.
        prmMin.Value = Val(minVerseID)
        prmMax.Value = Val(maxVerseID)
        ' OLE DB binds "?" placeholders by position, so prmMin must be added before prmMax to
        ' match the two "?" marks in order.
        cmd.Parameters.Add(prmMin)
        cmd.Parameters.Add(prmMax)
        cn = New OleDbConnection(DBTier.connectionString)

        headHtml1 = "<html>"
        headHtml2 = "<head>"
        headHtml3 = "<meta http-equiv=Content-Type content=text/html; charset=UTF-8>"
        tableHtml1 = "<table border='0' cellspacing='3' cellpadding='0'><tr align=center class='py'>"
        tableHtml2 = "<td width='30'>&nbsp;</td>"
        ' Together with tableHtml4 and a tone digit this gives img src='2.gif'. The relative name
        ' resolves against the folder of the written HTML file.
        tableHtml3 = "<td><font size=2 face=""Tahoma""><img src='"
        tableHtml4 = ".gif'><br>"
        tableHtml5 = "</font></td>"
        ' Cell for tokens that are not treated as syllables: no image, just a line break.
        tableHtml6 = "<td><font size=2><br>"
        tableHtml7 = "</tr>"
        tableHtml8 = "<tr align=""center"" class='wd'>"
        chineseFont = "<font size=3 face=""MingLiU"">"
        fontEnd = "</font>"
        tableEnd = "</table>"
        tdStart = "<td>"
        tdEnd = "</td>"
        headHtml4 = "</head>"
        headHtml5 = "</html>"
        ' Characters per row. The first row of a long verse holds charsPerRow - 1 items and every
        ' later row holds charsPerRow.
        charsPerRow = 30

        ' The same file name under tempPathString is overwritten on every call.
        allHtmlPath = tempPathString & "melsarex.net"

        ' Closes file number 1 first, in case it is still open, because FileOpen on a number that
        ' is already open raises an error. OpenMode.Output then creates or truncates the file.
        FileClose(1)
        FileOpen(1, allHtmlPath, OpenMode.Output)
        cn.Open()
        cmd.Connection = cn
        dr = cmd.ExecuteReader(CommandBehavior.SingleResult)
        PrintLine(1, headHtml1)
        PrintLine(1, headHtml2)
        PrintLine(1, headHtml3)
        ' Each row is one verse, read in VerseID order, so verse numbers follow that order.
        While dr.Read
            n = 0
            syllableCount = 0
            ' Column 2 is VersePY. A null value makes GetString raise an error.
            versePinyin = dr.GetString((2))
            ' Shrinking both arrays back to one slot drops the previous verse's tokens.
            ' UBound(syllables) further down must count only this verse.
            ReDim Preserve spacePos(0)
            spacePos(0) = 0
            ReDim Preserve syllables(0)
            syllables(0) = ""
            n = n + 1
            ReDim Preserve spacePos(n)
            spacePos(n) = InStr(1, versePinyin, spacestr, vbTextCompare)
            If spacePos(n) > 0 Then
                ReDim Preserve syllables(n)
                ' For VersePY "shen2 ai4 ", spacePos(1) = 6 gives Mid(..., 1, 5) = "shen2". Then
                ' spacePos(2) = 10 gives Mid(..., 7, 3) = "ai4", and spacePos(3) = 0 ends the
                ' loop.
                syllables(n) = Mid(versePinyin, spacePos(n - 1) + 1, spacePos(n) - spacePos(n - 1) - 1)
            End If
            ' A token is stored only when a space follows it, so text after the final space is not
            ' kept.
            While spacePos(n) > 0
                n = n + 1
                ReDim Preserve spacePos(n)
                spacePos(n) = InStr(spacePos(n - 1) + 1, versePinyin, spacestr, vbTextCompare)
                If spacePos(n) > 0 Then
                    ReDim Preserve syllables(n)
                    syllables(n) = Mid(versePinyin, spacePos(n - 1) + 1, spacePos(n) - spacePos(n - 1) - 1)
                    If syllables(n) <> "" Then
                        syllableCount = syllableCount + 1
                    End If
                End If
            End While
            strCN = dr.GetString((1))
            ReDim Preserve verseChars(0)
            verseChars(0) = ""
            ' Len counts UTF-16 code units, the same units the byte loops below read two bytes at
            ' a time.
            charCount = Len(strCN)
            For inti = 1 To charCount
                ReDim Preserve verseChars(inti)
                verseChars(inti) = strCN.Chars(inti - 1)
            Next
            enumComma = "、"
            ' Wherever the character is 、 and the aligned token is neither "," nor ".", a ","
            ' token is inserted there and later tokens shift right by one. For chars 甲、乙 and
            ' tokens jia3, yi3, the result is jia3, ",", yi3, and an empty slot at the end.
            For inti = 1 To charCount
                If verseChars(inti) = enumComma Then
                    If syllables(inti) = "," Then

                    ElseIf syllables(inti) = "." Then
                        Continue For
                    Else
                        ' After the split, n is one past UBound(syllables). The first insertion
                        ' therefore grows the array by two, and that trailing empty slot is
                        ' removed by the trim below.
                        n = n + 1
                        ReDim Preserve syllables(n)
                        syllableCount = n
                        For intj = n To inti + 1 Step -1
                            syllables(intj) = syllables(intj - 1)
                        Next
                        syllables(inti) = ","
                    End If
                End If
            Next
            ' Drops up to three trailing tokens that are empty or a bare line feed (vbLf) from
            ' the count.
            syllableCount = UBound(syllables)
            ' The loop bounds are fixed when the loop starts, so there are exactly three checks.
            ' Each one looks at the current last slot.
            For intj = syllableCount To syllableCount - 2 Step -1
                If syllables(syllableCount) = "" Or syllables(syllableCount) = vbLf Then
                    syllableCount = syllableCount - 1
                End If
            Next
            ' At the first bracket or punctuation mark whose aligned token lacks the matching
            ' ASCII mark, the number this verse is about to receive (verseNr + 1) goes into
            ' mismatchedVerses and checking stops for this verse. intr is never reset, so
            ' mismatchedVerses collects entries across all verses.
            For p = 1 To charCount
                ' 〔 needs "(" somewhere in its token and 〕 needs ")". Only the first failure in a
                ' verse is recorded.
                If verseChars(p) = "〔" Then
                    asciiMark = "("
                    nQuotationStart = InStr(1, syllables(p), asciiMark, vbTextCompare)
                    If nQuotationStart = 0 Then
                        intr = intr + 1
                        ReDim Preserve mismatchedVerses(intr)
                        mismatchedVerses(intr) = verseNr + 1
                        Exit For
                    End If
                ElseIf verseChars(p) = "〕" Then
                    asciiMark = ")"
                    nQuotationEnd = InStr(1, syllables(p), asciiMark, vbTextCompare)
                    If nQuotationEnd = 0 Then
                        intr = intr + 1
                        ReDim Preserve mismatchedVerses(intr)
                        mismatchedVerses(intr) = verseNr + 1
                        Exit For
                    End If
                ElseIf verseChars(p) = "、" Then
                    ' 、, 。 and ‧ each accept either "," or "." anywhere in the aligned token. The
                    ' mark is missing only when both searches return 0.
                    asciiMark = ","
                    nQuotationStart = InStr(1, syllables(p), asciiMark, vbTextCompare)
                    asciiMark = "."
                    nQuotationEnd = InStr(1, syllables(p), asciiMark, vbTextCompare)
                    If nQuotationStart = 0 And nQuotationEnd = 0 Then
                        intr = intr + 1
                        ReDim Preserve mismatchedVerses(intr)
                        mismatchedVerses(intr) = verseNr + 1
                        Exit For
                    End If
                ElseIf verseChars(p) = "。" Then
                    asciiMark = ","
                    nQuotationStart = InStr(1, syllables(p), asciiMark, vbTextCompare)
                    asciiMark = "."
                    nQuotationEnd = InStr(1, syllables(p), asciiMark, vbTextCompare)
                    If nQuotationStart = 0 And nQuotationEnd = 0 Then
                        intr = intr + 1
                        ReDim Preserve mismatchedVerses(intr)
                        mismatchedVerses(intr) = verseNr + 1
                        Exit For
                    End If
                ElseIf verseChars(p) = "‧" Then
                    asciiMark = ","
                    nQuotationStart = InStr(1, syllables(p), asciiMark, vbTextCompare)
                    asciiMark = "."
                    nQuotationEnd = InStr(1, syllables(p), asciiMark, vbTextCompare)
                    If nQuotationStart = 0 And nQuotationEnd = 0 Then
                        intr = intr + 1
                        ReDim Preserve mismatchedVerses(intr)
                        mismatchedVerses(intr) = verseNr + 1
                        Exit For
                    End If
                End If
            Next
            ' Appends tokens one at a time and measures the growing line in Tahoma 9 on the form's
            ' surface. At the first token that pushes the width past 744, i2 steps back to the
            ' last token that fit. If every token fits, i2 ends at syllableCount + 1.
            lineText = ""
            For i2 = 1 To syllableCount
                lineText = lineText & syllables(i2) & " "
                ' A Graphics and a Font are created and disposed on each pass, so nothing outlives
                ' an iteration.
                Dim grfx As Graphics = Me.CreateGraphics()
                Dim fTotalSize As SizeF = New SizeF()
                Dim fontTest As Font
                fontTest = New Font("Tahoma", 9)
                fTotalSize = grfx.MeasureString(lineText, fontTest)
                fontTest.Dispose()
                grfx.Dispose()
                'Check to see if it meets the condition
                If fTotalSize.Width > (744) Then
                    i2 = i2 - 1
                    Exit For
                End If
            Next
            ' Every table's pinyin row opens with a 30-wide blank cell. It sits above the verse
            ' number cell, or above the matching blank cell in continuation rows.
            PrintLine(1, tableHtml1)
            PrintLine(1, tableHtml2)
            Dim fullRows As Integer
            ' Number of full charsPerRow rows. For example, 75 characters / 30 gives 2.
            fullRows = Int(charCount / charsPerRow)

            ' Short verse: one table, a pinyin cell for each of the charCount tokens, and then the
            ' number cell and every character.
            If charCount < charsPerRow Then
                For inti = 1 To charCount
                    ' An empty token makes Asc raise an error, which ends the method.
                    firstCharCode = Asc(Mid(syllables(inti), 1, 1))
                    ' Only tokens whose first character code is 97 or more get a tone image.
                    ' Punctuation, digits and capitals get the blank cell of tableHtml6.
                    If firstCharCode >= 97 Or firstCharCode >= 122 Then
                        ReDim Preserve tones(inti)
                        ' The tone is the token's last character. "shen2" gives '2.gif' and the
                        ' text "shen". A token without a trailing digit, such as "ma", uses
                        ' '5.gif' and is shown unchanged.
                        tones(inti) = Mid(syllables(inti), Len(syllables(inti)), 1)
                        If IsNumeric(tones(inti)) Then
                            strPY = tableHtml3 & tones(inti) & tableHtml4
                            PrintLine(1, strPY)
                        Else
                            strPY = tableHtml3 & "5" & tableHtml4
                            PrintLine(1, strPY)
                        End If
                        If IsNumeric(tones(inti)) Then
                            ' Cuts off the tone digit, so the cell shows the bare syllable under
                            ' its image.
                            syllables(inti) = Mid(syllables(inti), 1, Len(syllables(inti)) - 1)
                            strPY = syllables(inti) & tableHtml5
                            PrintLine(1, strPY)
                        Else
                            strPY = syllables(inti) & tableHtml5
                            PrintLine(1, strPY)
                        End If
                    Else
                        strPY = tableHtml6 & tableHtml5
                        PrintLine(1, strPY)
                    End If
                Next
                ' Ends the pinyin row and opens the character row, which starts with the verse
                ' number.
                strPY = tableHtml7
                PrintLine(1, strPY)
                strPY = tableHtml8
                PrintLine(1, strPY)
                verseNr = verseNr + 1
                strPY = tdStart & verseNr & tdEnd
                PrintLine(1, strPY)
                ' Encoding.Unicode is UTF-16 little-endian, so each character takes two bytes, low
                ' byte first, and high * 256 + low gives the code unit. For example, 神 gives bytes
                ' 5E 79, so 0x79 * 256 + 0x5E = 31070, written as "&#31070;". Writing numeric
                ' references keeps the characters independent of the file's byte encoding.
                bytesHtml1 = utf16.GetBytes(strCN)

                ' Byte offsets 0, 2, ..., 2*charCount - 2 cover every code unit of the verse once.
                For inti = 0 To (charCount * 2 - 1) Step 2
                    ' Byte times the Integer 256 is evaluated as Integer, so the product cannot
                    ' overflow a Byte.
                    charCode = ((bytesHtml1(inti + 1) * 256) + bytesHtml1(inti))
                    strPY = tdStart & chineseFont & "&#" & charCode & ";" & fontEnd & tdEnd
                    PrintLine(1, strPY)
                Next
            Else
                ' The first row takes tokens 1 to 29. With the number cell in front, both rows are
                ' 30 cells wide.
                For inti = 1 To charsPerRow - 1
                    firstCharCode = Asc(Mid(syllables(inti), 1, 1))
                    If firstCharCode >= 97 Or firstCharCode >= 122 Then
                        ReDim Preserve tones(inti)
                        tones(inti) = Mid(syllables(inti), Len(syllables(inti)), 1)
                        If IsNumeric(tones(inti)) Then
                            strPY = tableHtml3 & tones(inti) & tableHtml4
                            PrintLine(1, strPY)
                        Else
                            strPY = tableHtml3 & "5" & tableHtml4
                            PrintLine(1, strPY)
                        End If
                        If IsNumeric(tones(inti)) Then
                            syllables(inti) = Mid(syllables(inti), 1, Len(syllables(inti)) - 1)
                            strPY = syllables(inti) & tableHtml5
                            PrintLine(1, strPY)
                        Else
                            strPY = syllables(inti) & tableHtml5
                            PrintLine(1, strPY)
                        End If
                    Else
                        strPY = tableHtml6 & tableHtml5
                        PrintLine(1, strPY)
                    End If
                Next
                strPY = tableHtml7
                PrintLine(1, strPY)
                strPY = tableHtml8
                PrintLine(1, strPY)
                verseNr = verseNr + 1
                strPY = tdStart & verseNr & tdEnd
                PrintLine(1, strPY)
                bytesHtml2 = utf16.GetBytes(strCN)
                ' Byte offsets 0 to 56 are characters 1 to 29, matching the tokens above.
                For inti = 0 To ((charsPerRow - 1) * 2 - 1) Step 2
                    charCode = ((bytesHtml2(inti + 1) * 256) + bytesHtml2(inti))
                    strPY = tdStart & chineseFont & "&#" & charCode & ";" & fontEnd & tdEnd
                    PrintLine(1, strPY)
                Next
                ' Closes the first row's table. Every later row opens its own table.
                PrintLine(1, tableHtml7)
                PrintLine(1, tableEnd)
                ' fullRows > 1 means 60 or more characters: middle rows of 30 are written, then a
                ' last row. With fullRows = 1 (30 to 59 characters), only one more row follows the
                ' first.
                If fullRows > 1 Then
                    For intj = 1 To (fullRows - 1)
                        PrintLine(1, tableHtml1)
                        PrintLine(1, tableHtml2)
                        ' Row intj covers tokens charsPerRow*intj to charsPerRow*(intj+1) - 1. For
                        ' intj = 1 that is tokens 30 to 59 and byte offsets 58 to 116, which are
                        ' characters 30 to 59.
                        For inti = charsPerRow * intj To (charsPerRow * (intj + 1) - 1)
                            firstCharCode = Asc(Mid(syllables(inti), 1, 1))
                            If firstCharCode >= 97 Or firstCharCode >= 122 Then
                                ReDim Preserve tones(inti)
                                tones(inti) = Mid(syllables(inti), Len(syllables(inti)), 1)
                                If IsNumeric(tones(inti)) Then
                                    strPY = tableHtml3 & tones(inti) & tableHtml4
                                    PrintLine(1, strPY)
                                Else
                                    strPY = tableHtml3 & "5" & tableHtml4
                                    PrintLine(1, strPY)
                                End If
                                If IsNumeric(tones(inti)) Then
                                    syllables(inti) = Mid(syllables(inti), 1, Len(syllables(inti)) - 1)
                                    strPY = syllables(inti) & tableHtml5
                                    PrintLine(1, strPY)
                                Else
                                    strPY = syllables(inti) & tableHtml5
                                    PrintLine(1, strPY)
                                End If
                            Else
                                strPY = tableHtml6 & tableHtml5
                                PrintLine(1, strPY)
                            End If
                        Next
                        strPY = tableHtml7
                        PrintLine(1, strPY)
                        strPY = tableHtml8
                        PrintLine(1, strPY)
                        ' Continuation character rows start with the 30-wide blank cell instead of
                        ' a verse number, so columns stay in line with the pinyin row.
                        PrintLine(1, tableHtml2)
                        bytesHtml4 = utf16.GetBytes(strCN)
                        ' The start offset is (30*intj - 1)*2 and the range spans 60 bytes, that
                        ' is 30 characters, the same characters as tokens 30*intj to 30*intj + 29.
                        For inti = (charsPerRow * intj - 1) * 2 To ((charsPerRow * intj - 1) * 2) + ((charsPerRow * 2) - 1) Step 2
                            charCode = ((bytesHtml4(inti + 1) * 256) + bytesHtml4(inti))
                            strPY = tdStart & chineseFont & "&#" & charCode & ";" & fontEnd & tdEnd
                            PrintLine(1, strPY)
                        Next
                        PrintLine(1, tableHtml7)
                        PrintLine(1, tableEnd)
                    Next
                    PrintLine(1, tableHtml1)
                    ' The last row's pinyin spacer is a bare empty cell rather than the 30-wide
                    ' one.
                    strPY = tdStart & tdEnd
                    PrintLine(1, strPY)
                    ' The last, partial row runs from token charsPerRow*fullRows to the end. Its
                    ' byte offsets start at (charsPerRow*fullRows - 1) * 2, which is the same
                    ' character.
                    For inti = (charsPerRow * fullRows) To charCount
                        firstCharCode = Asc(Mid(syllables(inti), 1, 1))
                        If firstCharCode >= 97 Or firstCharCode >= 122 Then
                            ReDim Preserve tones(inti)
                            tones(inti) = Mid(syllables(inti), Len(syllables(inti)), 1)
                            If IsNumeric(tones(inti)) Then
                                strPY = tableHtml3 & tones(inti) & tableHtml4
                                PrintLine(1, strPY)
                            Else
                                strPY = tableHtml3 & "5" & tableHtml4
                                PrintLine(1, strPY)
                            End If
                            If IsNumeric(tones(inti)) Then
                                syllables(inti) = Mid(syllables(inti), 1, Len(syllables(inti)) - 1)
                                strPY = syllables(inti) & tableHtml5
                                PrintLine(1, strPY)
                            Else
                                strPY = syllables(inti) & tableHtml5
                                PrintLine(1, strPY)
                            End If
                        Else
                            strPY = tableHtml6 & tableHtml5
                            PrintLine(1, strPY)
                        End If
                    Next
                    strPY = tableHtml7
                    PrintLine(1, strPY)
                    strPY = tableHtml8
                    PrintLine(1, strPY)
                    PrintLine(1, tableHtml2)
                    bytesHtml3 = utf16.GetBytes(strCN)
                    For inti = ((charsPerRow * fullRows - 1) * 2) To charCount * 2 - 1 Step 2
                        charCode = ((bytesHtml3(inti + 1) * 256) + bytesHtml3(inti))
                        strPY = tdStart & chineseFont & "&#" & charCode & ";" & fontEnd & tdEnd
                        PrintLine(1, strPY)
                    Next
                Else
                    ' 30 to 59 characters. For 45, the first row covers 1 to 29 and this row 30 to
                    ' 45.
                    PrintLine(1, tableHtml1)
                    strPY = tdStart & tdEnd
                    PrintLine(1, strPY)
                    For inti = charsPerRow To charCount
                        firstCharCode = Asc(Mid(syllables(inti), 1, 1))
                        If firstCharCode >= 97 Or firstCharCode >= 122 Then
                            ReDim Preserve tones(inti)
                            tones(inti) = Mid(syllables(inti), Len(syllables(inti)), 1)
                            If IsNumeric(tones(inti)) Then
                                strPY = tableHtml3 & tones(inti) & tableHtml4
                                PrintLine(1, strPY)
                            Else
                                strPY = tableHtml3 & "5" & tableHtml4
                                PrintLine(1, strPY)
                            End If
                            If IsNumeric(tones(inti)) Then
                                syllables(inti) = Mid(syllables(inti), 1, Len(syllables(inti)) - 1)
                                strPY = syllables(inti) & tableHtml5
                                PrintLine(1, strPY)
                            Else
                                strPY = syllables(inti) & tableHtml5
                                PrintLine(1, strPY)
                            End If
                        Else
                            strPY = tableHtml6 & tableHtml5
                            PrintLine(1, strPY)
                        End If
                    Next
                    strPY = tableHtml7
                    PrintLine(1, strPY)
                    strPY = tableHtml8
                    PrintLine(1, strPY)
                    PrintLine(1, tableHtml2)
                    bytesHtml5 = utf16.GetBytes(strCN)
                    ' Starting at byte (30 - 1)*2 = 58 gives character 30, matching the first
                    ' token of this row.
                    For inti = (charsPerRow - 1) * 2 To charCount * 2 - 1 Step 2
                        charCode = ((bytesHtml5(inti + 1) * 256) + bytesHtml5(inti))
                        strPY = tdStart & chineseFont & "&#" & charCode & ";" & fontEnd & tdEnd
                        PrintLine(1, strPY)
                    Next
                End If
            End If
            ' Closes the verse's last open row and table in every branch.
            PrintLine(1, tableHtml7)
            PrintLine(1, tableEnd)
        End While
        ' Written once the reader has no more rows. When no verse matches, the file holds only the
        ' html, head and meta lines and these closing tags.
        PrintLine(1, headHtml4)
        PrintLine(1, headHtml5)
        ' The file is closed before navigation, so WebBrowser1 reads the complete page.
        FileClose(1)
        cn.Close()
        ' New Uri needs an absolute path here. It yields a file URI to the page just written.
        WebBrowser1.Url = New Uri(allHtmlPath)
    End Sub
End Class
