' Reads a tagged story file held in a string and toggles which story controls on Deskinchargeform
' are visible. OpenSTYFile takes the file in order: it reads the %StoryInfo section for
' brace-delimited tags, then %StoryFormat for column settings and the headline count, then each
' %HeadlineN section, and finally the %Bodytext matter. It returns the cleaned body text. Each
' method catches its own exceptions, shows them in a message box and passes them to
' getfunction.createLogFile, so callers get Nothing instead of an error.
Partial Public Class functionclass
    ''' <summary>
    ''' Hides the story grid, the viewer and Multitakeframe. Storyassignerresize shows only the
    ''' first two again, so Multitakeframe stays hidden after a hideall followed by a
    ''' Storyassignerresize.
    ''' </summary>
    Public Function hideall()
        Try
            Deskinchargeform.DataGridViewStory.Visible = False
            Deskinchargeform.StoryViewer.Visible = False
            Deskinchargeform.Multitakeframe.Visible = False
        Catch ex As Exception
            MsgBox("functionclass_hideall" & ex.Message)
            getfunction.createLogFile("functionclass_hideall :" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Makes the story grid and viewer visible again and leaves Multitakeframe as it is.
    ''' </summary>
    Public Function Storyassignerresize()
        Try
            Deskinchargeform.DataGridViewStory.Visible = True
            Deskinchargeform.StoryViewer.Visible = True
        Catch ex As Exception
            MsgBox("functionclass_Storyassignerresize" & ex.Message)
            getfunction.createLogFile("functionclass_Storyassignerresize :" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns the body text, "12345" when %Bodytext has no "\Matter{", or Nothing when a required
    ''' marker is missing or an exception is caught. The headline and metadata values are gathered
    ''' only in locals.
    ''' </summary>
    Public Function OpenSTYFile(ByVal StyFile As String)
        Try
            Dim Matter As String = ""
            Dim Cat As String
            Dim SubCat As String
            Dim CategoriesA As String
            Dim SourceA As String
            Dim strtPosbody As Long
            Dim Category As String
            Dim SubCategory As String
            Dim Matt As String = ""
            Dim Version As String
            Dim Source As String
            Dim Keyword As String
            Dim Refrences As String
            Dim priority As String
            Dim Layout As String
            Dim Owner As String
            Dim Template As String = ""
            Dim Author As String
            Dim lines As String
            Dim Columns As String
            Dim LinesPerColumn As String
            Dim headlines As String
            Dim endHdln, hdlnTemplate As Long
            Dim NoOfHdln As Long
            Dim HdlnTemp As String
            Dim HdlnTempates() As String
            Dim HdlnContent() As Object
            Dim HdlnWidth() As Integer
            Dim Hdln() As String
            Dim TempHdln() As String
            Dim newWHdln As Boolean
            Dim HdlnLines() As String
            Dim HdlnNo As String
            Dim strtPosMatter, endpos As Long
            Dim x As Integer
            Dim i As Integer
            Dim TextFromRTF As String

            Dim con As String
            Dim statement As String
            Dim ddlClientName As String
            Dim txtStyleName As String
            Dim txtStyleID As String
            Dim ddlStyleType As String
            Dim txtStyleHeading As String
            Dim HdlnPosStart As Integer

            ' InStr is 1-based and returns 0 when the text is not found, and CompareMethod.Text
            ' makes every marker search case-insensitive.
            strtPosbody = InStr(1, StyFile, "%StoryInfo", CompareMethod.Text)
            If strtPosbody = 0 Then
                Exit Function
            End If

            ' The search starts 10 characters later, which is the length of "%StoryInfo". The
            ' Substring turns the 1-based positions into a 0-based slice that ends just before
            ' %StoryFormat. For example, markers at 5 and 40 give Substring(4, 35), covering
            ' characters 5 to 39.
            endpos = InStr(strtPosbody + 10, StyFile, "%StoryFormat", CompareMethod.Text)
            If endpos = 0 Then
                Exit Function
            End If
            Dim str As String
            str = StyFile.Substring(strtPosbody - 1, endpos - strtPosbody)

            'begining %storyinfo%
            Dim start As Long
            Dim end1 As Long


            ' Each tag is read the same way: find the tag, skip its length including "{", find the
            ' next "}", and take the text between them. For "\KeyWords{abc}" at position 1, start
            ' becomes 11, end1 becomes 14, and Substring(10, 3) gives "abc". A tag with no closing
            ' brace gives a negative length, which throws and ends in the Catch.
            start = InStr(1, str, "\KeyWords{", CompareMethod.Text)
            If start <> 0 Then
                start = start + 10
                end1 = InStr(start, str, "}", CompareMethod.Binary)
                Keyword = str.Substring(start - 1, end1 - start)
            End If
            ' start is reset and every search begins at position 1 of str, so the tags may appear
            ' in any order.
            start = 0

            start = InStr(1, str, "\Refrences{", CompareMethod.Text)
            If start <> 0 Then
                start = start + 11
                end1 = InStr(start, str, "}", CompareMethod.Binary)
                Refrences = str.Substring(start - 1, end1 - start)
            End If

            start = 0
            start = InStr(1, str, "\Priority{", CompareMethod.Text)
            If start <> 0 Then
                start = start + 10
                end1 = InStr(start, str, "}", CompareMethod.Binary)
                priority = str.Substring(start - 1, end1 - start)
            End If

            start = 0
            start = InStr(1, str, "\Owner{", CompareMethod.Text)
            If start <> 0 Then
                start = start + 7
                end1 = InStr(start, str, "}", CompareMethod.Binary)
                Owner = str.Substring(start - 1, end1 - start)
            End If

            start = 0
            start = InStr(1, str, "\Author{", CompareMethod.Text)
            If start <> 0 Then
                start = start + 8
                end1 = InStr(start, str, "}", CompareMethod.Binary)
                Author = str.Substring(start - 1, end1 - start)
            End If
            start = 0
            start = InStr(1, str, "\Categories{", CompareMethod.Text)
            If start <> 0 Then
                start = start + 12
                end1 = InStr(start, str, "}", CompareMethod.Binary)
                CategoriesA = str.Substring(start - 1, end1 - start)
            End If
            start = 0
            start = InStr(1, str, "\Source{", CompareMethod.Text)
            If start <> 0 Then
                start = start + 8
                end1 = InStr(start, str, "}", CompareMethod.Binary)
                SourceA = str.Substring(start - 1, end1 - start)

            End If
            start = 0
            start = InStr(1, str, "\Version{", CompareMethod.Text)
            If start <> 0 Then
                start = start + 9
                end1 = InStr(start, str, "}", CompareMethod.Binary)
                Version = str.Substring(start - 1, end1 - start)

            End If
            start = 0
            ' "\Categories" is 11 characters, so adding 12 also skips the "{". For
            ' "\Categories{news}", start is 13, the brace search begins at 14 and finds 17, and
            ' the result is "news".
            start = InStr(1, str, "\Categories", CompareMethod.Text)
            If start <> 0 Then
                start = start + 12
                end1 = InStr(start + 1, str, "}", CompareMethod.Binary)
                Cat = str.Substring(start - 1, end1 - start)
                Category = Cat
            End If

            ' "\SubCategories" plus its brace is 15 characters.
            start = InStr(1, str, "\SubCategories", CompareMethod.Text)
            If start <> 0 Then
                start = start + 15
                end1 = InStr(start + 1, str, "}", CompareMethod.Binary)
                SubCat = str.Substring(start - 1, end1 - start)


                SubCategory = SubCat
            End If

            ' The offset of 8 skips "\Center" and one more character. Layout is empty when the tag
            ' is absent.
            start = InStr(1, str, "\Center", CompareMethod.Text)
            If start = 0 Then
                Layout = ""
            Else
                start = start + 8
                end1 = InStr(start, str, "}", CompareMethod.Binary)
                Layout = str.Substring(start - 1, end1 - start)

            End If
            'Struc Info

            strtPosbody = InStr(1, StyFile, "%Storyformat", CompareMethod.Text)
            ' This matches "%StoryFormat" as well, because the search ignores case.
            If strtPosbody = 0 Then
                Exit Function
            End If
            ' The slice ends at the next "%" found at least 10 characters on, so str1 stops before
            ' the following section marker.
            endpos = InStr(strtPosbody + 10, StyFile, "%", CompareMethod.Text)
            If endpos = 0 Then
                Exit Function
            End If
            Dim str1 As String
            str1 = StyFile.Substring(strtPosbody - 1, endpos - strtPosbody)
            ' Without a "\columns" tag, Columns defaults to 4. Otherwise Val keeps only the
            ' leading numeric part of the braced text.
            start = InStr(1, str1, "\columns", CompareMethod.Text)
            If start = 0 Then
                Columns = 4
            Else
                start = start + 9
                end1 = InStr(start + 1, str1, "}", CompareMethod.Binary)
                Columns = Val(str1.Substring(start - 1, end1 - start))

            End If
            start = InStr(1, str1, "\LinesPerColumn{", CompareMethod.Text)
            If start <> 0 Then
                start = start + 16
                end1 = InStr(start + 1, str1, "}", CompareMethod.Binary)
                LinesPerColumn = Val(str1.Substring(start - 1, end1 - start))
            End If

            ' Walks from 10 characters after "\Headlines" up to the next "}" and keeps only the
            ' digits. For "\Headlines{3}" the "{" is skipped and HdlnNo becomes "3". If no "}"
            ' follows, Substring runs past the end and throws.
            NoOfHdln = InStr(1, str1, "\Headlines", CompareMethod.Text)
            If NoOfHdln = 0 Then Exit Function
            NoOfHdln = NoOfHdln + 10
            HdlnNo = ""
            Do While str1.Substring(NoOfHdln - 1, 1) <> "}"
                If InStr(1, "1234567890", str1.Substring(NoOfHdln - 1, 1)) > 0 Then HdlnNo = HdlnNo & str1.Substring(NoOfHdln - 1, 1)
                NoOfHdln += 1
            Loop

            ' A count of 3 gives headlines = 4. The arrays are then sized 0 to 4 and the loop
            ' looks for %Headline1 to %Headline4, leaving index 0 unused.
            headlines = Val(HdlnNo)
            headlines = headlines + 1
            ReDim HdlnContent(headlines)
            ReDim Hdln(headlines)
            ReDim HdlnWidth(headlines)
            ReDim HdlnLines(headlines)
            ReDim HdlnTempates(headlines)
            ReDim TempHdln(headlines)

            For HdlnPosStart = 1 To headlines
                ' Each headline marker is searched in the whole file. When it is missing, that
                ' slot keeps its default value.
                NoOfHdln = InStr(1, StyFile, "%Headline" & HdlnPosStart, CompareMethod.Text)
                If NoOfHdln > 0 Then
                    ' Adding 1 makes HdlnSection include the next "%". If no "%" follows, endHdln
                    ' becomes 1, the length is negative, and Substring throws.
                    endHdln = InStr(NoOfHdln + 10, StyFile, "%", CompareMethod.Text) + 1

                    Dim HdlnSection As String = StyFile.Substring(NoOfHdln - 1, endHdln - NoOfHdln)

                    ' "\Template" is 9 characters, so adding 10 skips the "{". The digits found
                    ' before "}" become the headline width.
                    hdlnTemplate = InStr(1, HdlnSection, "\Template", CompareMethod.Text)
                    If hdlnTemplate > 0 Then
                        hdlnTemplate = hdlnTemplate + 10
                        HdlnTemp = ""
                        Do While HdlnSection.Substring(hdlnTemplate - 1, 1) <> "}"
                            If InStr(1, "1234567890", HdlnSection.Substring(hdlnTemplate - 1, 1)) > 0 Then HdlnTemp = HdlnTemp & HdlnSection.Substring(hdlnTemplate - 1, 1)
                            hdlnTemplate += 1
                        Loop
                        HdlnWidth(HdlnPosStart) = HdlnTemp
                    Else
                        HdlnWidth(HdlnPosStart) = 0
                    End If


                    ' hdlnTemplate is 1-based, so the 0-based index hdlnTemplate + 6 skips the six
                    ' characters of "\lines" and the "{". Every character up to "}" is copied, not
                    ' just digits.
                    hdlnTemplate = InStr(1, HdlnSection, "\lines", CompareMethod.Text)
                    If hdlnTemplate > 0 Then
                        Do While HdlnSection.Substring(hdlnTemplate + 6, 1) <> "}"

                            TempHdln(HdlnPosStart) = TempHdln(HdlnPosStart) & HdlnSection.Substring(hdlnTemplate + 6, 1)
                            hdlnTemplate += 1
                        Loop
                    Else
                        TempHdln(HdlnPosStart) = ""
                    End If

                    ' The copy starts at the backslash of "\Matter{" and stops before
                    ' "}EndOfMatter", so the headline text keeps the "\Matter{" prefix. Object
                    ' elements start as Nothing, which & treats as empty.
                    strtPosMatter = InStr(1, HdlnSection, "\Matter{", CompareMethod.Text)
                    endpos = InStr(strtPosMatter + 1, HdlnSection, "}EndOfMatter", CompareMethod.Text)

                    If strtPosMatter > 0 Then
                        Do While strtPosMatter < endpos
                            HdlnContent(HdlnPosStart) = HdlnContent(HdlnPosStart) & HdlnSection.Substring(strtPosMatter - 1, 1)
                            strtPosMatter += 1
                        Loop

                        ' Replace with CompareMethod.Text removes both cases of each code, for
                        ' example "\c" and "\C".
                        HdlnContent(HdlnPosStart) = Replace(HdlnContent(HdlnPosStart), "\c", "", 1, -1, CompareMethod.Text)
                        HdlnContent(HdlnPosStart) = Replace(HdlnContent(HdlnPosStart), "\S", "", 1, -1, CompareMethod.Text)
                        HdlnContent(HdlnPosStart) = Replace(HdlnContent(HdlnPosStart), "\l", "", 1, -1, CompareMethod.Text)
                        HdlnContent(HdlnPosStart) = Replace(HdlnContent(HdlnPosStart), "\B", "", 1, -1, CompareMethod.Text)
                        HdlnContent(HdlnPosStart) = Replace(HdlnContent(HdlnPosStart), "\I", "", 1, -1, CompareMethod.Text)


                    Else
                        HdlnContent(HdlnPosStart) = ""

                    End If

                End If

            Next

            strtPosMatter = InStr(1, StyFile, "%Bodytext", CompareMethod.Text)

            If strtPosMatter > 0 Then
                ' MatterContent runs from %Bodytext to the end of the file.
                Dim MatterContent As String = StyFile.Substring(strtPosMatter - 1, Len(StyFile) - strtPosMatter + 1)

                strtPosMatter = InStr(1, MatterContent, "\Matter{", CompareMethod.Text)


                ' If there is no "}EndOfMatter", the end falls back to ten characters before the
                ' end of MatterContent.
                endpos = InStr(strtPosMatter + 1, MatterContent, "}EndOfMatter", CompareMethod.Text)
                If endpos = 0 Then
                    endpos = Len(MatterContent) - 10
                End If

                If strtPosMatter > 0 Then
                    ' Adding 8 skips "\Matter{", so unlike the headlines the body text does not
                    ' carry the tag.
                    strtPosMatter = strtPosMatter + 8
                    TextFromRTF = ""
                    ' Copies characters one at a time until just before the end position.
                    Do While strtPosMatter < endpos
                        TextFromRTF = TextFromRTF & MatterContent.Substring(strtPosMatter - 1, 1)
                        strtPosMatter += 1
                    Loop

                    ' Remove the non Matter elements from the bodyText.
                    TextFromRTF = Replace(TextFromRTF, "\S", "", 1, -1, CompareMethod.Text)
                    TextFromRTF = Replace(TextFromRTF, "\l", "", 1, -1, CompareMethod.Text)
                    TextFromRTF = Replace(TextFromRTF, "\B", "", 1, -1, CompareMethod.Text)
                    TextFromRTF = Replace(TextFromRTF, "\I", "", 1, -1, CompareMethod.Text)
                    ' "\R" (and "\r") is removed only from the body, not from the headlines.
                    TextFromRTF = Replace(TextFromRTF, "\R", "", 1, -1, CompareMethod.Text)

                    ' This removal is case-sensitive, unlike the others, so only this exact
                    ' spelling is removed from the copied range.
                    TextFromRTF = Replace(TextFromRTF, "}EndOfMatte", "")
                    ' Removes the literal text "<VBCRLF>" and not real line breaks.
                    TextFromRTF = Replace(TextFromRTF, "<VBCRLF>", "", 1, -1, CompareMethod.Text)
                    ' When the first headline is blank, it takes up to 50 characters of the body
                    ' starting at the second character. Mid is 1-based and returns fewer
                    ' characters for a short body.
                    If Trim(HdlnContent(1)) = "" Then
                        HdlnContent(1) = Mid(TextFromRTF, 2, 50)
                    End If
                Else
                    ' This fixed value is returned when %Bodytext exists but has no "\Matter{". If
                    ' %Bodytext itself is missing, TextFromRTF is never set and Nothing is
                    ' returned.
                    TextFromRTF = "12345"
                End If
            End If

            If Trim(HdlnContent(1)) <> "" And Len(Trim(HdlnContent(1))) > 1 Then


            End If
            Return TextFromRTF

        Catch ex As Exception
            ' The message box shows the method name joined straight to the message, while the log
            ' line puts " :" between them.
            MsgBox("functionclass_OpenSTYFile" & ex.Message)
            getfunction.createLogFile("functionclass_OpenSTYFile :" & ex.Message)

        End Try
    End Function

End Class
