' Reads a tagged story document held in one string and loads it into the editor form. The text is
' split into blocks marked %StoryInfo, %StoryFormat, %HeadlineN, \Template{Crosser} and %Bodytext,
' and values are cut out of each block by finding "\Tag{" and the next "}". The body text goes
' into txtstory, headline 1 goes into txttopheading, and headline 2, the first crosser intro and
' the comments become extra controls through makecontrol. Bold, italic and roman ranges are
' applied last, because their offsets index into txtstory.Text. Any exception is shown in a
' message box and logged, and whatever was already loaded onto the form stays there.
Imports IconComboBox
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports Scripting
Partial Public Class editor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Story is the whole document text. InStr and Mid positions are 1-based, while
    ''' String.Substring is 0-based, so every Substring call subtracts one from an InStr result.
    ''' </summary>
    Public Sub OpenSTYFile(ByVal Story As String, ByVal vCategories As String, ByVal vSubCategories As String, ByVal vCenters As String, ByVal vAuthor As String, ByVal vVersion As String, ByVal vSource As String, ByVal vOwner As String, ByVal vDateOfArrival As String, ByVal vStoryCode As String, ByVal vPriority As String, ByVal vKeywords As String, ByVal vLanguageCode As Integer, ByVal centerdd As Integer)
        Try
            ' Errors are handled by the Try/Catch below. This only resets the legacy Err object.
            Err.Clear()

            ' The raw document is kept in save_as_matter before any parsing starts.
            save_as_matter = Story
            Dim STYDoc As String = Story
            Dim ItalicsPos As String
            Dim BoldPos As String
            Dim UnderLinePos As String
            Dim HeadingArray() As String
            Dim BodyTextArray() As String
            Dim ItalicsArray() As String
            Dim BoldArray() As String
            Dim UnderLineArray() As String
            ' Declared as Object so empty slots stay Nothing and can still be concatenated with &
            ' and read with ToString later.
            Dim Matters() As Object
            ' Two slots, 0 and 1, one for each crosser block the intro loop reads.
            Dim Intro() As String = New String(1) {}
            Dim mfrom_as As Long
            Dim mto_as As Long
            Dim findBodyText As Long
            Dim index As Integer
            Dim tempStore As String
            Dim txtattributes As String
            Dim keywords As String
            Dim pos As Long
            Dim pos2 As Long
            Dim refrencess As String
            Dim categories As String
            Dim centers As String
            Dim priority As String
            Dim version As String
            Dim owner As String
            Dim sourse As String
            Dim subcategories As String

            Dim columns As String

            Dim curr_column_cnt As String

            Dim Font_sizevar() As String

            Dim Font_size2var() As String

            Dim stp As Integer
            Dim همInstr1 As Integer
            Dim bodykptext As String
            Dim abcde As String

            Dim subfontsize As Integer
            Dim fontsize As Integer
            Dim font_size_ChkStart As Integer
            Dim font_size_ChkLast As Integer
            Dim subfont_size_ChkStart As Integer
            Dim subfont_size_ChkLast As Integer
            Dim Author As String
            Dim Page_Master As String
            Dim Num_Matters As String
            Dim NTmpVar() As Integer
            Dim bodytext As String
            Dim Comments As String
            Dim Commentsval As String
            Dim Heading As String
            Dim MatterText As String

            ' Story is blanked here, and from this point all parsing reads STYDoc.
            txtattributes = ""
            Story = ""
            Page_Master = ""

            ' CompareMethod.Text makes the marker search case-insensitive. A document without
            ' %StoryInfo is silently ignored.
            stp = InStr(1, STYDoc, "%StoryInfo", CompareMethod.Text)

            If stp = 0 Then Exit Sub

            همInstr1 = InStr(stp + 10, STYDoc, "%StoryFormat", CompareMethod.Text)

            ' The search starts 10 characters on, just past "%StoryInfo". No %StoryFormat after it
            ' also means nothing is loaded.
            If همInstr1 = 0 Then Exit Sub

            ' Holds the info block from "%StoryInfo" up to, but not including, "%StoryFormat".
            ' Example: markers at 1 and 50 give Substring(0, 49), which is positions 1 to 49.
            abcde = STYDoc.Substring(stp - 1, همInstr1 - stp)

            ' Each info tag is read the same way: pos is moved past "\Tag{", pos2 is the next "}",
            ' and the length is pos2 - pos. A tag with no closing brace after it makes that length
            ' negative, so Substring throws and the Catch takes over.
            pos = InStr(1, abcde, "\KeyWords{", CompareMethod.Text)
            If pos <> 0 Then
                pos = pos + 10
                pos2 = InStr(pos, abcde, "}", CompareMethod.Binary)
                keywords = abcde.Substring(pos, pos2 - pos)
            End If

            pos = 0
            pos = InStr(1, abcde, "\Refrences{", CompareMethod.Text)
            If pos <> 0 Then
                pos = pos + 11
                pos2 = InStr(pos, abcde, "}", CompareMethod.Binary)
                refrencess = abcde.Substring(pos - 1, pos2 - pos)
            End If

            pos = 0
            pos = InStr(1, abcde, "\Priority{", CompareMethod.Text)
            If pos <> 0 Then
                pos = pos + 10
                pos2 = InStr(pos, abcde, "}", CompareMethod.Binary)
                priority = abcde.Substring(pos - 1, pos2 - pos)
            End If

            pos = 0
            ' Example: "\Owner{Desk}" at position 1 gives pos 8 (the D) and pos2 12, so
            ' Substring(7, 4) returns "Desk".
            pos = InStr(1, abcde, "\Owner{", CompareMethod.Text)
            If pos <> 0 Then
                pos = pos + 7
                pos2 = InStr(pos, abcde, "}", CompareMethod.Binary)
                owner = abcde.Substring(pos - 1, pos2 - pos)
            End If

            pos = 0
            pos = InStr(1, abcde, "\Author{", CompareMethod.Text)
            If pos <> 0 Then
                pos = pos + 8
                pos2 = InStr(pos, abcde, "}", CompareMethod.Binary)
                Author = abcde.Substring(pos - 1, pos2 - pos)
            End If

            pos = 0
            pos = InStr(1, abcde, "\Categories{", CompareMethod.Text)
            If pos <> 0 Then
                pos = pos + 12
                pos2 = InStr(pos, abcde, "}", CompareMethod.Binary)
                categories = abcde.Substring(pos - 1, pos2 - pos)
            End If

            pos = 0
            pos = InStr(1, abcde, "\Source{", CompareMethod.Text)
            If pos <> 0 Then
                pos = pos + 8
                pos2 = InStr(pos, abcde, "}", CompareMethod.Binary)
                sourse = abcde.Substring(pos - 1, pos2 - pos)
            End If

            pos = 0
            pos = InStr(1, abcde, "\Version{", CompareMethod.Text)
            If pos <> 0 Then
                pos = pos + 9
                pos2 = InStr(pos, abcde, "}", CompareMethod.Binary)
                version = abcde.Substring(pos - 1, pos2 - pos)
            End If

            pos = 0
            ' The brace is not part of the search text, so the +12 step assumes "\Categories{"
            ' follows. The value is copied into vCategories as well as categories.
            pos = InStr(1, abcde, "\Categories", CompareMethod.Text)
            If pos <> 0 Then
                pos = pos + 12
                pos2 = InStr(pos + 1, abcde, "}", CompareMethod.Binary)
                categories = abcde.Substring(pos - 1, pos2 - pos)
                vCategories = categories
            End If
            ' "\SubCategories" is 14 characters, and +15 also skips its opening brace.
            pos = InStr(1, abcde, "\SubCategories", CompareMethod.Text)
            If pos <> 0 Then
                pos = pos + 15
                pos2 = InStr(pos + 1, abcde, "}", CompareMethod.Binary)
                subcategories = abcde.Substring(pos - 1, pos2 - pos)
                vSubCategories = subcategories
            End If
            ' With no center tag, centers is empty. Otherwise +8 skips "\Center" plus one more
            ' character, taken to be "{".
            pos = InStr(1, abcde, "\Center", CompareMethod.Text)
            If pos = 0 Then
                centers = ""
            Else

                pos = pos + 8
                pos2 = InStr(pos, abcde, "}", CompareMethod.Binary)
                centers = abcde.Substring(pos - 1, pos2 - pos)
            End If


            Dim stf As Long

            Dim همInstr3 As Long

            ' The lower-case f still matches "%StoryFormat" because the compare is
            ' case-insensitive. The format block ends at the next "%" after the marker.
            stf = InStr(1, STYDoc, "%Storyformat", CompareMethod.Text)

            If stf = 0 Then Exit Sub

            همInstr3 = InStr(stf + 10, STYDoc, "%", CompareMethod.Text)

            If همInstr3 = 0 Then Exit Sub

            Dim abcd2 As String
            abcd2 = STYDoc.Substring(stf - 1, همInstr3 - stf)

            ' columns is a String, so the default 4 and the Val result are both stored as text.
            pos = InStr(1, abcd2, "\columns", CompareMethod.Text)

            If pos = 0 Then
                columns = 4
            Else

                pos = pos + 9
                pos2 = InStr(pos + 1, abcd2, "}", CompareMethod.Binary)
                columns = Val(abcd2.Substring(pos - 1, pos2 - pos))
            End If

            pos = InStr(1, abcd2, "\LinesPerColumn{", CompareMethod.Text)
            If pos <> 0 Then
                ' Moves past the 16 characters of "\LinesPerColumn{".
                pos = pos + 16
                pos2 = InStr(pos + 1, abcd2, "}", CompareMethod.Binary)
                curr_column_cnt = Val(abcd2.Substring(pos - 1, pos2 - pos))
            End If

            Dim kis As String
            ' The headline count is required. Without "\Headlines" the method stops before any
            ' text reaches the form.
            findBodyText = InStr(1, abcd2, "\Headlines", CompareMethod.Text)
            If findBodyText = 0 Then Exit Sub
            findBodyText = findBodyText + 10

            kis = ""
            ' Scans from the opening brace to the closing one and keeps only the digits. Example:
            ' "\Headlines{3}" gives kis "3", and "{ 12 }" gives "12".
            Do Until abcd2.Substring(findBodyText - 1, 1) = "}"
                If InStr(1, "1234567890", abcd2.Substring(findBodyText - 1, 1), CompareMethod.Binary) > 0 Then
                    kis = kis & abcd2.Substring(findBodyText - 1, 1)
                End If
                findBodyText = findBodyText + 1
            Loop
            Num_Matters = Val(kis)

            ' Num_Matters is text, but the addition converts it to a number. Example: a count of 3
            ' becomes 4, so the loop tries %Headline1 through %Headline4.
            Num_Matters = Num_Matters + 1

            ' The arrays run from 0 to Num_Matters and the loop fills them from 1 upward, so slot
            ' 0 stays empty. Matters(2) is read for the subheading only when Num_Matters is at
            ' least 2, that is "\Headlines" of 1 or more. Otherwise the subheading is skipped.
            ReDim Matters(Num_Matters)
            ReDim BodyTextArray(Num_Matters)
            ReDim NTmpVar(Num_Matters)
            ReDim Font_sizevar(Num_Matters)
            ReDim Font_size2var(Num_Matters)
            ReDim HeadingArray(Num_Matters)

            ' Headlines are looked up by number anywhere in the document. A missing %HeadlineN
            ' leaves that slot Nothing.
            For index = 1 To Num_Matters
                findBodyText = InStr(1, STYDoc, "%Headline" & index, CompareMethod.Text)
                If findBodyText > 0 Then

                    ' The block runs from "%HeadlineN" through the 12 characters of
                    ' "}EndOfMatter". If that terminator is missing, mto_as is 12, the length goes
                    ' negative and Substring throws.
                    mto_as = InStr(findBodyText + 10, STYDoc, "}EndOfMatter", CompareMethod.Text) + 12
                    tempStore = STYDoc.Substring(findBodyText - 1, mto_as - findBodyText)
                    ' "\Template" is 9 characters, so +10 lands past its brace. Only digits are
                    ' kept, so a named template such as "Crosser" gives Val("") = 0.
                    findBodyText = InStr(1, tempStore, "\Template", CompareMethod.Text)
                    If findBodyText > 0 Then


                        findBodyText = findBodyText + 10
                        kis = ""
                        Do Until tempStore.Substring(findBodyText - 1, 1) = "}"
                            If InStr(1, "1234567890", tempStore.Substring(findBodyText - 1, 1), CompareMethod.Binary) > 0 Then
                                kis = kis & tempStore.Substring(findBodyText - 1, 1)
                            End If
                            findBodyText = findBodyText + 1
                        Loop
                        NTmpVar(index) = Val(kis)


                    Else
                        'Custom Template Name if user selected Wrong Category Template name
                        NTmpVar(index) = 0
                    End If

                    ' Mid is 1-based, so the start just after "\FontSize{" needs no correction.
                    ' The match is case-sensitive, and a non-numeric value fails the Integer
                    ' conversion and goes to the Catch. fontsize is not reset for each headline,
                    ' so the last headline that has the tag sets the heading label.
                    font_size_ChkStart = 1
                    font_size_ChkLast = 1
                    If InStr(1, tempStore, "\FontSize{", CompareMethod.Binary) > 0 Then
                        font_size_ChkStart = InStr(1, tempStore, "\FontSize{", CompareMethod.Binary) + Len("\FontSize{")
                        If font_size_ChkStart > 0 Then
                            font_size_ChkLast = InStr(font_size_ChkStart, tempStore, "}", CompareMethod.Binary)
                        End If
                        If font_size_ChkLast > 0 Then
                            fontsize = Mid(tempStore, font_size_ChkStart, font_size_ChkLast - font_size_ChkStart)
                        End If
                        fontsize = CInt(fontsize)

                    End If


                    ' Same extraction as the font size, for "\SubFontSize{". As with fontsize, the
                    ' last headline that has the tag wins.
                    subfont_size_ChkStart = 1
                    subfont_size_ChkLast = 1
                    If InStr(1, tempStore, "\SubFontSize{", CompareMethod.Binary) > 0 Then
                        subfont_size_ChkStart = InStr(1, tempStore, "\SubFontSize{", CompareMethod.Binary) + Len("\SubFontSize{")
                        If font_size_ChkStart > 0 Then
                            subfont_size_ChkLast = InStr(subfont_size_ChkStart, tempStore, "}", CompareMethod.Binary)
                        End If
                        If subfont_size_ChkLast > 0 Then
                            subfontsize = Mid(tempStore, subfont_size_ChkStart, subfont_size_ChkLast - subfont_size_ChkStart)
                        End If
                        subfontsize = CInt(subfontsize)

                    End If

                    ' findBodyText is the 1-based position of the backslash, so the 0-based index
                    ' findBodyText + 6 is the first character after "\lines{". Characters are
                    ' collected up to the closing brace.
                    findBodyText = InStr(1, tempStore, "\lines", CompareMethod.Text)

                    If findBodyText > 0 Then
                        Do Until tempStore.Substring(findBodyText + 6, 1) = "}"
                            HeadingArray(index) = HeadingArray(index) & tempStore.Substring(findBodyText + 6, 1)
                            findBodyText = findBodyText + 1
                        Loop
                    Else
                        HeadingArray(index) = ""
                    End If

                    ' Copying starts at the backslash of "\Matter{" and stops before the "}" of
                    ' "}EndOfMatter", so each entry keeps the "\Matter{" prefix. The top heading
                    ' and sub heading code later skips past that brace.
                    findBodyText = InStr(1, tempStore, "\Matter{", CompareMethod.Text)
                    mfrom_as = InStr(findBodyText + 1, tempStore, "}EndOfMatter", CompareMethod.Text)
                    If findBodyText > 0 Then
                        Do Until findBodyText >= mfrom_as
                            Matters(index) = Matters(index) & tempStore.Substring(findBodyText - 1, 1)
                            findBodyText = findBodyText + 1
                        Loop


                        ' Remove column cross tags from the body copied from a cross document
                        Matters(index) = Replace(Matters(index), "\c", "", 1, -1, CompareMethod.Text)
                        Matters(index) = Replace(Matters(index), "\S", "", 1, -1, CompareMethod.Text)
                        Matters(index) = Replace(Matters(index), "\l", "", 1, -1, CompareMethod.Text)

                        Matters(index) = Replace(Matters(index), "\B", "", 1, -1, CompareMethod.Text)
                        Matters(index) = Replace(Matters(index), "\I", "", 1, -1, CompareMethod.Text)
                    Else
                        Matters(index) = ""
                    End If
                End If
            Next

            ' JJ picks the Intro slot. The loop leaves once JJ passes 1, so at most two crosser
            ' blocks are read.
            Dim JJ As Integer
            JJ = 0



            Dim jj_mto_as As Integer
            jj_mto_as = 1
            ' Both variables start at the first "\Template{Crosser}". jj_mto_as controls the loop,
            ' and findBodyText marks the block to read. At the end of each pass, both move to the
            ' next occurrence.
            findBodyText = InStr(1, STYDoc, "\Template{Crosser}", CompareMethod.Text)

            jj_mto_as = InStr(jj_mto_as, STYDoc, "\Template{Crosser}", CompareMethod.Text)


            Do While jj_mto_as > 0

                If findBodyText > 0 Then
                    mto_as = InStr(findBodyText + 10, STYDoc, "}EndOfMatter", CompareMethod.Text) + 12
                    ' Mid is 1-based, so the block from the crosser tag through "}EndOfMatter" is
                    ' cut without the -1 needed by Substring.
                    tempStore = Mid(STYDoc, findBodyText, mto_as - findBodyText)
                    findBodyText = InStr(1, tempStore, "\Matter{", CompareMethod.Text)

                    mfrom_as = InStr(findBodyText + 1, tempStore, "}EndOfMatter", CompareMethod.Text)
                    If findBodyText > 0 Then
                        ' Unlike the headline matters, +8 skips "\Matter{", so the intro holds
                        ' only its text.
                        findBodyText = findBodyText + 8
                        Do Until findBodyText >= mfrom_as
                            Intro(JJ) = Intro(JJ) & Mid(tempStore, findBodyText, 1)
                            findBodyText = findBodyText + 1
                        Loop

                        ' Remove column cross tags from the introduction copied from a cross document
                        Intro(JJ) = Replace(Intro(JJ), "\c", "", 1, -1, CompareMethod.Text)
                        Intro(JJ) = Replace(Intro(JJ), "\S", "", 1, -1, CompareMethod.Text)
                        Intro(JJ) = Replace(Intro(JJ), "\l", "", 1, -1, CompareMethod.Text)
                    Else
                        Intro(JJ) = ""
                    End If
                End If

                findBodyText = InStr(jj_mto_as + 1, STYDoc, "\Template{Crosser}", CompareMethod.Text)

                jj_mto_as = InStr(jj_mto_as + 1, STYDoc, "\Template{Crosser}", CompareMethod.Text)

                JJ += 1
                If JJ > 1 Then Exit Do
            Loop

            ' Body text, comments and a fallback top heading all come from the %Bodytext section.
            findBodyText = InStr(1, STYDoc, "%Bodytext", CompareMethod.Text)

            If findBodyText > 0 Then
                ' Takes the tail of the document from the marker to the end. Example: length 100
                ' and marker at 60 gives Substring(59, 41), which is positions 60 to 100.
                bodykptext = STYDoc.Substring(findBodyText - 1, Len(STYDoc) - findBodyText + 1)
                findBodyText = InStr(1, bodykptext, "\Matter{", CompareMethod.Text)

                mto_as = InStr(findBodyText + 1, bodykptext, "}EndOfMatter", CompareMethod.Text)
                ' With no "}EndOfMatter" terminator, copying stops 10 characters before the end of
                ' the tail.
                If mto_as = 0 Then mto_as = Len(bodykptext) - 10

                If findBodyText > 0 Then
                    ' Skips the 8 characters of "\Matter{" so the body starts at its first real
                    ' character.
                    findBodyText = findBodyText + 8
                    bodytext = ""
                    Do Until findBodyText >= mto_as
                        bodytext = bodytext & bodykptext.Substring(findBodyText - 1, 1)
                        findBodyText = findBodyText + 1
                    Loop
                    ' Remove column cross tags from the body text copied from a cross document
                    bodytext = Replace(bodytext, "\S", "", 1, -1, CompareMethod.Text)
                    bodytext = Replace(bodytext, "\l", "", 1, -1, CompareMethod.Text)
                    bodytext = Replace(bodytext, "\B", "", 1, -1, CompareMethod.Text)
                    bodytext = Replace(bodytext, "\I", "", 1, -1, CompareMethod.Text)
                    bodytext = Replace(bodytext, "\R", "", 1, -1, CompareMethod.Text)

                    bodytext = Replace(bodytext, "}EndOfMatte", "")
                    ' "<VBCRLF>" markers are deleted outright, not turned into line breaks.
                    bodytext = Replace(bodytext, "<VBCRLF>", "", 1, -1, CompareMethod.Text)

                    ' If headline 1 had no matter, characters 2 to 51 of the body (at most 50) are
                    ' used as the top heading source.
                    If Trim(Matters(1)) = "" Then
                        Matters(1) = Mid(bodytext, 2, 50)
                    End If

                    ' This search is case-sensitive, so only upper-case "\COMMENTS{" is found.
                    findBodyText = InStr(1, bodykptext, "\COMMENTS{", CompareMethod.Binary)

                    If findBodyText <> 0 Then
                        mto_as = InStr(findBodyText + 1, bodykptext, "}EndOfMatter", CompareMethod.Text)
                        ' Example: the tag at 1 and "}EndOfMatter" at 20 give start 11 and length
                        ' 10, which is positions 11 to 20. That takes in the closing brace, which
                        ' is stripped below.
                        Comments = Trim(Mid(bodykptext, findBodyText + 10, mto_as - findBodyText - 9))
                    End If
                    Commentsval = Comments
                    Commentsval = Replace(Commentsval, "\S", "", 1, -1, CompareMethod.Text)
                    Commentsval = Replace(Commentsval, "\l", "", 1, -1, CompareMethod.Text)
                    Commentsval = Replace(Commentsval, "\B", "", 1, -1, CompareMethod.Text)
                    Commentsval = Replace(Commentsval, "\I", "", 1, -1, CompareMethod.Text)
                    Commentsval = Replace(Commentsval, "\R", "", 1, -1, CompareMethod.Text)
                    Commentsval = Replace(Commentsval, "}", "")
                    Commentsval = Replace(Commentsval, "<VBCRLF>", "", 1, -1, CompareMethod.Text)
                Else
                    bodytext = ""
                End If
            End If

            ' The top heading is everything after the first "{". Example: "\Matter{Budget passed"
            ' has the brace at 8, so the heading is "Budget passed". With no brace InStr gives 0
            ' and the whole trimmed text is used.
            If Trim(Matters(1)) <> "" And Len(Trim(Matters(1))) > 1 Then
                Page_Master = Trim(Mid(Trim(Matters(1)), InStr(Trim(Matters(1)), "{", CompareMethod.Binary) + 1, Len(Trim(Matters(1)))))
            End If

            MatterText = bodytext

            ' The text must be in place before the style ranges below, because their offsets index
            ' into it.
            txtstory.Text = MatterText
            txttopheading.Text = Page_Master

            ' Shown only when some headline had a non-zero "\FontSize".
            If Not (fontsize = 0) Then
                lblhead.Text = "Heading-" & fontsize

            End If
            ' Headline 2's matter becomes the sub heading. Its own "\Matter{" puts "Matter" at
            ' position 2, so searching from 3 looks for a further occurrence. The text is taken
            ' two characters past the "{" that follows the last "Matter" found. Example: "\Matter{
            ' Rain" has the brace at 8, so the heading starts at 10 and is "Rain".
            If UBound(Matters) >= 2 AndAlso Not String.IsNullOrEmpty(Matters(2)) Then
                If Not (Matters(2).ToString.Trim = "") Then
                    If InStr(1, Matters(2).ToString, "Matter", CompareMethod.Binary) Then

                        Dim mattermaster As Integer = InStr(3, Matters(2).ToString, "Matter", CompareMethod.Binary)
                        If mattermaster > 0 Then
                            Dim mattermaster2 As Integer = InStr(mattermaster + 3, Matters(2).ToString, "Matter", CompareMethod.Binary)
                            If mattermaster2 > 0 Then
                                Heading = Mid(Trim(Matters(2)), InStr(mattermaster2 + 3, Matters(2), "{", CompareMethod.Binary) + 2, Len(Trim(Matters(2))))

                            Else
                                Heading = Mid(Trim(Matters(2)), InStr(mattermaster + 3, Matters(2), "{", CompareMethod.Binary) + 2, Len(Trim(Matters(2))))
                            End If

                        Else
                            Heading = Mid(Trim(Matters(2)), InStr(3, Matters(2), "{", CompareMethod.Binary) + 2, Len(Trim(Matters(2))))
                        End If

                    Else
                        Heading = Matters(2).ToString

                    End If

                    ' The size text is written only if a label named "Lbl_Sub Heading" is found
                    ' anywhere under the form. Otherwise it is skipped.
                    makecontrol("Sub Heading", Heading)
                    If Not (subfontsize = 0) Then

                        Dim foundControls() As Control = Me.Controls.Find("Lbl_Sub Heading", True)

                        If foundControls.Length > 0 Then
                            Dim tb As Label = CType(foundControls(0), Label)
                            tb.Text = "Sub Heading-" & subfontsize
                        End If

                    End If
                End If
            End If
            SplitContainer2.Panel2.HorizontalScroll.Visible = False
            SplitContainer2.Panel2.VerticalScroll.Enabled = False
            ' Only the first crosser intro is shown, and only when it holds more than whitespace.
            If Not String.IsNullOrEmpty(Intro(0)) Then
                If Not (Intro(0).ToString.Trim = "") Then
                    makecontrol("Intro", Intro(0).ToString)
                End If
            End If
            If Not String.IsNullOrEmpty(Commentsval) Then
                If Not (Commentsval.ToString.Trim = "") Then
                    makecontrol("Comment", Commentsval.ToString)
                End If
            End If

            ' "\BoldPos{" is 9 characters, so reading starts at position 10 of the cut. The cut
            ' ends just after the next backslash, which must come after the value's closing brace.
            findBodyText = InStr(1, STYDoc, "\BoldPos", CompareMethod.Text)

            If findBodyText > 0 Then
                mto_as = InStr(findBodyText + 10, STYDoc, "\", CompareMethod.Text) + 1
                tempStore = Mid(STYDoc, findBodyText, mto_as - findBodyText)
                findBodyText = 10
                Do Until Mid(tempStore, findBodyText, 1) = "}"
                    BoldPos = BoldPos & Mid(tempStore, findBodyText, 1)
                    findBodyText = findBodyText + 1
                Loop

                If BoldPos <> Nothing Then
                    If Len(BoldPos) > 0 Then
                        ' The value is a list of "start,end:" pairs. Example: "0,5:10,14:" splits
                        ' into "0,5", "10,14" and "", with UBound 2. The loop runs 0 to 1, bolding
                        ' characters 0 to 4 and 10 to 13. A last pair with no trailing colon is
                        ' not applied.
                        BoldArray = Split(BoldPos, ":", -1, CompareMethod.Binary)
                    End If
                    findBodyText = UBound(BoldArray) - 1
                    For index = 0 To findBodyText
                        Dim Numbers() As String
                        Numbers = Split(BoldArray(index), ",", -1, CompareMethod.Binary)
                        txtstory.SelectionStart = Numbers(0)
                        txtstory.SelectionLength = Numbers(1) - Numbers(0)
                        ' The new font keeps the selection's family and the box's base size but
                        ' has only the Bold style.
                        txtstory.SelectionFont = New System.Drawing.Font(txtstory.SelectionFont.FontFamily, txtstory.Font.Size, FontStyle.Bold)
                    Next

                    ' Moves the caret back to the start of the text once the ranges are styled.
                    txtstory.SelectionStart = 0
                End If
            End If

            findBodyText = InStr(1, STYDoc, "\ItalicPos", CompareMethod.Text)

            If findBodyText > 0 Then
                mto_as = InStr(findBodyText + 10, STYDoc, "\", CompareMethod.Text) + 1
                tempStore = Mid(STYDoc, findBodyText, mto_as - findBodyText)
                ' "\ItalicPos{" is 11 characters, so the value starts at position 12. The
                ' "start,end:" format is the same as for bold.
                findBodyText = 12
                Do Until Mid(tempStore, findBodyText, 1) = "}"
                    ItalicsPos = ItalicsPos & Mid(tempStore, findBodyText, 1)
                    findBodyText = findBodyText + 1
                Loop

                If ItalicsPos <> Nothing Then
                    If Len(ItalicsPos) > 0 Then
                        ItalicsArray = Split(ItalicsPos, ":", -1, CompareMethod.Binary)
                    End If
                    findBodyText = UBound(ItalicsArray) - 1
                    For index = 0 To findBodyText
                        Dim Numbers() As String

                        Numbers = Split(ItalicsArray(index), ",", -1, CompareMethod.Binary)
                        txtstory.SelectionStart = Numbers(0)
                        txtstory.SelectionLength = Numbers(1) - Numbers(0)
                        ' The new font carries only the Italic style, so a range that is also bold
                        ' ends up italic only.
                        txtstory.SelectionFont = New System.Drawing.Font(txtstory.SelectionFont.FontFamily, txtstory.Font.Size, FontStyle.Italic)
                    Next

                    txtstory.SelectionStart = 0
                End If
            End If


            ' "\RomePos{" is 9 characters, like the bold tag. These ranges are applied last and
            ' reset to regular style in englishfont at englishfontsize, which clears any bold or
            ' italic styling on them.
            findBodyText = InStr(1, STYDoc, "\RomePos", CompareMethod.Text)

            If findBodyText > 0 Then
                mto_as = InStr(findBodyText + 10, STYDoc, "\", CompareMethod.Text) + 1
                tempStore = Mid(STYDoc, findBodyText, mto_as - findBodyText)
                findBodyText = 10
                Do Until Mid(tempStore, findBodyText, 1) = "}"
                    UnderLinePos = UnderLinePos & Mid(tempStore, findBodyText, 1)
                    findBodyText = findBodyText + 1
                Loop

                If UnderLinePos <> Nothing Then
                    If Len(UnderLinePos) > 0 Then
                        UnderLineArray = Split(UnderLinePos, ":", -1, CompareMethod.Binary)
                    End If
                    findBodyText = UBound(UnderLineArray) - 1
                    For index = 0 To findBodyText
                        Dim Numbers() As String
                        Numbers = Split(UnderLineArray(index), ",", -1, CompareMethod.Binary)
                        txtstory.SelectionStart = Numbers(0)
                        txtstory.SelectionLength = Numbers(1) - Numbers(0)
                        txtstory.SelectionFont = New System.Drawing.Font(englishfont, englishfontsize, FontStyle.Regular)
                    Next

                    txtstory.SelectionStart = 0
                End If
            End If



        Catch ex As Exception
            ' The message and the log entry share the same prefix. Anything already placed on the
            ' form before the failure stays as it is.
            MsgBox("editor_OpenSTYFile :" & ex.Message)
            Call createLogFile("editor_OpenSTYFile :" & ex.Message)

        End Try

    End Sub


End Class
