' Loads a story from the text of an STY file into this form. It checks for the %StoryInfo and
' %StoryFormat blocks, reads category, subcategory and center values, the headline count and
' per-headline settings, crosser headlines, body text and comments. It then places each heading
' through PlaceHeadingBox and puts the body into text1. Character ranges listed under \BoldPos,
' \SubScriptPos, \SuperScriptPos, \ItalicPos and \RomePos are applied afterwards as offsets into
' that body text, so the body must be set before they run. Parsing relies on fixed tag lengths:
' each value starts a set number of characters after its tag and ends at the next closing brace.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmtestvb
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Several ByRef arguments are copied into form-level fields, but none is assigned, so nothing
    ''' is written back to the caller. A missing required block or a missing \Headlines tag shows a
    ''' message and returns early, leaving whatever controls were already filled as they are.
    ''' </summary>
    Public Sub OpenSTYFile(ByRef story As String, ByRef vCategories As String, ByRef vSubCategories As String, ByRef vCenters As String, ByRef vAuthor As String, ByRef vVersion As Integer, ByRef vSource As String, ByRef vOwner As String, ByRef vDateOfArrival As String, ByRef vStoryCode As String, ByRef vPriority As String, ByRef vKeywords As String, ByRef vLanguageCode As Short, ByRef centerdd As Short)
        Dim bodytextstr As String
        Dim temp4 As String
        Dim temp As String
        Dim Nos() As String
        Dim tempstr As String
        Dim allstr() As String
        Dim tempstr1 As String
        Dim allstr1() As String
        Dim w As String
        Dim temp3 As String
        Dim allstr2() As Short
        Dim tempstr3 As String
        Dim allstr3() As String
        Dim ComBool As Boolean
        Dim temp1 As String
        Dim temp2 As String
        Dim allstr4() As String
        Dim startstr2 As Short
        Dim tempstr2 As String
        Dim allstr6() As String
        Dim allstr5() As String
        Dim allstr7() As String
        Dim desirableentry As Integer
        Dim k As Short
        Dim m As Short
        Dim p As Integer
        Dim r As Short
        Dim temp1str As String
        Dim hh As Short
        Dim i As Short
        Dim j As Short
        Dim temp2str As String
        Dim p1 As Integer
        Dim tempallstring As String
        Dim vv As Short
        Dim newst() As String
        Dim newst1() As String
        Dim framenos As Short
        Dim Temp1str1 As String
        Dim bk As Object
        Dim endPosition As Short
        Dim StartPosition As Short
        Dim formatStart As Integer
        Dim formatEnd As Integer
        Dim closepos As Integer
        Dim temp0 As String
        Dim tempstr4 As String
        Dim tempstr6 As String
        Dim temp6 As String
        Dim boldranges() As String
        Dim subranges() As String
        Dim italicranges() As String
        Dim romeranges() As String
        ' This handler covers only the statements up to the On Error Resume Next below. After
        ' that, a runtime error skips to the next statement, and several later blocks test
        ' Err.Number to learn whether a step failed.
        On Error GoTo err_renamed
        ' combo2var stays False from here until the very end of the load, so it brackets the
        ' Combo2 selection change and every control update that follows.
        combo2var = False
        Combo2.SelectedIndex = 0
        If vLanguageCode = 1 Then
        End If
        desirableentry = 0
        centerd = 0
        centerd = centerdd
        text1.Enabled = True
        ' The body text box is made read-only when no categories were passed, and a string of
        ' blanks counts as none.
        If Len(Trim(vCategories)) = 0 Then
            text1.ReadOnly = True
        Else
            text1.ReadOnly = False
        End If
        ' From here on, errors no longer jump to err_renamed; each failing statement is skipped
        ' and execution carries on with the next one.
        On Error Resume Next
        Categories = vCategories
        SubCategories = vSubCategories
        Centers = vCenters
        Author = vAuthor
        Version = vVersion
        Source = vSource
        bk = vOwner
        DateOfArrival = vDateOfArrival
        StoryCode = vStoryCode
        Temp1str1 = ""
        w = ""

        ' temp holds the whole story text, and every block search below runs against it, either
        ' directly or through a substring cut from it.
        temp = story


        'start block
        StartPosition = InStr(1, temp, "%StoryInfo", CompareMethod.Text)
        'if start block not found
        If StartPosition = 0 Then
            ' %StoryInfo is matched case-insensitively, and without it nothing is loaded.
            MsgBox("Invalid STY file. %StoryInfo Start block not found", MsgBoxStyle.Information, "Invalid")
            Exit Sub
        End If

        'end block
        endPosition = InStr(StartPosition + 10, temp, "%StoryFormat", CompareMethod.Text)
        'if end block not found
        If endPosition = 0 Then
            ' The end marker was sought from StartPosition + 10, just past the 10-character
            ' %StoryInfo tag.
            MsgBox("Invalid STY file. %StoryInfo End block not found", MsgBoxStyle.Information, "Invalid")
            Exit Sub
        End If

        ' temp0 is the info block from %StoryInfo up to, but not including, %StoryFormat. The
        ' category, subcategory and center lookups search only this slice.
        temp0 = Mid(temp, StartPosition, endPosition - StartPosition)

        desirableentry = InStr(1, temp0, "\Categories", CompareMethod.Text)
        If desirableentry = 0 Then
            SelectedCategory = ""
        Else
            ' Adding 12 skips the 11-character "\Categories" tag and its opening brace. For
            ' "\Categories{News}" starting at 1, the value starts at 13, the brace is at 17, and
            ' Mid returns "News".
            desirableentry = desirableentry + 12
            closepos = InStr(desirableentry + 1, temp0, "}", CompareMethod.Binary)
            SelectedCategory = Mid(temp0, desirableentry, closepos - desirableentry)
        End If

        desirableentry = InStr(1, temp0, "\SubCategories", CompareMethod.Text)
        If desirableentry = 0 Then
            SelectedSubCat = ""
        Else
            ' Same pattern: adding 15 skips "\SubCategories" (14 characters) plus its brace.
            desirableentry = desirableentry + 15
            closepos = InStr(desirableentry + 1, temp0, "}", CompareMethod.Binary)
            SelectedSubCat = Mid(temp0, desirableentry, closepos - desirableentry)
        End If

        desirableentry = InStr(1, temp0, "\Center", CompareMethod.Text)
        If desirableentry = 0 Then
            SelectedCenters = ""
        Else
            ' Adding 8 skips "\Center" plus its brace.
            desirableentry = desirableentry + 8
            closepos = InStr(desirableentry + 1, temp0, "}", CompareMethod.Binary)
            SelectedCenters = Mid(temp0, desirableentry, closepos - desirableentry)
            'Second for format block
        End If

        ' The format block is searched from the start of the story again, without using the end
        ' position found for the info block.
        formatStart = InStr(1, temp, "%Storyformat", CompareMethod.Text)
        'if start block not found
        If formatStart = 0 Then
            MsgBox("Invalid STY file. %Storyformat Start block not found", MsgBoxStyle.Information, "Invalid")
            Exit Sub
        End If


        ' The format block ends at the next percent sign. Searching from formatStart + 10 stays
        ' inside the 12-character tag, which holds no other percent sign.
        formatEnd = InStr(formatStart + 10, temp, "%", CompareMethod.Text)
        'if end block not found
        If formatEnd = 0 Then
            MsgBox("Invalid STY file. %Storyformat End block not found", MsgBoxStyle.Information, "Invalid")
            Exit Sub
        End If

        temp0 = Mid(temp, formatStart, formatEnd - formatStart)

        ' A missing \columns tag gives 4, which is then shown in Combo3. A value that Val reads as
        ' zero or less also becomes 4, but Combo3 is left unchanged.
        desirableentry = InStr(1, temp0, "\columns", CompareMethod.Text)
        If desirableentry = 0 Then
            framenos = 4
        Else
            desirableentry = desirableentry + 9
            closepos = InStr(desirableentry + 1, temp0, "}", CompareMethod.Binary)
            framenos = Val(Mid(temp0, desirableentry, closepos - desirableentry))
        End If
        If framenos > 0 Then
            Combo3.Text = framenos
        Else
            framenos = 4
        End If

        If InStr(1, temp0, "\slugs", CompareMethod.Text) = 0 Then
            ComBool = False
        Else
            ComBool = True
        End If

        ' \Headlines is required, because its digits give the number of headline frames to read.
        desirableentry = InStr(1, temp0, "\Headlines", CompareMethod.Text)
        If desirableentry = 0 Then
            MsgBox("Invalid STY file. %Storyformat - \Headlines  not found", MsgBoxStyle.Information, "Invalid")
            Exit Sub
        End If

        ' Adding 10 lands on the character right after the tag. The loop keeps only digits until
        ' the closing brace, so "\Headlines{3}" yields "3" and the opening brace is skipped as a
        ' non-digit.
        desirableentry = desirableentry + 10
        temp4 = ""
        While Mid(temp0, desirableentry, 1) <> "}"
            If InStr(1, "1234567890", Mid(temp0, desirableentry, 1)) > 0 Then
                temp4 = temp4 & Mid(temp0, desirableentry, 1)
            End If
            desirableentry = desirableentry + 1
        End While

        ' framenos drops the column value and now holds the headline count plus one. With
        ' \Headlines{3} it is 4, the arrays below are sized 0 to 4, and the loop tries %Headline1
        ' to %Headline4, leaving index 0 unused.
        framenos = Val(temp4)
        framenos = framenos + 1

        ReDim allstr(framenos)
        ReDim allstr1(framenos)
        ReDim allstr2(framenos)
        ReDim allstr3(framenos)
        ReDim newst1(framenos)
        ReDim newst(framenos)


        'now collecting the headline data for each frame in differnt arrays
        For i = 1 To framenos
            ' Headline sections are found by number. A headline absent from the story leaves all
            ' its array slots empty, and it is skipped when headings are placed.
            desirableentry = InStr(1, temp, "%Headline" & i, CompareMethod.Text)
            If desirableentry > 0 Then
                ' The section runs from the %Headline tag through the first "}EndOfMatter" after
                ' it. The + 13 keeps the whole 12-character marker plus one more character in
                ' tempstr.
                p = InStr(desirableentry + 10, temp, "}EndOfMatter", CompareMethod.Text) + 13
                tempstr = Mid(temp, desirableentry, p - (desirableentry))
                desirableentry = InStr(1, tempstr, "\Template", CompareMethod.Text)
                If desirableentry > 0 Then
                    ' The template number is made of the digits inside \Template{...}, and a
                    ' missing tag stores 0. It is later matched against Combo1 item text to pick a
                    ' heading template.
                    desirableentry = desirableentry + 10
                    temp4 = ""
                    While Mid(tempstr, desirableentry, 1) <> "}"
                        If InStr(1, "1234567890", Mid(tempstr, desirableentry, 1)) > 0 Then
                            temp4 = temp4 & Mid(tempstr, desirableentry, 1)
                        End If
                        desirableentry = desirableentry + 1
                    End While
                    allstr2(i) = temp4
                Else
                    allstr2(i) = 0
                End If

                ' The \Hscale value is copied one character at a time from 8 past the tag, just
                ' after its brace, up to the closing brace. The last headline read leaves its
                ' value in the form-level hsc, or 1 when it has no tag.
                desirableentry = InStr(1, tempstr, "\Hscale", CompareMethod.Text)
                If desirableentry > 0 Then
                    While Mid(tempstr, desirableentry + 8, 1) <> "}"
                        newst1(i) = newst1(i) & Mid(tempstr, desirableentry + 8, 1)
                        desirableentry = desirableentry + 1
                    End While
                    hsc = newst1(i)
                Else
                    newst1(i) = ""
                    hsc = 1
                End If

                ' \lines{...} is read the same way, starting 7 characters past the tag.
                desirableentry = InStr(1, tempstr, "\lines", CompareMethod.Text)
                If desirableentry > 0 Then
                    While Mid(tempstr, desirableentry + 7, 1) <> "}"
                        newst(i) = newst(i) & Mid(tempstr, desirableentry + 7, 1)
                        desirableentry = desirableentry + 1
                    End While
                Else
                    newst(i) = ""
                End If

                desirableentry = InStr(1, tempstr, "\Allignment", CompareMethod.Text)
                If desirableentry > 0 Then
                    ' Adding 12 skips "\Allignment" plus its brace. The raw alignment text is
                    ' later passed to PlaceHeadingBox.
                    desirableentry = desirableentry + 12
                    While Mid(tempstr, desirableentry, 1) <> "}"
                        allstr(i) = allstr(i) & Mid(tempstr, desirableentry, 1)
                        desirableentry = desirableentry + 1
                    End While
                Else
                    allstr(i) = ""
                End If

                ' Only the first headline supplies the column start and column count shown in
                ' txtColStart and txtColEnd. A missing tag gives 1, and both stay empty if the
                ' story has no %Headline1.
                If i = 1 Then
                    desirableentry = InStr(1, tempstr, "\startcolumn", CompareMethod.Text)
                    If desirableentry > 0 Then
                        desirableentry = desirableentry + 13
                        While Mid(tempstr, desirableentry, 1) <> "}"
                            Temp1str1 = Temp1str1 + Mid(tempstr, desirableentry, 1)
                            desirableentry = desirableentry + 1
                        End While
                    Else
                        Temp1str1 = 1
                    End If

                    desirableentry = InStr(1, tempstr, "\ncolumn", CompareMethod.Text)
                    If desirableentry > 0 Then
                        desirableentry = desirableentry + 9
                        While Mid(tempstr, desirableentry, 1) <> "}"
                            w = w + Mid(tempstr, desirableentry, 1)
                            desirableentry = desirableentry + 1
                        End While
                    Else
                        w = 1
                    End If

                End If

                ' Weight is Bold only when \ScriptWeight{Bold} appears, compared
                ' case-insensitively; anything else counts as Normal.
                desirableentry = InStr(1, tempstr, "\ScriptWeight{Bold}", CompareMethod.Text)
                If desirableentry > 0 Then
                    allstr3(i) = "Bold"
                Else
                    allstr3(i) = "Normal"
                End If

                ' The heading text runs from just after "\Matter{" up to the "}EndOfMatter"
                ' marker, copied one character at a time. A missing \Matter{ leaves the slot
                ' empty.
                desirableentry = InStr(1, tempstr, "\Matter{", CompareMethod.Text)
                p1 = InStr(desirableentry + 1, tempstr, "}EndOfMatter", CompareMethod.Text)
                If desirableentry > 0 Then
                    desirableentry = desirableentry + 8
                    While desirableentry < p1
                        allstr1(i) = allstr1(i) + Mid(tempstr, desirableentry, 1)
                        desirableentry = desirableentry + 1
                    End While
                    ' Codes are removed case-insensitively, so "\c" also strips "\C". Headlines
                    ' lose \c, \S, \l, \B, \= and \*.
                    allstr1(i) = Replace(allstr1(i), "\c", "", , , CompareMethod.Text)
                    allstr1(i) = Replace(allstr1(i), "\S", "", , , CompareMethod.Text)
                    allstr1(i) = Replace(allstr1(i), "\l", "", , , CompareMethod.Text)
                    allstr1(i) = Replace(allstr1(i), "\B", "", , , CompareMethod.Text)
                    allstr1(i) = Replace(allstr1(i), "\=", "", , , CompareMethod.Text)
                    allstr1(i) = Replace(allstr1(i), "\*", "", , , CompareMethod.Text)
                Else
                    allstr1(i) = ""
                End If

            End If
        Next i

        'crosser headlines are collected below
        j = 0
        ' vv steps through every occurrence of \Template{Crosser} in the whole story, and
        ' desirableentry tracks the same position. This way j counts crossers and allstr4 grows by
        ' one slot for each.
        vv = 1
        desirableentry = InStr(1, temp, "\Template{Crosser}", CompareMethod.Text)
        vv = InStr(vv, temp, "\Template{Crosser}", CompareMethod.Text)
        While vv > 0
            If desirableentry > 0 Then
                ' A crosser section ends one character after the next percent sign following its
                ' tag. Its matter is extracted like a headline's, but only \c, \S and \l are
                ' removed.
                p = InStr(desirableentry + 10, temp, "%", CompareMethod.Text) + 1
                tempstr1 = Mid(temp, desirableentry, p - (desirableentry))
                ReDim Preserve allstr4(j)


                desirableentry = InStr(1, tempstr1, "\Matter{", CompareMethod.Text)
                p1 = InStr(desirableentry + 1, tempstr1, "}EndOfMatter", CompareMethod.Text)
                If desirableentry > 0 Then
                    desirableentry = desirableentry + 8
                    While desirableentry < p1
                        allstr4(j) = allstr4(j) + Mid(tempstr1, desirableentry, 1)
                        desirableentry = desirableentry + 1
                    End While
                    allstr4(j) = Replace(allstr4(j), "\c", "", , , CompareMethod.Text)
                    allstr4(j) = Replace(allstr4(j), "\S", "", , , CompareMethod.Text)
                    allstr4(j) = Replace(allstr4(j), "\l", "", , , CompareMethod.Text)

                Else
                    allstr4(j) = ""
                End If
            End If
            desirableentry = InStr(vv + 1, temp, "\Template{Crosser}", CompareMethod.Text)
            vv = InStr(vv + 1, temp, "\Template{Crosser}", CompareMethod.Text)
            j = j + 1
        End While

        'crosser part also ends here

        'bodytext collection starts here

        desirableentry = InStr(1, temp, "%Bodytext", CompareMethod.Text)
        ' The body section is the rest of the story from %Bodytext on, and its length Len(temp) -
        ' (position - 1) reaches the last character. For a 100-character story with %Bodytext at
        ' 41, that gives 60 characters.
        If desirableentry > 0 Then
            tempstr2 = Mid(temp, desirableentry, Len(temp) - (desirableentry - 1))
            desirableentry = InStr(1, tempstr2, "\Matter{", CompareMethod.Text)
            p1 = InStr(desirableentry + 1, tempstr2, "}EndOfMatter", CompareMethod.Text)
            If desirableentry > 0 Then
                desirableentry = desirableentry + 8
                While desirableentry < p1
                    bodytextstr = bodytextstr + Mid(tempstr2, desirableentry, 1)
                    desirableentry = desirableentry + 1
                End While
                ' Besides the codes stripped from headlines, the body also loses \R and \I.
                bodytextstr = Replace(bodytextstr, "\c", "", , , CompareMethod.Text)
                bodytextstr = Replace(bodytextstr, "\S", "", , , CompareMethod.Text)
                bodytextstr = Replace(bodytextstr, "\l", "", , , CompareMethod.Text)
                bodytextstr = Replace(bodytextstr, "\B", "", , , CompareMethod.Text)
                bodytextstr = Replace(bodytextstr, "\R", "", , , CompareMethod.Text)
                bodytextstr = Replace(bodytextstr, "\I", "", , , CompareMethod.Text)
                bodytextstr = Replace(bodytextstr, "\=", "", , , CompareMethod.Text)
                bodytextstr = Replace(bodytextstr, "\*", "", , , CompareMethod.Text)
            Else
                bodytextstr = ""
            End If
        End If

        'bodytext collection ends here

        'Comment start here


        desirableentry = InStr(1, temp, "\COMMENTS", CompareMethod.Binary)
        ' Unlike the other tags, \COMMENTS is matched case-sensitively. The slice ends one
        ' character past the next backslash after the tag, and copying starts at character 11,
        ' just past "\COMMENTS{". Text is collected only if "}EndOfMatter" falls inside that
        ' slice; otherwise p1 is 0 and the loop does not run.
        If desirableentry > 0 Then

            p = InStr(desirableentry + 10, temp, "\", CompareMethod.Text) + 1
            tempstr6 = Mid(temp, desirableentry, p - (desirableentry))
            desirableentry = 11
            p1 = InStr(desirableentry + 1, tempstr6, "}EndOfMatter", CompareMethod.Text)
            While desirableentry < p1
                tempallstring = tempallstring & Mid(tempstr6, desirableentry, 1)
                desirableentry = desirableentry + 1
            End While
        Else
            tempallstring = ""
        End If
        ' ComboClick stays False while headings are placed and the body is formatted. It is set
        ' True again after the \RomePos ranges.
        ComboClick = False
        'comments ends here


        For k = 1 To framenos
            ' For each headline with text, Combo1 is stepped from index 0 until its shown text
            ' contains the template number, with a cap of 1000 steps. If m runs past the list,
            ' index 1 is chosen. The headline's text, weight, alignment, template number, scale
            ' and lines values then go to PlaceHeadingBox.
            m = 0
            If Len(allstr1(k)) > 0 Then
                While InStr(1, VB6GetItemString(Combo1.Text), allstr2(k), CompareMethod.Text) = 0 And Combo1.SelectedIndex < Combo1.Items.Count
                    Combo1.SelectedIndex = m
                    m = m + 1
                    If m > 1000 Then Exit While
                End While
                If Combo1.Items.Count > m Then
                    Combo1.SelectedIndex = m
                Else
                    Combo1.SelectedIndex = 1
                End If
                PlaceHeadingBox(allstr1(k), allstr3(k), allstr(k), allstr2(k), newst1(k), newst(k))
            End If
        Next k

        ' Crossers are placed only when the story has a \Slugs{ tag. Each one uses the Combo1 item
        ' reached by the GoTo loop, which advances the selection until its text contains
        ' "Introbox" or the list ends, and is placed with Normal weight, left alignment and the
        ' values 14, 1 and 1.
        If InStr(1, temp, "\Slugs{", CompareMethod.Text) <> 0 Then
            j = 0
            Err.Clear()
            For j = LBound(allstr4) To UBound(allstr4)
                ' Err is cleared just before the loop and after every placement, so this check
                ' ends the loop only on an error raised since the last clear.
                If Err.Number > 0 Then Exit For
                m = 0
                GoTo ddf
sdf:
                Combo1.SelectedIndex = m
                m = m + 1
ddf:
                If InStr(1, VB6GetItemString(Combo1.Text), "Introbox", CompareMethod.Text) = 0 And m < Combo1.Items.Count Then GoTo sdf
                Combo1.SelectedIndex = m
                PlaceHeadingBox(allstr4(j), "Normal", "left", 14, 1, 1)
                Err.Clear()
            Next j
        End If
        ' A non-empty comment is placed once, bold and left-aligned, in the Combo1 item reached by
        ' searching for "Comments". CommentBoxDrawn then records that the comment box was drawn.
        If Len(tempallstring) > 0 Then
            m = 0
            GoTo ddf1
sdf1:
            Combo1.SelectedIndex = m
            m = m + 1
ddf1:
            If InStr(1, VB6GetItemString(Combo1.Text), "Comments", CompareMethod.Text) = 0 And m < Combo1.Items.Count Then GoTo sdf1
            Combo1.SelectedIndex = m
            PlaceHeadingBox(tempallstring, "Bold", "left", 14, 1, 1)

            CommentBoxDrawn = True
        End If

        ' The body text goes in before any range formatting, because the *Pos ranges are character
        ' offsets into this text.
        text1.Text = bodytextstr
        Err.Clear()
        'boldPos begins below
        desirableentry = InStr(1, temp, "\BoldPos", CompareMethod.Text)
        ' \BoldPos holds start,end pairs separated by colons, read from character 10, just past
        ' "\BoldPos{", up to the closing brace. The loop stops at UBound - 1, so the item after
        ' the last colon is ignored: "0,5:10,12:" splits into three items and makes characters 0
        ' to 4 and 10 to 11 bold. If the text is empty, the array stays unassigned, UBound raises
        ' an error, and the Err.Number test skips formatting.
        If desirableentry > 0 Then
            p = InStr(desirableentry + 10, temp, "\", CompareMethod.Text) + 1
            temp1str = Mid(temp, desirableentry, p - (desirableentry))
            desirableentry = 10
            While Mid(temp1str, desirableentry, 1) <> "}"
                temp1 = temp1 & Mid(temp1str, desirableentry, 1)
                desirableentry = desirableentry + 1
            End While
            If Len(temp1) > 0 Then boldranges = Split(temp1, ":")
            desirableentry = UBound(boldranges) - 1
            If Err.Number = 0 Then

                For p = 0 To desirableentry
                    Nos = Split(boldranges(p), ",")
                    text1.SelectionStart = Nos(0)
                    text1.SelectionLength = Nos(1) - Nos(0)
                    text1.SelectionFont = VB6.FontChangeBold(text1.SelectionFont, True)
                Next p
                text1.SelectionStart = 0
            End If
        End If
        ' Err is cleared ahead of each range block, so its Err.Number test sees only errors from
        ' that block.
        Err.Clear()
        desirableentry = InStr(1, temp, "\SubScriptPos", CompareMethod.Text)
        ' Subscript ranges start at character 15, past "\SubScriptPos{", and use the same
        ' start,end: format as \BoldPos. Each range is lowered by a character offset of -10.
        If desirableentry > 0 Then
            p = InStr(desirableentry + 13, temp, "\", CompareMethod.Text) + 1
            temp2str = Mid(temp, desirableentry, p - (desirableentry))
            desirableentry = 15
            While Mid(temp2str, desirableentry, 1) <> "}"
                temp2 = temp2 & Mid(temp2str, desirableentry, 1)
                desirableentry = desirableentry + 1
            End While
            If Len(temp2) > 0 Then subranges = Split(temp2, ":")
            desirableentry = UBound(subranges) - 1
            If Err.Number = 0 Then

                For i = 0 To desirableentry
                    allstr5 = Split(subranges(i), ",")
                    text1.SelectionStart = allstr5(0)
                    text1.SelectionLength = allstr5(1) - allstr5(0)
                    text1.SelectionCharOffset = -10
                Next i
                text1.SelectionStart = 0
            End If
        End If
        Err.Clear()

        desirableentry = InStr(1, temp, "\SuperScriptPos", CompareMethod.Text)
        ' Superscript ranges start at character 17, past "\SuperScriptPos{", and each range is
        ' raised by a character offset of +10.
        If desirableentry > 0 Then
            p = InStr(desirableentry + 13, temp, "\", CompareMethod.Text) + 1
            tempstr3 = Mid(temp, desirableentry, p - (desirableentry))
            desirableentry = 17
            While Mid(tempstr3, desirableentry, 1) <> "}"
                temp3 = temp3 & Mid(tempstr3, desirableentry, 1)
                desirableentry = desirableentry + 1
            End While
            If Len(temp3) > 0 Then allstr6 = Split(temp3, ":")
            desirableentry = UBound(allstr6) - 1
            If Err.Number = 0 Then

                For i = 0 To desirableentry
                    allstr7 = Split(allstr6(i), ",")
                    text1.SelectionStart = allstr7(0)
                    text1.SelectionLength = allstr7(1) - allstr7(0)
                    text1.SelectionCharOffset = 10
                Next i
                text1.SelectionStart = 0
            End If
        End If
        ' The caret goes back to 0 and the offset is reset, so text typed later at the caret is
        ' not raised or lowered.
        text1.SelectionStart = 0
        text1.SelectionCharOffset = 0

        ' Reading starts at character 10, the last letter of the 10-character tag, so temp6 begins
        ' with "s{". Splitting on the brace and taking item 1 leaves only the ranges. newst and
        ' allstr3 are reused here as scratch arrays.
        desirableentry = InStr(1, temp, "\ItalicPos", CompareMethod.Text)
        If desirableentry > 0 Then
            p = InStr(desirableentry + 10, temp, "\", CompareMethod.Text) + 1
            tempstr4 = Mid(temp, desirableentry, p - (desirableentry))
            desirableentry = 10
            While Mid(tempstr4, desirableentry, 1) <> "}"
                temp6 = temp6 & Mid(tempstr4, desirableentry, 1)
                desirableentry = desirableentry + 1
            End While
            newst = Split(temp6, "{")
            temp6 = newst(1)

            Err.Clear()

            If Len(temp6) > 0 Then italicranges = Split(temp6, ":")
            desirableentry = UBound(italicranges) - 1
            If Err.Number = 0 Then

                For k = 0 To desirableentry
                    allstr3 = Split(italicranges(k), ",")
                    text1.SelectionStart = allstr3(0)
                    text1.SelectionLength = allstr3(1) - allstr3(0)
                    text1.SelectionFont = VB6.FontChangeItalic(text1.SelectionFont, True)
                Next k
                text1.SelectionStart = 0
            End If
        End If
        ' \RomePos ranges are read from character 10, past "\RomePos{". When any are present,
        ' rtfarial is set, and each range gets the MS Sans Serif face at its current size.
        desirableentry = InStr(1, temp, "\RomePos", CompareMethod.Text)
        Dim tempstr5 As String = ""
        Dim temp5 As String = ""
        If desirableentry > 0 Then
            p = InStr(desirableentry + 10, temp, "\", CompareMethod.Text) + 1
            tempstr5 = Mid(temp, desirableentry, p - (desirableentry))
            desirableentry = 10
            While Mid(tempstr5, desirableentry, 1) <> "}"
                temp5 = temp5 & Mid(tempstr5, desirableentry, 1)
                desirableentry = desirableentry + 1
            End While
            If Len(temp5) > 0 Then
                romeranges = Split(temp5, ":")
                rtfarial = True
            End If

            Err.Clear()

            desirableentry = UBound(romeranges) - 1

            If Err.Number = 0 Then

                For p = 0 To desirableentry
                    Nos = Split(romeranges(p), ",")
                    text1.SelectionStart = Nos(0)
                    text1.SelectionLength = Nos(1) - Nos(0)
                    text1.SelectionFont = New System.Drawing.Font("MS Sans Serif", text1.SelectionFont.Size)
                Next p
                text1.SelectionStart = 0
            End If
        End If
        ComboClick = True

        ' Column start and column count come from the first headline's \startcolumn and \ncolumn
        ' values.
        txtColStart.Text = Temp1str1
        txtColEnd.Text = w
        If Trim(WhileOpenning) <> "No" Then
        End If
        ' The story is marked unmodified once all controls are filled, so a freshly loaded story
        ' starts with nothing to save.
        NeedsToBeSaved = False
        ' Combo2 is placed 53 units to the right of Label9, Label2 is aligned with it, and both
        ' are then shown.
        Combo2.Left = Label9.Left + 53
        Label2.Left = Combo2.Left
        Combo2.Visible = True
        Label2.Visible = True
        r = 1
        If vLanguageCode = 3 Then
        End If
        ' An indent of 16 with a hanging indent of -16 is applied to the paragraphs in the
        ' selection, which runs from 1 to the end of the text. The selection is then collapsed at
        ' 0.
        text1.SelectionStart = 1
        text1.SelectionLength = Len(text1.Text)
        text1.SelectionIndent = 16
        text1.SelectionHangingIndent = -16
        text1.SelectionStart = 0
        text1.SelectionLength = 0
        fillword()
        Dim tempString As New VB6.FixedLengthString(2)
        ' The font size is the value sgetini returns for SETUP.INI under inipath with "EACX" and
        ' "font", with "14" as the last argument. It is applied to all of text1, and the caret
        ' saved in hh is restored afterwards.
        startstr2 = CInt(sgetini(inipath & "SETUP.INI", "EACX", "font", "14"))
        hh = text1.SelectionStart
        text1.SelectionStart = 0
        text1.SelectionLength = Len(text1.Text)
        text1.SelectionFont = VB6.FontChangeSize(text1.SelectionFont, startstr2)
        text1.SelectionStart = hh
        ' combo2var becomes True only on a load that reaches this point; every early exit leaves
        ' it False.
        combo2var = True


        Exit Sub
' Reached only for errors raised before On Error Resume Next took effect, because that statement
' replaces this handler.
err_renamed:
        MsgBox("da22 An unhandled exception occured because of environmental settings." & Chr(13) & Chr(10) & "ErrDesc: " & Err.Description)
    End Sub


End Class
