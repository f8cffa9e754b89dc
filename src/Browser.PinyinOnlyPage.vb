' Builds an HTML page that shows each verse in a VerseID range as rows of pinyin cells, then loads
' it into WebBrowser1. showHtmOnlyPY reads Verse and VersePY from the CUVPY table through OleDb
' and splits each space-separated reading into syllables. It pairs the syllables one-to-one with
' the verse's characters, inserting a comma entry where the text has 、 and the reading has none.
' Each cell shows an image named after the syllable's trailing tone digit, with the syllable text
' below it. The page is written line by line through file number 1 in the temp folder before the
' browser is pointed at it.
Imports System.Data.OleDb

Partial Public Class Browser
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both bounds are inclusive and bound as Double parameters, so each string must convert to a
    ''' number. The browser only shows the page after every verse in the range has been written and
    ''' the file closed.
    ''' </summary>
    Private Sub showHtmOnlyPY(ByVal minVerseID As String, ByVal maxVerseID As String)

        Dim firstCharCode As String
        ' r counts recorded mismatches over the whole call. It starts at 0 and is raised before
        ' each store, so mismatchedVerses is filled from index 1 and index 0 stays 0.
        Dim rowNr As Integer, r As Integer
        Dim verseNr As String
        Dim i As Integer, j As Integer
        Dim enumComma As String
        Dim cnn As OleDbConnection
        Dim charsPerRow As Integer
        Dim verseCmd As OleDbCommand
        Dim rdr2 As OleDbDataReader
        ' Stays Nothing until the first mismatch, because ReDim Preserve creates it on first use.
        Dim mismatchedVerses() As Integer
        Dim pagePath As String, PYtdStartTag2mainbody As String, htmHeadStartTagApost As String
        Dim htmHeadEndTagApost As String, htmStartTagApost As String, htmEndTagApost As String
        Dim charInt As Integer, k As Integer, fullRows As Integer
        Dim param1 As New OleDbParameter, param2 As New OleDbParameter
        Dim markPos As Integer, periodPos As Integer
        Dim pyInt() As Integer
        Dim syllables() As String, verseChars() As String
        Dim syllableCount As Integer, charCount As Integer
        Dim PYMark As String, asciiMark As String, sqlstm As String, verseText As String, versePinyin As String
        Dim PYTableEndTag, PYTrFRstartTag, PYTrFREndTag, PYTrFRdetstartTag, PYtdEndTag1 As String
        Dim PYbodyString As String, lineText As String
        Dim tones() As String
        Dim PYTrEndTag, PYtdStartTag1 As String

        ' Any error, such as a database that can't be opened or a reading with fewer entries than
        ' the verse has characters, ends this sub and reaches the caller.

        PYMark = " "
        Dim htmHeadMetaUtf8Apost As String
        ' verseNr is a String. verseNr + 1 converts it to a number and CStr turns it back, so "0"
        ' becomes "1" for the first verse.
        verseNr = CStr(0)

        Dim grfx As Graphics
        Dim lineSize As SizeF

        ' ORDER BY VerseID makes the page numbering 1, 2, 3 follow VerseID order.
        sqlstm = "SELECT VerseID, Verse, VersePY FROM CUVPY WHERE VerseID>=? AND VerseID <= ? ORDER BY VerseID"

        verseCmd = New OleDbCommand(sqlstm)
        ' With Double typing, VerseID is compared as a number, not as text. A bound that can't
        ' convert to Double raises an error.
        param1.OleDbType = OleDbType.Double
        param1.Value = minVerseID
        param2.OleDbType = OleDbType.Double
        param2.Value = maxVerseID
        ' OleDb binds ? placeholders by position, so the lower bound must be added first.
        verseCmd.Parameters.Add(param1)
        verseCmd.Parameters.Add(param2)
        cnn = New OleDbConnection(DBTier.connectionString)

        'htm structure-header part is assembled
        htmStartTagApost = "<html>"
        htmHeadStartTagApost = "<head>"
        htmHeadMetaUtf8Apost = "<meta http-equiv=Content-Type content=text/html; charset=UTF-8>"

        PYtdStartTag2mainbody = "<table border='0' cellspacing='3' cellpadding='0'><tr align=center class='py'>"

        PYtdStartTag1 = "<td width='30' halign='center' valign='center'><div align='center'><font size=2 font color='sienna'>" 'center align is not supported by td so changed to div; font color and size in tr pys header line
        PYtdEndTag1 = "<br></font></div></td>"
        PYTrFRstartTag = "<td><font size=3 face=""Tahoma""><img src='"
        PYTrFREndTag = ".gif'><br>"
        PYTrFRdetstartTag = "</font></td>"

        PYTrEndTag = "</tr>"

        PYTableEndTag = "</table>"

        htmHeadEndTagApost = "</head>"
        htmEndTagApost = "</html>"

        charsPerRow = 26

        ' The file name is fixed, so each call overwrites the same page in the temp folder.
        pagePath = tempPathString & "melsarex.net"

        ' Frees file number 1 if an earlier page left it open. FileOpen raises an error for a file
        ' number that is already in use.
        FileClose(1)

        ' Output mode empties any earlier content of the page before writing starts.
        FileOpen(1, pagePath, OpenMode.Output)

        cnn.Open()
        verseCmd.Connection = cnn

        ' The reader streams the rows in order. It stays open while the loop below writes each
        ' verse.
        rdr2 = verseCmd.ExecuteReader(CommandBehavior.SingleResult)

        PrintLine(1, htmStartTagApost)

        PrintLine(1, htmHeadStartTagApost)

        PrintLine(1, htmHeadMetaUtf8Apost)

        ' Each verse is written as its own table, or a table for each row of a long verse.
        While rdr2.Read

            i = 0
            syllableCount = 0
            versePinyin = rdr2.GetString(2)
            ' ReDim Preserve to size 0 drops the previous verse's entries and keeps one slot.
            ' pyInt(0) = 0 serves as the position before the first syllable, and syllables(0) is a
            ' placeholder so real entries start at 1.
            ReDim Preserve pyInt(0)
            pyInt(0) = 0
            ReDim Preserve syllables(0)
            syllables(0) = ""

            i = i + 1

            ReDim Preserve pyInt(i)

            ' syllables(i) is the text between the previous space (pyInt(i - 1), which is 0 at the
            ' start) and this one. For "shen2 ai4 " the marks are at 6 and 10, giving "shen2" and
            ' "ai4". Only text followed by a space becomes an entry.
            pyInt(i) = InStr(1, versePinyin, PYMark, CompareMethod.Text) ' locate PY symbol

            ' A reading with no space leaves syllables with only the empty entry 0. Any later
            ' access to entry 1 then raises an error.
            If pyInt(i) > 0 Then
                ReDim Preserve syllables(i)
                syllables(i) = Mid(versePinyin, pyInt(i - 1) + 1, pyInt(i) - pyInt(i - 1) - 1)
            End If


            ' The loop ends when InStr finds no further space and returns 0. The last pyInt entry
            ' is therefore always 0, and i is left one past the last syllable index.
            Do While pyInt(i) > 0

                i = i + 1

                ReDim Preserve pyInt(i)

                pyInt(i) = InStr(pyInt(i - 1) + 1, versePinyin, PYMark, CompareMethod.Text)

                If pyInt(i) > 0 Then
                    ReDim Preserve syllables(i)
                    syllables(i) = Mid(versePinyin, pyInt(i - 1) + 1, pyInt(i) - pyInt(i - 1) - 1)

                    If syllables(i) <> "" Then syllableCount = syllableCount + 1

                End If

            Loop

            'PY of the whole verse is saved in syllables()
            verseText = rdr2.GetString(1)
            ReDim Preserve verseChars(0)
            verseChars(0) = ""

            charCount = Len(verseText)

            ' Characters go into verseChars from index 1, so character n pairs with syllable n in
            ' syllables. Every later loop indexes both arrays with the same counter.
            For charInt = 1 To charCount
                ReDim Preserve verseChars(charInt)
                verseChars(charInt) = CStr(verseText.Chars(charInt - 1))
            Next

            enumComma = "、"
            ' Example: characters 甲、乙 with syllables "jia3", "yi3". At charInt 2 the entry "yi3"
            ' is not "," or ".", so entries from 2 up shift one place and syllables(2) becomes
            ' ",", giving "jia3", ",", "yi3". Because i starts past the last index, each insertion
            ' can also leave an empty slot at the end.
            For charInt = 1 To charCount

                If verseChars(charInt) = enumComma Then

                    If syllables(charInt) = (",") Then

                    Else

                        If syllables(charInt) = (".") Then

                        Else
                            i = i + 1
                            ReDim Preserve syllables(i)
                            syllableCount = i

                            For k = i To charInt + 1 Step -1
                                syllables(k) = syllables(k - 1)
                            Next

                            syllables(charInt) = ","
                        End If
                    End If
                End If
            Next


            ' UBound can include empty slots left by the resizing above. Up to three trailing
            ' entries that are empty or a bare line feed are dropped from syllableCount, each pass
            ' checking the new last entry.
            syllableCount = UBound(syllables)

            For k = syllableCount To syllableCount - 2 Step -1

                If syllables(syllableCount) = "" Or syllables(syllableCount) = vbLf Then

                    syllableCount = syllableCount - 1

                End If

            Next

            ' Checks brackets and 、。‧ against the matching ASCII mark in the reading. At the first
            ' mismatch the current verse number is recorded and the scan stops. That number is
            ' verseNr + 1 because verseNr is only raised further down.
            For j = 1 To charCount


                If verseChars(j) = ("〔") Then

                    asciiMark = "("

                    markPos = InStr(1, syllables(j), asciiMark, CompareMethod.Text)
                    If markPos = 0 Then

                        ' r is not reset per verse, so mismatchedVerses gathers one entry per
                        ' mismatched verse over the whole range.
                        r = r + 1
                        ReDim Preserve mismatchedVerses(r)
                        mismatchedVerses(r) = verseNr + 1
                        Exit For
                    End If

                Else
                    If verseChars(j) = ("〕") Then

                        asciiMark = ")"

                        markPos = InStr(1, syllables(j), asciiMark, CompareMethod.Text)

                        If markPos = 0 Then

                            r = r + 1

                            ReDim Preserve mismatchedVerses(r)

                            mismatchedVerses(r) = verseNr + 1

                            Exit For

                        End If

                    ElseIf verseChars(j) = ("、") Then

                        asciiMark = ","

                        markPos = InStr(1, syllables(j), asciiMark, CompareMethod.Text)

                        asciiMark = "."

                        periodPos = InStr(1, syllables(j), asciiMark, CompareMethod.Text)

                        If markPos = 0 And periodPos = 0 Then

                            r = r + 1

                            ReDim Preserve mismatchedVerses(r)

                            mismatchedVerses(r) = verseNr + 1

                            Exit For

                        End If
                    ElseIf verseChars(j) = ("。") Then
                        asciiMark = ","

                        markPos = InStr(1, syllables(j), asciiMark, CompareMethod.Text)

                        asciiMark = "."

                        periodPos = InStr(1, syllables(j), asciiMark, CompareMethod.Text)

                        If markPos = 0 And periodPos = 0 Then

                            r = r + 1

                            ReDim Preserve mismatchedVerses(r)

                            mismatchedVerses(r) = verseNr + 1

                            Exit For

                        End If
                    ElseIf verseChars(j) = ("‧") Then
                        asciiMark = ","

                        markPos = InStr(1, syllables(j), asciiMark, CompareMethod.Text)

                        asciiMark = "."

                        periodPos = InStr(1, syllables(j), asciiMark, CompareMethod.Text)

                        If markPos = 0 And periodPos = 0 Then

                            r = r + 1

                            ReDim Preserve mismatchedVerses(r)

                            mismatchedVerses(r) = verseNr + 1

                            Exit For

                        End If

                    End If

                End If

            Next


            ' Adds syllables to lineText one at a time and measures the text in 9-point Tahoma on
            ' the form's Graphics. The loop stops at the first syllable that pushes the width past
            ' 744.
            lineText = ""

            For k = 1 To syllableCount

                lineText = lineText & syllables(k) & " "
                ' A new Graphics and Font are created for each syllable and disposed right after
                ' the measurement.
                grfx = CreateGraphics()
                Dim tahoma As New Font("Tahoma", 9)
                lineSize = grfx.MeasureString(lineText, tahoma)
                tahoma.Dispose()
                grfx.Dispose()

                'Measure Width of string lineText to determine if auto-wrap and find start position

                If lineSize.Width > 744 Then
                    ' Steps back so that k names the last syllable that still fit within 744.
                    k = k - 1
                    Exit For
                End If
            Next

            ' Each verse's first row opens its own table. Its cells are centred through the tr's
            ' align attribute.
            PrintLine(1, PYtdStartTag2mainbody)

            ' verseNr numbers verses 1, 2, 3 within this page, not by VerseID. It is printed in the
            ' first cell of each verse's table.
            verseNr = CStr(verseNr + 1)

            ' The verse number fills the first cell, ahead of the syllable cells.
            PYbodyString = PYtdStartTag1 & verseNr & PYtdEndTag1

            PrintLine(1, PYbodyString)
            ' This is the number of full 26-entry chunks. With 60 characters, fullRows is 2 and the
            ' rows hold entries 1–25, 26–51 and 52–60.
            fullRows = Int(charCount / charsPerRow)

            ' The loops run to the character count charCount, not the syllable count, and rely on
            ' the alignment built above.
            If charCount < charsPerRow Then
                For charInt = 1 To charCount
                    ' firstCharCode holds Asc's number as a string, and the comparison converts it
                    ' back to a number. The test passes for any code of 97 or more, which covers
                    ' lowercase letters. Codes below that, such as ',' (44) or '(' (40), get the
                    ' "5" image and the unchanged entry. An empty entry makes Asc raise an error.
                    firstCharCode = Asc(Mid(syllables(charInt), 1, 1))

                    If firstCharCode >= 97 Or firstCharCode >= 122 Then ' start with chars

                        ReDim Preserve tones(charInt)
                        ' The last character of the entry is taken as the tone. For "shen2" the
                        ' cell gets image 2.gif and the text "shen". For "ma", IsNumeric fails, so
                        ' the image is 5.gif and the text stays "ma". Image paths are relative, so
                        ' they resolve against the page's folder.
                        tones(charInt) = Mid(syllables(charInt), Len(syllables(charInt)), 1)

                        If IsNumeric(tones(charInt)) Then

                            PYbodyString = PYTrFRstartTag & tones(charInt) & PYTrFREndTag
                            PrintLine(1, PYbodyString)

                        Else

                            PYbodyString = PYTrFRstartTag & "5" & PYTrFREndTag
                            PrintLine(1, PYbodyString)
                        End If

                        If IsNumeric(tones(charInt)) Then

                            ' Strips the tone digit from syllables in place, so each entry must be
                            ' written only once.
                            syllables(charInt) = Mid(syllables(charInt), 1, Len(syllables(charInt)) - 1)
                            PYbodyString = (syllables(charInt) & PYTrFRdetstartTag)
                            PrintLine(1, PYbodyString)

                        Else
                            PYbodyString = (syllables(charInt) & PYTrFRdetstartTag)
                            PrintLine(1, PYbodyString)

                        End If

                    Else

                        PYbodyString = (PYTrFRstartTag & "5" & PYTrFREndTag)
                        PrintLine(1, PYbodyString)
                        PYbodyString = (syllables(charInt) & PYTrFRdetstartTag)
                        PrintLine(1, PYbodyString)
                    End If
                Next

                PYbodyString = (PYTrEndTag)
                PrintLine(1, PYbodyString)

            Else

                'first output number charInt from 1 to 25 verse words

                For charInt = 1 To (charsPerRow - 1)

                    ' The first row covers entries 1 to charsPerRow - 1, that is 1 to 25, after
                    ' the number cell.
                    firstCharCode = Asc(Mid(syllables(charInt), 1, 1))

                    If firstCharCode >= 97 Or firstCharCode >= 122 Then ' start with chars
                        ReDim Preserve tones(charInt)
                        tones(charInt) = Mid(syllables(charInt), Len(syllables(charInt)), 1)
                        If IsNumeric(tones(charInt)) Then
                            PYbodyString = PYTrFRstartTag & tones(charInt) & PYTrFREndTag
                            PrintLine(1, PYbodyString)
                        Else
                            PYbodyString = PYTrFRstartTag & "5" & PYTrFREndTag
                            PrintLine(1, PYbodyString)
                        End If

                        If IsNumeric(tones(charInt)) Then
                            syllables(charInt) = Mid(syllables(charInt), 1, Len(syllables(charInt)) - 1)
                            PYbodyString = (syllables(charInt) & PYTrFRdetstartTag)
                            PrintLine(1, PYbodyString)
                        Else
                            PYbodyString = (syllables(charInt) & PYTrFRdetstartTag)
                            PrintLine(1, PYbodyString)
                        End If

                    Else
                        PYbodyString = (PYTrFRstartTag & "5" & PYTrFREndTag)
                        PrintLine(1, PYbodyString)

                        PYbodyString = (syllables(charInt) & PYTrFRdetstartTag)
                        PrintLine(1, PYbodyString)
                    End If
                Next

                'htm structure-body part-row is assembled
                PYbodyString = (PYTrEndTag & PYTableEndTag)
                ' Closes the first row and its table. Each later row below opens a table of its
                ' own.
                PrintLine(1, PYbodyString)

                ' With 26 to 51 characters, fullRows is 1 and the Else branch writes entries 26 to
                ' the end in one row.
                If fullRows > 1 Then

                    For rowNr = 1 To fullRows - 1

                        PrintLine(1, PYtdStartTag2mainbody)

                        ' Continuation rows start with an empty number cell so that their entries
                        ' line up under the first row's syllable cells.
                        PrintLine(1, PYtdStartTag1 & PYtdEndTag1)

                        ' For rowNr 1 this runs from 26 to 51, and for rowNr 2 from 52 to 77. Each
                        ' middle row holds charsPerRow entries.
                        For charInt = (charsPerRow * rowNr) To (charsPerRow * (rowNr + 1) - 1)

                            firstCharCode = Asc(Mid(syllables(charInt), 1, 1))

                            If firstCharCode >= 97 Or firstCharCode >= 122 Then
                                ReDim Preserve tones(charInt)
                                tones(charInt) = Mid(syllables(charInt), Len(syllables(charInt)), 1)

                                If IsNumeric(tones(charInt)) Then

                                    PYbodyString = (PYTrFRstartTag & tones(charInt) & PYTrFREndTag)
                                    PrintLine(1, PYbodyString)
                                Else

                                    PYbodyString = (PYTrFRstartTag & "5" & PYTrFREndTag)
                                    PrintLine(1, PYbodyString)

                                End If

                                If IsNumeric(tones(charInt)) Then
                                    syllables(charInt) = Mid(syllables(charInt), 1, Len(syllables(charInt)) - 1)
                                    PYbodyString = ((syllables(charInt)) & PYTrFRdetstartTag)
                                    PrintLine(1, PYbodyString)
                                Else
                                    PYbodyString = ((syllables(charInt)) & PYTrFRdetstartTag)
                                    PrintLine(1, PYbodyString)
                                End If

                            Else

                                PYbodyString = (PYTrFRstartTag & "5" & PYTrFREndTag)
                                PrintLine(1, PYbodyString)

                                PYbodyString = ((syllables(charInt)) & PYTrFRdetstartTag)
                                PrintLine(1, PYbodyString)

                            End If
                        Next

                        PYbodyString = (PYTrEndTag & PYTableEndTag)
                        PrintLine(1, (PYbodyString))

                    Next

                    PrintLine(1, PYtdStartTag2mainbody)

                    PYbodyString = (PYtdStartTag1 & PYtdEndTag1)
                    PrintLine(1, PYbodyString)

                    ' Example: with 80 characters, fullRows is 3. The middle rows cover 26–51 and
                    ' 52–77, and this last row covers 78–80. When charCount is an exact multiple
                    ' such as 78, this row holds the single entry 78.
                    For charInt = charsPerRow * fullRows To charCount
                        firstCharCode = Asc(Mid(syllables(charInt), 1, 1))
                        If firstCharCode >= 97 Or firstCharCode >= 122 Then ' start with chars
                            ReDim Preserve tones(charInt)
                            tones(charInt) = Mid(syllables(charInt), Len(syllables(charInt)), 1)

                            If IsNumeric(tones(charInt)) Then

                                PYbodyString = (PYTrFRstartTag & tones(charInt) & PYTrFREndTag)
                                PrintLine(1, PYbodyString)
                            Else

                                PYbodyString = (PYTrFRstartTag & "5" & PYTrFREndTag)
                                PrintLine(1, PYbodyString)
                            End If

                            If IsNumeric(tones(charInt)) Then

                                syllables(charInt) = Mid(syllables(charInt), 1, Len(syllables(charInt)) - 1)
                                PYbodyString = ((syllables(charInt)) & PYTrFRdetstartTag)
                                PrintLine(1, PYbodyString)
                            Else

                                PYbodyString = ((syllables(charInt)) & PYTrFRdetstartTag)
                                PrintLine(1, PYbodyString)
                            End If
                        Else

                            PYbodyString = (PYTrFRstartTag & "5" & PYTrFREndTag)
                            PrintLine(1, PYbodyString)

                            PYbodyString = ((syllables(charInt)) & PYTrFRdetstartTag)
                            PrintLine(1, PYbodyString)
                        End If
                    Next

                    PYbodyString = PYTrEndTag
                    PrintLine(1, PYbodyString)

                Else

                    PrintLine(1, PYtdStartTag2mainbody)

                    PYbodyString = (PYtdStartTag1 & PYtdEndTag1)
                    PrintLine(1, PYbodyString)

                    ' Example: with 40 characters, this row holds entries 26 to 40.
                    For charInt = charsPerRow To charCount
                        firstCharCode = Asc(Mid(syllables(charInt), 1, 1))
                        If firstCharCode >= 97 Or firstCharCode >= 122 Then ' start with chars
                            ReDim Preserve tones(charInt)
                            tones(charInt) = Mid(syllables(charInt), Len(syllables(charInt)), 1)

                            If IsNumeric(tones(charInt)) Then

                                PYbodyString = (PYTrFRstartTag & tones(charInt) & PYTrFREndTag)
                                PrintLine(1, PYbodyString)
                            Else

                                PYbodyString = (PYTrFRstartTag & "5" & PYTrFREndTag)
                                PrintLine(1, PYbodyString)
                            End If

                            If IsNumeric(tones(charInt)) Then

                                syllables(charInt) = Mid(syllables(charInt), 1, Len(syllables(charInt)) - 1)
                                PYbodyString = ((syllables(charInt)) & PYTrFRdetstartTag)
                                PrintLine(1, PYbodyString)
                            Else

                                PYbodyString = ((syllables(charInt)) & PYTrFRdetstartTag)
                                PrintLine(1, PYbodyString)
                            End If
                        Else

                            PYbodyString = (PYTrFRstartTag & "5" & PYTrFREndTag)
                            PrintLine(1, PYbodyString)

                            PYbodyString = ((syllables(charInt)) & PYTrFRdetstartTag)
                            PrintLine(1, PYbodyString)
                        End If
                    Next

                    PYbodyString = PYTrEndTag
                    PrintLine(1, PYbodyString)
                End If
            End If

            ' Closes the verse's last row and table, so the next verse begins a fresh table.
            PrintLine(1, PYTrEndTag)

            PrintLine(1, PYTableEndTag)

        End While

        ' Written once after all verses, when the reader has no more rows.
        PrintLine(1, htmHeadEndTagApost)

        PrintLine(1, htmEndTagApost)

        ' The file is closed before navigation, so the browser reads the fully written page.
        FileClose(1)

        cnn.Close()
        ' New Uri needs an absolute path here, so tempPathString must hold a rooted folder path.
        ' Otherwise the constructor raises an error.
        WebBrowser1.Url = New Uri(pagePath)
    End Sub
End Class
