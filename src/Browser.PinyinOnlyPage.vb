Imports System.Data.OleDb

Partial Public Class Browser
    Inherits System.Windows.Forms.Form

    Private Sub showHtmOnlyPY(ByVal minVerseID As String, ByVal maxVerseID As String)

        Dim strkstmstart1 As String
        Dim cmd2 As New OleDbCommand
        Dim demCurrentVerse As Integer, r As Integer
        Dim dem As String
        Dim i As Integer, j As Integer
        Dim txDemsimp As String
        Dim cnn As OleDbConnection
        Dim dbLinesPerPage As Integer
        Dim clsdem As OleDbCommand
        Dim rdr2 As OleDbDataReader
        Dim demLineNumchfrye() As Integer
        Dim titleFileName As String, PYtdEndTag2 As String, PYtdStartTag2mainbody As String, htmHeadStartTagApost As String
        Dim htmHeadEndTagApost As String, longVerseHtmStartTag3 As String, PYBodyEndTagApost As String
        Dim charInt As Integer, k As Integer, m As Integer, vsSum As Integer
        Dim param1 As New OleDbParameter, param2 As New OleDbParameter, param3 As New OleDbParameter
        Dim searchYInt1 As Integer, searchZ1 As Integer
        Dim pyInt() As Integer, pyInt2() As Integer
        Dim demSplit2() As String, demSplit() As String
        Dim demPYbe As Integer, demPYbe2 As Integer
        Dim PYMark As String, txDemPY As String, sqlstm As String, filename2 As String, pyLC1NU As String
        Dim PYTableEndTag, PYTrEndTag2, PYTrStartTag, PYTrFRstartTag, PYTrFREndTag, PYTrFRdetstartTag, PYTdStartTag1aFR, PYtdEndTag1 As String
        Dim PYbodyString As String, thnewline2 As String
        Dim demArgv1M1p2m1() As String
        Dim PYtdStartTag2Str, PYTrEndTag, PYtdStartTag3Chinese, PYtdStartTag1 As String
        Dim enc As System.Text.Encoding = System.Text.Encoding.Unicode

        ' Any error, such as a database that can't be opened or a reading with fewer entries than
        ' the verse has characters, ends this sub and reaches the caller.

        PYMark = " "
        Dim htmHeadMetacf8Apost As String
        Dim numOfAllVerses As Integer = 0
        dem = CStr(0)

        Dim pagestrLine As Graphics
        Dim destrk2 As SizeF

        sqlstm = "SELECT VerseID, Verse, VersePY FROM CUVPY WHERE VerseID>=? AND VerseID <= ? ORDER BY VerseID"

        clsdem = New OleDbCommand(sqlstm)
        ' The VerseID bounds are sent as Double, so the string arguments must convert to numbers.
        param1.OleDbType = OleDbType.Double
        param1.Value = minVerseID
        param2.OleDbType = OleDbType.Double
        param2.Value = maxVerseID
        ' OleDb binds ? placeholders by position, so param1 (the lower bound) must be added before
        ' param2.
        clsdem.Parameters.Add(param1)
        clsdem.Parameters.Add(param2)
        cnn = New OleDbConnection(DBTier.connectionString)

        'htm structure-header part is assembled
        longVerseHtmStartTag3 = "<html>"
        htmHeadStartTagApost = "<head>"
        htmHeadMetacf8Apost = "<meta http-equiv=Content-Type content=text/html; charset=UTF-8>"

        PYtdStartTag2mainbody = "<table border='0' cellspacing='3' cellpadding='0'><tr align=center class='py'>"

        PYtdStartTag1 = "<td width='30' halign='center' valign='center'><div align='center'><font size=2 font color='sienna'>" 'center align is not supported by td so changed to div; font color and size in tr pys header line
        PYtdEndTag1 = "<br></font></div></td>"
        PYTrFRstartTag = "<td><font size=3 face=""Tahoma""><img src='"
        PYTrFREndTag = ".gif'><br>"
        PYTrFRdetstartTag = "</font></td>"

        PYTdStartTag1aFR = "<td><font size=2><br>"

        PYTrEndTag = "</tr>"

        PYtdStartTag2Str = "<tr align=""center"" class='wd'>"

        PYtdStartTag3Chinese = "<font size=3 face=""MingLiU"">"
        PYtdEndTag2 = "</font>"

        PYTableEndTag = "</table>"
        PYTrStartTag = "<td>"
        PYTrEndTag2 = "</td>"

        htmHeadEndTagApost = "</head>"
        PYBodyEndTagApost = "</html>"

        dbLinesPerPage = 26

        ' tempPathString is joined without a separator, so it must end with one. It must also be
        ' absolute, because New Uri at the end does not accept a relative path.
        titleFileName = tempPathString & "melsarex.net"

        ' Frees file number 1 in case an earlier run left it open, since FileOpen on a number
        ' already open fails.
        FileClose(1)

        ' Output mode recreates the file, so each call replaces the previous page.
        FileOpen(1, titleFileName, OpenMode.Output)

        cnn.Open()
        clsdem.Connection = cnn

        rdr2 = clsdem.ExecuteReader(CommandBehavior.SingleResult)

        PrintLine(1, longVerseHtmStartTag3)

        PrintLine(1, htmHeadStartTagApost)

        PrintLine(1, htmHeadMetacf8Apost)

        ' Each verse is written as its own table, or a table for each row of a long verse.
        While rdr2.Read

            i = 0
            demPYbe = 0
            pyLC1NU = rdr2.GetString(2)
            ' Resetting to one element drops the previous verse's entries. Index 0 holds position
            ' 0, so the first Mid starts at character 1.
            ReDim Preserve pyInt(0)
            pyInt(0) = 0
            ReDim Preserve demSplit2(0)
            demSplit2(0) = ""

            i = i + 1

            ReDim Preserve pyInt(i)

            ' demSplit2(i) is the text between the previous space (pyInt(i - 1), which is 0 at the
            ' start) and this one. For "shen2 ai4 " the marks are at 6 and 10, giving "shen2" and
            ' "ai4". Only text followed by a space becomes an entry.
            pyInt(i) = InStr(1, pyLC1NU, PYMark, CompareMethod.Text) ' locate PY symbol

            If pyInt(i) > 0 Then
                ReDim Preserve demSplit2(i)
                demSplit2(i) = Mid(pyLC1NU, pyInt(i - 1) + 1, pyInt(i) - pyInt(i - 1) - 1)
            End If


            Do While pyInt(i) > 0

                i = i + 1

                ReDim Preserve pyInt(i)

                pyInt(i) = InStr(pyInt(i - 1) + 1, pyLC1NU, PYMark, CompareMethod.Text)

                If pyInt(i) > 0 Then
                    ReDim Preserve demSplit2(i)
                    demSplit2(i) = Mid(pyLC1NU, pyInt(i - 1) + 1, pyInt(i) - pyInt(i - 1) - 1)

                    If demSplit2(i) <> "" Then demPYbe = demPYbe + 1

                End If

            Loop

            'PY of the whole verse is saved in demSplit2()
            filename2 = rdr2.GetString(1)
            ReDim Preserve pyInt2(0)
            pyInt2(0) = 0
            ReDim Preserve demSplit(0)
            demSplit(0) = ""

            demPYbe2 = Len(filename2)

            ' Characters go into demSplit from index 1, so character n pairs with syllable n in
            ' demSplit2. Every later loop indexes both arrays with the same counter.
            For charInt = 1 To demPYbe2
                ReDim Preserve demSplit(charInt)
                demSplit(charInt) = CStr(filename2.Chars(charInt - 1))
            Next

            ' Keeps syllables aligned with characters. Where the text has an enumeration comma "、"
            ' but the reading has no "," or "." at that index, a "," is inserted there and later
            ' entries shift right by one. Example: characters A、B with syllables a b become a , b.
            txDemsimp = "、"
            For charInt = 1 To demPYbe2

                If demSplit(charInt) = txDemsimp Then

                    If demSplit2(charInt) = (",") Then

                    Else

                        If demSplit2(charInt) = (".") Then

                        Else
                            i = i + 1
                            ReDim Preserve demSplit2(i)
                            demPYbe = i

                            For k = i To charInt + 1 Step -1
                                demSplit2(k) = demSplit2(k - 1)
                            Next

                            demSplit2(charInt) = ","
                        End If
                    End If
                End If
            Next


            ' Drops up to three trailing entries that are empty or a line feed from the count used
            ' for the width check.
            demPYbe = UBound(demSplit2)

            For k = demPYbe To demPYbe - 2 Step -1

                If demSplit2(demPYbe) = "" Or demSplit2(demPYbe) = CStr(Chr(10)) Then

                    demPYbe = demPYbe - 1

                End If

            Next

            ' Checks brackets and 、。‧ against the matching ASCII mark in the reading. At the first
            ' mismatch the current verse number is recorded and the scan stops. That number is dem
            ' + 1 because dem is only raised further down.
            For j = 1 To demPYbe2


                If demSplit(j) = ("〔") Then

                    txDemPY = "("

                    searchYInt1 = InStr(1, demSplit2(j), txDemPY, CompareMethod.Text)
                    If searchYInt1 = 0 Then

                        m = Len(demSplit2(j))
                        ' r is not reset per verse, so demLineNumchfrye gathers one entry per
                        ' mismatched verse over the whole range.
                        r = r + 1
                        ReDim Preserve demLineNumchfrye(r)
                        demLineNumchfrye(r) = dem + 1
                        Exit For
                    End If

                Else
                    If demSplit(j) = ("〕") Then

                        txDemPY = ")"

                        searchYInt1 = InStr(1, demSplit2(j), txDemPY, CompareMethod.Text)

                        If searchYInt1 = 0 Then

                            m = Len(demSplit2(j))

                            r = r + 1

                            ReDim Preserve demLineNumchfrye(r)

                            demLineNumchfrye(r) = dem + 1

                            Exit For

                        End If

                    ElseIf demSplit(j) = ("、") Then

                        txDemPY = ","

                        searchYInt1 = InStr(1, demSplit2(j), txDemPY, CompareMethod.Text)

                        txDemPY = "."

                        searchZ1 = InStr(1, demSplit2(j), txDemPY, CompareMethod.Text)

                        If searchYInt1 = 0 And searchZ1 = 0 Then

                            m = Len(demSplit2(j))

                            r = r + 1

                            ReDim Preserve demLineNumchfrye(r)

                            demLineNumchfrye(r) = dem + 1

                            Exit For

                        End If
                    ElseIf demSplit(j) = ("。") Then
                        txDemPY = ","

                        searchYInt1 = InStr(1, demSplit2(j), txDemPY, CompareMethod.Text)

                        txDemPY = "."

                        searchZ1 = InStr(1, demSplit2(j), txDemPY, CompareMethod.Text)

                        If searchYInt1 = 0 And searchZ1 = 0 Then

                            m = Len(demSplit2(j))

                            r = r + 1

                            ReDim Preserve demLineNumchfrye(r)

                            demLineNumchfrye(r) = dem + 1

                            Exit For

                        End If
                    ElseIf demSplit(j) = ("‧") Then
                        txDemPY = ","

                        searchYInt1 = InStr(1, demSplit2(j), txDemPY, CompareMethod.Text)

                        txDemPY = "."

                        searchZ1 = InStr(1, demSplit2(j), txDemPY, CompareMethod.Text)

                        If searchYInt1 = 0 And searchZ1 = 0 Then

                            m = Len(demSplit2(j))

                            r = r + 1

                            ReDim Preserve demLineNumchfrye(r)

                            demLineNumchfrye(r) = dem + 1

                            Exit For

                        End If

                    End If

                End If

            Next


            thnewline2 = ""

            ' Adds syllables until the Tahoma 9 width passes 744. k then ends on the last syllable
            ' that still fits: if syllable 12 overflows, k is 11.
            For k = 1 To demPYbe

                thnewline2 = thnewline2 & demSplit2(k) & " "
                pagestrLine = CreateGraphics()
                destrk2 = New SizeF
                Dim tahoma As New Font("Tahoma", 9)
                destrk2 = pagestrLine.MeasureString(thnewline2, tahoma)
                tahoma.Dispose()
                pagestrLine.Dispose()

                'Measure Width of string thnewline2 to determine if auto-wrap and find start position

                If destrk2.Width > 744 Then
                    destrk2.Width = destrk2.Width
                    k = k - 1
                    Exit For
                End If
            Next

            PrintLine(1, PYtdStartTag2mainbody)

            ' dem numbers verses 1, 2, 3 within this page, not by VerseID. It is printed in the
            ' first cell of each verse's table.
            dem = CStr(dem + 1)

            PYbodyString = PYtdStartTag1 & dem & PYtdEndTag1

            PrintLine(1, PYbodyString)
            ' This is the number of full 26-entry chunks. With 60 characters, vsSum is 2 and the
            ' rows hold entries 1–25, 26–51 and 52–60.
            vsSum = Int(demPYbe2 / dbLinesPerPage)

            ' The loops run to the character count demPYbe2, not the syllable count, and rely on
            ' the alignment built above.
            If demPYbe2 < dbLinesPerPage Then
                For charInt = 1 To demPYbe2
                    ' The test reduces to a first character code of 97 or more. Entries starting
                    ' with a lowercase letter are read as syllables. Punctuation, digits and
                    ' capitals take the Else path and get the 5.gif image.
                    strkstmstart1 = Asc(Mid(demSplit2(charInt), 1, 1))

                    If strkstmstart1 >= 97 Or strkstmstart1 >= 122 Then ' start with chars

                        ReDim Preserve demArgv1M1p2m1(charInt)
                        ' The last character is the tone digit, so "shen2" shows 2.gif above
                        ' "shen". An entry with no trailing digit shows 5.gif and its full text.
                        demArgv1M1p2m1(charInt) = Mid(demSplit2(charInt), Len(demSplit2(charInt)), 1)

                        If IsNumeric(demArgv1M1p2m1(charInt)) Then

                            ' The image src is relative, so the tone gif files must sit in the
                            ' same folder as the page.
                            PYbodyString = PYTrFRstartTag & demArgv1M1p2m1(charInt) & PYTrFREndTag
                            PrintLine(1, PYbodyString)

                        Else

                            PYbodyString = PYTrFRstartTag & "5" & PYTrFREndTag
                            PrintLine(1, PYbodyString)
                        End If

                        If IsNumeric(demArgv1M1p2m1(charInt)) Then

                            ' Strips the tone digit from demSplit2 in place, so each entry must be
                            ' written only once.
                            demSplit2(charInt) = Mid(demSplit2(charInt), 1, Len(demSplit2(charInt)) - 1)
                            PYbodyString = (demSplit2(charInt) & PYTrFRdetstartTag)
                            PrintLine(1, PYbodyString)

                        Else
                            PYbodyString = (demSplit2(charInt) & PYTrFRdetstartTag)
                            PrintLine(1, PYbodyString)

                        End If

                    Else

                        PYbodyString = (PYTrFRstartTag & "5" & PYTrFREndTag)
                        PrintLine(1, PYbodyString)
                        PYbodyString = (demSplit2(charInt) & PYTrFRdetstartTag)
                        PrintLine(1, PYbodyString)
                    End If
                Next

                PYbodyString = (PYTrEndTag)
                PrintLine(1, PYbodyString)

            Else

                'first output number charInt from 1 to 25 verse words

                For charInt = 1 To (dbLinesPerPage - 1)

                    strkstmstart1 = Asc(Mid(demSplit2(charInt), 1, 1))

                    If strkstmstart1 >= 97 Or strkstmstart1 >= 122 Then ' start with chars
                        ReDim Preserve demArgv1M1p2m1(charInt)
                        demArgv1M1p2m1(charInt) = Mid(demSplit2(charInt), Len(demSplit2(charInt)), 1)
                        If IsNumeric(demArgv1M1p2m1(charInt)) Then
                            PYbodyString = PYTrFRstartTag & demArgv1M1p2m1(charInt) & PYTrFREndTag
                            PrintLine(1, PYbodyString)
                        Else
                            PYbodyString = PYTrFRstartTag & "5" & PYTrFREndTag
                            PrintLine(1, PYbodyString)
                        End If

                        If IsNumeric(demArgv1M1p2m1(charInt)) Then
                            demSplit2(charInt) = Mid(demSplit2(charInt), 1, Len(demSplit2(charInt)) - 1)
                            PYbodyString = (demSplit2(charInt) & PYTrFRdetstartTag)
                            PrintLine(1, PYbodyString)
                        Else
                            PYbodyString = (demSplit2(charInt) & PYTrFRdetstartTag)
                            PrintLine(1, PYbodyString)
                        End If

                    Else
                        PYbodyString = (PYTrFRstartTag & "5" & PYTrFREndTag)
                        PrintLine(1, PYbodyString)

                        PYbodyString = (demSplit2(charInt) & PYTrFRdetstartTag)
                        PrintLine(1, PYbodyString)
                    End If
                Next

                'htm structure-body part-row is assembled
                PYbodyString = (PYTrEndTag & PYTableEndTag)
                PrintLine(1, PYbodyString)

                ' With 26 to 51 characters, vsSum is 1 and the Else branch writes entries 26 to
                ' the end in one row.
                If vsSum > 1 Then

                    For demCurrentVerse = 1 To vsSum - 1

                        PrintLine(1, PYtdStartTag2mainbody)

                        PrintLine(1, PYtdStartTag1 & PYtdEndTag1)

                        For charInt = (dbLinesPerPage * demCurrentVerse) To (dbLinesPerPage * (demCurrentVerse + 1) - 1)

                            strkstmstart1 = Asc(Mid(demSplit2(charInt), 1, 1))

                            If strkstmstart1 >= 97 Or strkstmstart1 >= 122 Then
                                ReDim Preserve demArgv1M1p2m1(charInt)
                                demArgv1M1p2m1(charInt) = Mid(demSplit2(charInt), Len(demSplit2(charInt)), 1)

                                If IsNumeric(demArgv1M1p2m1(charInt)) Then

                                    PYbodyString = (PYTrFRstartTag & demArgv1M1p2m1(charInt) & PYTrFREndTag)
                                    PrintLine(1, PYbodyString)
                                Else

                                    PYbodyString = (PYTrFRstartTag & "5" & PYTrFREndTag)
                                    PrintLine(1, PYbodyString)

                                End If

                                If IsNumeric(demArgv1M1p2m1(charInt)) Then
                                    demSplit2(charInt) = Mid(demSplit2(charInt), 1, Len(demSplit2(charInt)) - 1)
                                    PYbodyString = ((demSplit2(charInt)) & PYTrFRdetstartTag)
                                    PrintLine(1, PYbodyString)
                                Else
                                    PYbodyString = ((demSplit2(charInt)) & PYTrFRdetstartTag)
                                    PrintLine(1, PYbodyString)
                                End If

                            Else

                                PYbodyString = (PYTrFRstartTag & "5" & PYTrFREndTag)
                                PrintLine(1, PYbodyString)

                                PYbodyString = ((demSplit2(charInt)) & PYTrFRdetstartTag)
                                PrintLine(1, PYbodyString)

                            End If
                        Next

                        PYbodyString = (PYTrEndTag & PYTableEndTag)
                        PrintLine(1, (PYbodyString))

                    Next

                    PrintLine(1, PYtdStartTag2mainbody)

                    PYbodyString = (PYtdStartTag1 & PYtdEndTag1)
                    PrintLine(1, PYbodyString)

                    For charInt = dbLinesPerPage * vsSum To demPYbe2
                        strkstmstart1 = Asc(Mid(demSplit2(charInt), 1, 1))
                        If strkstmstart1 >= 97 Or strkstmstart1 >= 122 Then ' start with chars
                            ReDim Preserve demArgv1M1p2m1(charInt)
                            demArgv1M1p2m1(charInt) = Mid(demSplit2(charInt), Len(demSplit2(charInt)), 1)

                            If IsNumeric(demArgv1M1p2m1(charInt)) Then

                                PYbodyString = (PYTrFRstartTag & demArgv1M1p2m1(charInt) & PYTrFREndTag)
                                PrintLine(1, PYbodyString)
                            Else

                                PYbodyString = (PYTrFRstartTag & "5" & PYTrFREndTag)
                                PrintLine(1, PYbodyString)
                            End If

                            If IsNumeric(demArgv1M1p2m1(charInt)) Then

                                demSplit2(charInt) = Mid(demSplit2(charInt), 1, Len(demSplit2(charInt)) - 1)
                                PYbodyString = ((demSplit2(charInt)) & PYTrFRdetstartTag)
                                PrintLine(1, PYbodyString)
                            Else

                                PYbodyString = ((demSplit2(charInt)) & PYTrFRdetstartTag)
                                PrintLine(1, PYbodyString)
                            End If
                        Else

                            PYbodyString = (PYTrFRstartTag & "5" & PYTrFREndTag)
                            PrintLine(1, PYbodyString)

                            PYbodyString = ((demSplit2(charInt)) & PYTrFRdetstartTag)
                            PrintLine(1, PYbodyString)
                        End If
                    Next

                    PYbodyString = PYTrEndTag
                    PrintLine(1, PYbodyString)

                Else

                    PrintLine(1, PYtdStartTag2mainbody)

                    PYbodyString = (PYtdStartTag1 & PYtdEndTag1)
                    PrintLine(1, PYbodyString)

                    For charInt = dbLinesPerPage To demPYbe2
                        strkstmstart1 = Asc(Mid(demSplit2(charInt), 1, 1))
                        If strkstmstart1 >= 97 Or strkstmstart1 >= 122 Then ' start with chars
                            ReDim Preserve demArgv1M1p2m1(charInt)
                            demArgv1M1p2m1(charInt) = Mid(demSplit2(charInt), Len(demSplit2(charInt)), 1)

                            If IsNumeric(demArgv1M1p2m1(charInt)) Then

                                PYbodyString = (PYTrFRstartTag & demArgv1M1p2m1(charInt) & PYTrFREndTag)
                                PrintLine(1, PYbodyString)
                            Else

                                PYbodyString = (PYTrFRstartTag & "5" & PYTrFREndTag)
                                PrintLine(1, PYbodyString)
                            End If

                            If IsNumeric(demArgv1M1p2m1(charInt)) Then

                                demSplit2(charInt) = Mid(demSplit2(charInt), 1, Len(demSplit2(charInt)) - 1)
                                PYbodyString = ((demSplit2(charInt)) & PYTrFRdetstartTag)
                                PrintLine(1, PYbodyString)
                            Else

                                PYbodyString = ((demSplit2(charInt)) & PYTrFRdetstartTag)
                                PrintLine(1, PYbodyString)
                            End If
                        Else

                            PYbodyString = (PYTrFRstartTag & "5" & PYTrFREndTag)
                            PrintLine(1, PYbodyString)

                            PYbodyString = ((demSplit2(charInt)) & PYTrFRdetstartTag)
                            PrintLine(1, PYbodyString)
                        End If
                    Next

                    PYbodyString = PYTrEndTag
                    PrintLine(1, PYbodyString)
                End If
            End If

            PrintLine(1, PYTrEndTag)

            PrintLine(1, PYTableEndTag)

            numOfAllVerses = numOfAllVerses + 1

        End While

        PrintLine(1, htmHeadEndTagApost)

        PrintLine(1, PYBodyEndTagApost)

        FileClose(1)
        numOfAllVerses = numOfAllVerses

        cnn.Close()
        WebBrowser1.Url = New Uri(titleFileName)
    End Sub
End Class
