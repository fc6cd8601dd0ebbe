' Loads a tagged story text into the editor form. It requires %StoryInfo, a later %StoryFormat and
' a \Headlines count. It then reads \Name{value} metadata and format settings, and takes headline,
' crosser and body text from their \Matter{ ... }EndOfMatter blocks. The body goes into txtstory
' and the first headline into txttopheading, while the second headline, first crosser and body
' comments go to makecontrol. Stored character ranges are then applied to the text already placed
' in txtstory as bold, colour, italic and roman formatting. Any exception is shown in a message
' box and logged, and whatever was filled before it stays in the form.
Imports System.Data.OleDb
Imports WindowsControlLibrary1.Ionic.Zip
Imports System.Net.Mail
Imports System.Net
Imports Convertquery
Imports RichTextBoxPrintCtrl2
Imports CallProcess
Imports UNOLibs.Utilities
Imports testopratingsysytem


Partial Public Class editortv
    Inherits System.Windows.Forms.Form

    Public Sub OpenSTYFile(ByVal Story As String, ByVal vCategories As String, ByVal vSubCategories As String, ByVal vCenters As String, ByVal vAuthor As String, ByVal vVersion As String, ByVal vSource As String, ByVal vOwner As String, ByVal vDateOfArrival As String, ByVal vStoryCode As String, ByVal vPriority As String, ByVal vKeywords As String, ByVal vLanguageCode As Integer, ByVal centerdd As Integer)
        Try
            Dim hkwords, intro, STR As String
            Dim HC1, HCGZ As String
            Dim Bodytext, Comment As String
            Dim Crossers(1), Template, MatterStartPos, HdStr As String
            Dim StartPos As Integer
            Dim ii As Integer
            Dim BoldPosStr As String
            Dim tmpstr As String
            Dim GreenPosStr As String
            Dim tmpPosstr As String
            Dim ItalicPosStr As String

            Dim BoldPosarr() As String
            Dim ItalicPosarr() As String
            Dim TmpSptArr() As String

            Dim RomePos As String
            Dim ItalicPosition As String
            Dim RomePosArr() As String

            Dim Story1 As String
            Dim TmpSubHead As String
            Dim RefrenceStr, PriorityStr, OwnerStr, AuthorStr, CategoriesStr, SourceStr, VersionStr As String
            Dim CategoryName, CategoryText, SubCategoryText, CenterStr, endpoint As String
            Dim HeadlineEndPos As Long

            Dim hkwords1 As String
            Err.Clear()

            ' The raw story is stored in save_as_matter before any check, so it is kept even when
            ' one of the early Exit Sub paths below returns without filling the editor.
            save_as_matter = Story

            Dim vMenu As String
            Dim TitleAlign As String
            ' All parsing below reads Story1; the Story parameter is blanked here and not read
            ' again in this method.
            Story1 = Story
            hkwords1 = ""
            Story = ""
            TitleAlign = ""


            ' InStr positions are 1-based and 0 means not found; every Substring call below
            ' subtracts 1 to turn such a position into a 0-based index, while Mid takes it as it
            ' is.
            StartPos = InStr(1, Story1, "%StoryInfo", vbTextCompare)
            If StartPos = 0 Then
                Exit Sub
            End If

            ' The search starts ten characters past %StoryInfo; without a %StoryFormat after it
            ' nothing is loaded.
            Dim EndPos As Integer = InStr(StartPos + 10, Story1, "%StoryFormat", vbTextCompare)
            If EndPos = 0 Then
                Exit Sub
            End If

            ' desscriptionstr runs from the % of %StoryInfo up to, but not including, the % of
            ' %StoryFormat; StartPos 1 and EndPos 50 give the 49 characters at positions 1 to 49.
            Dim desscriptionstr As String = Story1.Substring(StartPos - 1, EndPos - StartPos)

            ' Each metadata field has the form \Name{value}: the tag is matched case-insensitively
            ' and the value ends at the first "}" after it, compared exactly.
            Dim KeyWords As Long = InStr(1, desscriptionstr, "\KeyWords{", vbTextCompare)
            If KeyWords <> 0 Then
                KeyWords = KeyWords + 10
                Dim t As Long = InStr(KeyWords, desscriptionstr, "}", vbBinaryCompare)
                hkwords = desscriptionstr.Substring(KeyWords, t - KeyWords)
            End If

            Dim reference1 As Long = 0
            reference1 = InStr(1, desscriptionstr, "\Refrences{", vbTextCompare)
            If reference1 <> 0 Then
                reference1 = reference1 + 11
                Dim t As Long = InStr(reference1, desscriptionstr, "}", vbBinaryCompare)
                RefrenceStr = desscriptionstr.Substring(reference1 - 1, t - reference1)
            End If

            Dim Priority1 As Long = 0
            Priority1 = InStr(1, desscriptionstr, "\Priority{", vbTextCompare)
            If Priority1 <> 0 Then
                ' Adding the tag length (10 for "\Priority{") lands on the value's first
                ' character, so "\Priority{5}" at position 1 gives value position 11, closing
                ' brace 12 and Substring(10, 1), which returns "5".
                Priority1 = Priority1 + 10
                Dim t As Long = InStr(Priority1, desscriptionstr, "}", vbBinaryCompare)
                PriorityStr = desscriptionstr.Substring(Priority1 - 1, t - Priority1)
            End If

            Dim owner1 As Long = 0
            owner1 = InStr(1, desscriptionstr, "\Owner{", vbTextCompare)
            If owner1 <> 0 Then
                owner1 = owner1 + 7
                Dim t As Long = InStr(owner1, desscriptionstr, "}", vbBinaryCompare)
                OwnerStr = desscriptionstr.Substring(owner1 - 1, t - owner1)
            End If

            Dim author1 As Long = 0
            author1 = InStr(1, desscriptionstr, "\Author{", vbTextCompare)
            If author1 <> 0 Then
                author1 = author1 + 8
                Dim t As Long = InStr(author1, desscriptionstr, "}", vbBinaryCompare)
                AuthorStr = desscriptionstr.Substring(author1 - 1, t - author1)
            End If

            Dim cat1 As Long = 0
            cat1 = InStr(1, desscriptionstr, "\Categories{", vbTextCompare)
            If cat1 <> 0 Then
                cat1 = cat1 + 12
                Dim t As Long = InStr(cat1, desscriptionstr, "}", vbBinaryCompare)
                CategoriesStr = desscriptionstr.Substring(cat1 - 1, t - cat1)
            End If

            Dim source1 As Long = 0
            source1 = InStr(1, desscriptionstr, "\Source{", vbTextCompare)
            If source1 <> 0 Then
                source1 = source1 + 8
                Dim t As Long = InStr(source1, desscriptionstr, "}", vbBinaryCompare)
                SourceStr = desscriptionstr.Substring(source1 - 1, t - source1)
            End If

            Dim version1 As Long = 0
            version1 = InStr(1, desscriptionstr, "\Version{", vbTextCompare)
            If version1 <> 0 Then
                version1 = version1 + 9
                Dim t As Long = InStr(version1, desscriptionstr, "}", vbBinaryCompare)
                VersionStr = desscriptionstr.Substring(version1 - 1, t - version1)
            End If

            Dim category As Long = 0
            ' "\Categories" is matched here without its brace; adding 12 assumes a "{" follows, so
            ' the value is read from the same position as the \Categories{ lookup above.
            category = InStr(1, desscriptionstr, "\Categories", vbTextCompare)
            If category <> 0 Then
                category = category + 12
                Dim t As Long = InStr(category + 1, desscriptionstr, "}", vbBinaryCompare)
                CategoryName = desscriptionstr.Substring(category - 1, t - category)
                CategoryText = CategoryName
            End If

            ' "\SubCategories" is 14 characters, so +15 steps past the "{" that is assumed to
            ' follow it.
            Dim SubcatStr As Long = InStr(1, desscriptionstr, "\SubCategories", vbTextCompare)
            If SubcatStr <> 0 Then
                SubcatStr = SubcatStr + 15
                Dim t As Long = InStr(SubcatStr + 1, desscriptionstr, "}", vbBinaryCompare)
                Dim tempSubcat As String = desscriptionstr.Substring(SubcatStr - 1, t - SubcatStr)
                SubCategoryText = tempSubcat
            End If


            ' Without a \Center tag CenterStr is empty; otherwise +8 steps over "\Center" and the
            ' character after it.
            Dim Center As Long = InStr(1, desscriptionstr, "\Center", vbTextCompare)
            If Center = 0 Then
                CenterStr = ""
            Else
                Center = Center + 8
                Dim t As Long = InStr(Center, desscriptionstr, "}", vbBinaryCompare)
                CenterStr = desscriptionstr.Substring(Center - 1, t - Center)
            End If

            'Story Format
            Dim StartPosofStoryFormat As Long


            Dim EndPosofStoryForat As Long

            ' The format section is looked up again case-insensitively and runs up to, but not
            ' including, the next "%" found ten or more characters after its start.
            StartPosofStoryFormat = InStr(1, Story1, "%Storyformat", vbTextCompare)
            If StartPosofStoryFormat = 0 Then
                Exit Sub
            End If

            Dim desscriptionStoryformatstr1 As String
            EndPosofStoryForat = InStr(StartPosofStoryFormat + 10, Story1, "%", vbTextCompare)
            If EndPosofStoryForat = 0 Then
                Exit Sub
            Else
                desscriptionStoryformatstr1 = Story1.Substring(StartPosofStoryFormat - 1, EndPosofStoryForat - StartPosofStoryFormat)

            End If
            'Columns
            Dim ColStartpos As Long = InStr(1, desscriptionStoryformatstr1, "\columns", vbTextCompare)
            Dim TotalNumberofCols As String

            ' Without \columns the count defaults to 4; otherwise Val reads the text after
            ' "\columns{", so "\columns{3}" gives 3 and a non-numeric value gives 0, stored as
            ' text in this String.
            If ColStartpos = 0 Then
                TotalNumberofCols = 4
            Else
                Dim t As Long
                ColStartpos = ColStartpos + 9
                t = InStr(ColStartpos + 1, desscriptionStoryformatstr1, "}", vbBinaryCompare)
                TotalNumberofCols = Val(desscriptionStoryformatstr1.Substring(ColStartpos - 1, t - ColStartpos))
            End If

            'LinesPerColumn 
            Dim linesPerColPos As Long = InStr(1, desscriptionStoryformatstr1, "\LinesPerColumn{", vbTextCompare)
            Dim LinesPerColumn As String
            ' A nonzero Long counts as True here; without the tag LinesPerColumn stays unset.
            If linesPerColPos Then
                Dim t As Long
                linesPerColPos = linesPerColPos + 16
                t = InStr(linesPerColPos + 1, desscriptionStoryformatstr1, "}", vbBinaryCompare)
                LinesPerColumn = Val(desscriptionStoryformatstr1.Substring(linesPerColPos - 1, t - linesPerColPos))
            End If

            ' \Headlines is required; without it the method returns before anything is shown.
            Dim Headlines As Long = InStr(1, desscriptionStoryformatstr1, "\Headlines", vbTextCompare)

            If Headlines = 0 Then
                Exit Sub
            End If

            ' +10 lands on the "{" itself, and the loop below keeps only digits up to the closing
            ' "}", so "\Headlines{2}" and "\Headlines{ 2 }" both give "2". If the format section
            ' has no "}" after the tag, Substring runs past its end and throws into the Catch.
            Headlines += 10

            Dim totalNumberofHeads As String = ""
            While Not (desscriptionStoryformatstr1.Substring(Headlines - 1, 1) = "}")

                If InStr(1, "1234567890", desscriptionStoryformatstr1.Substring(Headlines - 1, 1), vbBinaryCompare) > 0 Then
                    totalNumberofHeads = totalNumberofHeads & desscriptionStoryformatstr1.Substring(Headlines - 1, 1)
                End If

                Headlines += 1
            End While
            ' Despite its name, this holds the headline count plus one, and the arrays are sized
            ' to it. "\Headlines{2}" gives 3, four slots (0 to 3) and a search for %Headline1 to
            ' %Headline3. Ha(2) is read further down only when it exists, so a count of 0, which
            ' leaves only slots 0 and 1, skips the subheading.
            Dim DateOfArrival As String
            DateOfArrival = Val(totalNumberofHeads)
            DateOfArrival += 1
            Dim Ha(DateOfArrival) As Object
            Dim Hc(DateOfArrival) As String
            Dim HCtemplate(DateOfArrival) As Integer
            Dim Maxline(DateOfArrival) As String
            Dim Matter(DateOfArrival) As String

            Dim HCline1(DateOfArrival) As String
            Dim x As Integer
            ' Headline x is stored at index x, so slot 0 of each array is left unfilled; a missing
            ' %Headline block leaves that headline's slots unset.
            For x = 1 To DateOfArrival
                Headlines = InStr(1, Story1, "%Headline" & x, vbTextCompare)
                If Headlines > 0 Then
                    ' HdStr runs from %Headline through the next "%" found ten or more characters
                    ' on, that "%" included: a start at 100 with the next "%" at 150 gives 150 + 1
                    ' - 100 = 51 characters. With no later "%" the length is negative and
                    ' Substring throws into the Catch.
                    HdStr = Story1.Substring(Headlines - 1, InStr(Headlines + 10, Story1, "%", vbTextCompare) + 1 - Headlines)
                    Dim HdStrTemp As String
                    HdStrTemp = HdStr

                    Headlines = InStr(1, HdStrTemp, "\Template", vbTextCompare)
                    If Headlines > 0 Then
                        ' "\Template{" is 10 characters, so +10 is the first value character; only
                        ' digits are kept, and Val turns them into the template number, which is 0
                        ' when there are none.
                        Headlines = Headlines + 10
                        Dim headline1 As String
                        headline1 = ""
                        While Not (HdStrTemp.Substring(Headlines - 1, 1) = "}")
                            If InStr(1, "1234567890", HdStrTemp.Substring(Headlines - 1, 1), vbBinaryCompare) > 0 Then
                                headline1 = headline1 & HdStrTemp.Substring(Headlines - 1, 1)
                            End If
                            Headlines = Headlines + 1
                        End While

                        HCtemplate(x) = Val(headline1)
                    Else
                        HCtemplate(x) = 0
                    End If
                    Headlines = InStr(1, HdStrTemp, "\lines", vbTextCompare)
                    If Headlines > 0 Then
                        ' Substring(Headlines + 6) reads 1-based position Headlines + 7, the first
                        ' character after "\lines{"; every character up to "}" is kept, digits or
                        ' not, so "\lines{3}" gives "3".
                        While Not (HdStrTemp.Substring(Headlines + 6, 1) = "}")
                            HCline1(x) = HCline1(x) & HdStrTemp.Substring(Headlines + 6, 1)
                            Headlines = Headlines + 1
                        End While
                    Else
                        HCline1(x) = ""
                    End If

                    ' The end marker is searched even when "\Matter{" is absent, but it is used
                    ' only when the tag is present.
                    Headlines = InStr(1, HdStrTemp, "\Matter{", vbTextCompare)
                    HeadlineEndPos = InStr(Headlines + 1, HdStrTemp, "}EndOfMatter", vbTextCompare)

                    If Headlines > 0 Then
                        ' Copying starts at the backslash, so Ha(x) keeps its "\Matter{" prefix;
                        ' the title and subheading steps below rely on this and read past a "{".
                        ' Without a "}EndOfMatter" after the tag the loop copies nothing.
                        While Headlines < HeadlineEndPos
                            Ha(x) = Ha(x) & HdStrTemp.Substring(Headlines - 1, 1)
                            Headlines = Headlines + 1
                        End While

                        ' These replacements are case-insensitive, so "\C", "\s", "\L", "\b" and
                        ' "\i" are removed too, wherever they occur in the text.
                        Ha(x) = Replace(Ha(x), "\c", "", 1, -1, vbTextCompare)
                        Ha(x) = Replace(Ha(x), "\S", "", 1, -1, vbTextCompare)
                        Ha(x) = Replace(Ha(x), "\l", "", 1, -1, vbTextCompare)
                        Ha(x) = Replace(Ha(x), "\B", "", 1, -1, vbTextCompare)
                        Ha(x) = Replace(Ha(x), "\I", "", 1, -1, vbTextCompare)
                    Else
                        Ha(x) = ""
                    End If

                End If

            Next

            ' Crossers holds only two entries (0 and 1), and crosserNo advances once per
            ' "\Template{Crosser}" match; the loop stops after the second, so a third block is
            ' left out. Only Crossers(0) is shown, as the intro.
            Dim crosserNo As Integer = 0
            Dim StartCrossPosition As Integer = 1
            ' Headlines and StartCrossPosition both begin at the first crosser tag: the first
            ' marks the block to read and the second drives the loop.
            Headlines = InStr(1, Story1, "\Template{Crosser}", vbTextCompare)
            StartCrossPosition = InStr(StartCrossPosition, Story1, "\Template{Crosser}", vbTextCompare)
            While (StartCrossPosition > 0)
                If Headlines > 0 Then
                    ' The block is taken with 1-based Mid from the tag through the next "%": a tag
                    ' at 200 and a "%" at 260 give an end of 261 and 61 characters.
                    HeadlineEndPos = InStr(Headlines + 10, Story1, "%", vbTextCompare) + 1
                    HdStr = Mid(Story1, Headlines, HeadlineEndPos - Headlines)
                    Headlines = InStr(1, HdStr, "\Matter{", vbTextCompare)
                    HeadlineEndPos = InStr(Headlines + 1, HdStr, "}EndOfMatter", vbTextCompare)
                    If Headlines > 0 Then
                        ' Unlike headline text, crosser text starts after the eight characters of
                        ' "\Matter{", so it carries no prefix, and only \c, \S and \l are removed
                        ' from it.
                        Headlines = Headlines + 8
                        While Headlines < HeadlineEndPos
                            Crossers(crosserNo) = Crossers(crosserNo) & Mid(HdStr, Headlines, 1)
                            Headlines = Headlines + 1
                        End While

                        Crossers(crosserNo) = Replace(Crossers(crosserNo), "\c", "", 1, -1, vbTextCompare)
                        Crossers(crosserNo) = Replace(Crossers(crosserNo), "\S", "", 1, -1, vbTextCompare)
                        Crossers(crosserNo) = Replace(Crossers(crosserNo), "\l", "", 1, -1, vbTextCompare)
                    Else
                        Crossers(crosserNo) = ""
                    End If
                End If

                ' Both positions are searched from one past the current tag, so they agree on
                ' where the next crosser starts.
                Headlines = InStr(StartCrossPosition + 1, Story1, "\Template{Crosser}", vbTextCompare)
                StartCrossPosition = InStr(StartCrossPosition + 1, Story1, "\Template{Crosser}", vbTextCompare)
                crosserNo = crosserNo + 1
                If crosserNo > 1 Then Exit While
            End While


            ' Body text runs from "%Bodytext" to the end of the story. Without "}EndOfMatter", the
            ' end falls back to ten characters before the end of that body text.
            Headlines = InStr(1, Story1, "%Bodytext", vbTextCompare)
            If Headlines > 0 Then
                ' HdStr is everything from %Bodytext to the end of the story, so \COMMENTS{ is
                ' found below only when it comes after %Bodytext.
                HdStr = Story1.Substring(Headlines - 1, Len(Story1) - Headlines + 1)
                Headlines = InStr(1, HdStr, "\Matter{", vbTextCompare)
                HeadlineEndPos = InStr(Headlines + 1, HdStr, "}EndOfMatter", vbTextCompare)
                If HeadlineEndPos = 0 Then
                    HeadlineEndPos = Len(HdStr) - 10
                End If
                If Headlines > 0 Then
                    ' +8 skips "\Matter{"; with the tag at 5 and "}EndOfMatter" at 40, positions
                    ' 13 to 39 are copied.
                    Headlines = Headlines + 8
                    Template = ""
                    While Headlines < HeadlineEndPos
                        Template = Template & HdStr.Substring(Headlines - 1, 1)
                        Headlines = Headlines + 1
                    End While

                    Template = Replace(Template, "\S", "", 1, -1, vbTextCompare)
                    Template = Replace(Template, "\l", "", 1, -1, vbTextCompare)
                    Template = Replace(Template, "\B", "", 1, -1, vbTextCompare)
                    Template = Replace(Template, "\I", "", 1, -1, vbTextCompare)
                    Template = Replace(Template, "\R", "", 1, -1, vbTextCompare)
                    ' The exact, case-sensitive text "}EndOfMatte" is removed as well, and
                    ' <VBCRLF> markers in any case.
                    Template = Replace(Template, "}EndOfMatte", "", 1, -1, vbBinaryCompare)
                    Template = Replace(Template, "<VBCRLF>", "", 1, -1, vbTextCompare)

                    ' A blank or missing first headline falls back to 50 characters of body text
                    ' from its second character on; this text has no "\Matter{" prefix, so the
                    ' title step keeps it whole unless it contains a "{".
                    If Trim(Ha(1)) = "" Then
                        Ha(1) = Mid(Template, 2, 50)
                    End If

                    ' The \COMMENTS{ tag is matched case-sensitively and read only when the body
                    ' has a "\Matter{" block.
                    Headlines = InStr(1, HdStr, "\COMMENTS{", vbBinaryCompare)
                    If Headlines Then
                        HeadlineEndPos = InStr(Headlines + 1, HdStr, "}EndOfMatter", vbTextCompare)
                        ' Taking HeadlineEndPos - Headlines - 9 characters from Headlines + 10
                        ' also takes the "}" of the end marker: a tag at 100 and marker at 130
                        ' give positions 110 to 130, and the "}" replacement below removes it.
                        ' Without an end marker the length is negative and Mid throws.
                        vMenu = Trim(Mid(HdStr, Headlines + 10, HeadlineEndPos - Headlines - 9))
                    End If
                    Comment = vMenu
                    Comment = Replace(Comment, "\S", "", 1, -1, vbTextCompare)
                    Comment = Replace(Comment, "\l", "", 1, -1, vbTextCompare)
                    Comment = Replace(Comment, "\B", "", 1, -1, vbTextCompare)
                    Comment = Replace(Comment, "\I", "", 1, -1, vbTextCompare)
                    Comment = Replace(Comment, "\R", "", 1, -1, vbTextCompare)
                    Comment = Replace(Comment, "}", "", 1, -1, vbBinaryCompare)
                    Comment = Replace(Comment, "<VBCRLF>", "", 1, -1, vbTextCompare)


                Else
                    Template = ""
                End If
            End If

            ' The title is the trimmed first headline after its first "{": "\Matter{Budget passed"
            ' gives "Budget passed". Without a "{" InStr returns 0 and Mid starts at 1, keeping
            ' the whole text; single-character headlines are skipped.
            If Not Trim(Ha(1)) = "" And Len(Trim(Ha(1))) > 1 Then
                TitleAlign = Trim(Mid(Trim(Ha(1)), InStr(Trim(Ha(1)), "{", vbBinaryCompare) + 1, Len(Trim(Ha(1)))))
            End If

            STR = Template
            ' txtstory gets its text before the position lists below are applied, because those
            ' lists select ranges of this text.
            txtstory.Text = STR
            txttopheading.Text = TitleAlign
            If UBound(Ha) >= 2 AndAlso Not (String.IsNullOrEmpty(Ha(2))) Then
                If Not Ha(2).ToString.Trim = "" Then

                    ' Ha(2) starts with "\Matter{", whose "Matter" is at position 2; starting at 3
                    ' skips it, so p1 and p2 find a second and third "Matter". The subheading
                    ' starts two characters past the next "{" after the last one found: with only
                    ' the prefix, "{" is at 8 and Mid starts at 10, dropping the character at 9.
                    If InStr(1, Ha(2).ToString, "Matter", vbBinaryCompare) Then
                        Dim p1, p2 As Integer
                        p1 = InStr(3, Ha(2).ToString, "Matter", vbBinaryCompare)
                        If p1 > 0 Then
                            p2 = InStr(p1 + 3, Ha(2).ToString, "Matter", vbBinaryCompare)
                            If p2 > 0 Then
                                TmpSubHead = Mid(Trim(Ha(2)), InStr(p2 + 3, Ha(2), "{", vbBinaryCompare) + 2, Len(Trim(Ha(2))))
                            Else
                                TmpSubHead = Mid(Trim(Ha(2)), InStr(p1 + 3, Ha(2), "{", vbBinaryCompare) + 2, Len(Trim(Ha(2))))
                            End If
                        Else
                            TmpSubHead = Mid(Trim(Ha(2)), InStr(3, Ha(2), "{", vbBinaryCompare) + 2, Len(Trim(Ha(2))))
                        End If

                    Else
                        ' Text without "Matter" is passed on unchanged.
                        TmpSubHead = Ha(2).ToString
                    End If

                    ' makecontrol is given a label and a text; Sub Heading, Intro and Comment are
                    ' passed in that order, each only when its text is not blank.
                    makecontrol("Sub Heading", TmpSubHead)
                End If

            End If
            SplitContainer2.Panel2.HorizontalScroll.Visible = False
            SplitContainer2.Panel2.VerticalScroll.Enabled = False

            If Not (String.IsNullOrEmpty(Crossers(0))) Then
                If Not Crossers(0).ToString.Trim = "" Then
                    makecontrol("Intro", Crossers(0).ToString)
                End If
            End If

            If Not (String.IsNullOrEmpty(Comment)) Then
                If Not Comment.ToString.Trim = "" Then
                    makecontrol("Comment", Comment.ToString)
                End If
            End If


            ' adding bold in stories
            Dim StartBoldPos As Long = InStr(1, Story1, "\BoldPos", vbTextCompare)
            If StartBoldPos > 0 Then
                ' The bold list runs from "\BoldPos" through the next backslash at least ten
                ' characters on, and position 10 is the first character after "\BoldPos{". Entries
                ' are "start,end" pairs that each end in ":", so "0,5:10,14:" splits into "0,5",
                ' "10,14" and a trailing empty entry, which the loop to UBound - 1 skips.
                Dim EndBoldPos As Long = InStr(StartBoldPos + 10, Story1, "\", vbTextCompare) + 1
                Dim BoldPosStr1 As String = Mid(Story1, StartBoldPos, EndBoldPos - StartBoldPos)
                StartBoldPos = 10
                While Not (Mid(BoldPosStr1, StartBoldPos, 1) = "}")
                    BoldPosStr = BoldPosStr & Mid(BoldPosStr1, StartBoldPos, 1)
                    StartBoldPos = StartBoldPos + 1
                End While

                ' An empty list equals Nothing in VB string comparison, so "\BoldPos{}" does
                ' nothing. A list with no ":" splits into one entry with UBound 0, and the loop
                ' does not run.
                If Not BoldPosStr = Nothing Then

                    If Len(BoldPosStr) > 0 Then
                        BoldPosarr = Split(BoldPosStr, ":")
                    End If
                    StartBoldPos = UBound(BoldPosarr) - 1
                    For ii = 0 To StartBoldPos
                        TmpSptArr = Split(BoldPosarr(ii), ",")
                        ' Bold starts are used as 0-based offsets as stored: "10,14" bolds 4
                        ' characters from offset 10. The new font keeps the family of the selected
                        ' text but takes the size of the control's main font.
                        txtstory.SelectionStart = TmpSptArr(0)
                        txtstory.SelectionLength = TmpSptArr(1) - TmpSptArr(0)
                        txtstory.SelectionFont = New Font(txtstory.SelectionFont.FontFamily, txtstory.Font.Size,
                        System.Drawing.FontStyle.Bold)
                    Next
                    txtstory.SelectionStart = 0

                End If

            End If


            StartPos = InStr(1, Story1, "\CGPos", vbTextCompare)
            tmpPosstr = ""
            If StartPos > 0 Then
                EndPos = InStr(StartPos + 8, Story1, "\", vbTextCompare) + 1
                Dim ForeColorPosStr1 As String = Mid(Story1, StartPos, EndPos - StartPos)
                ' "\CGPos{" is seven characters, so reading starts at position 8; the four colour
                ' lists share this layout, and stopping at Length - 2 skips the empty entry after
                ' the final ":".
                StartPos = 8

                While Not (Mid(ForeColorPosStr1, StartPos, 1) = "}")
                    tmpPosstr = tmpPosstr & Mid(ForeColorPosStr1, StartPos, 1)
                    StartPos = StartPos + 1
                End While
                If Not tmpPosstr = Nothing Then
                    Dim GreenForeColorarr() As String = Split(tmpPosstr, ":")
                    For ii = 0 To GreenForeColorarr.Length - 2
                        Dim TmpSptArr1() As String = Split(GreenForeColorarr(ii).ToString, ",")
                        ' Colour lists hold 1-based starts, unlike the bold list: "3,9" selects 6
                        ' characters from offset 2, shown in red at 14 points. cgstartpoint and
                        ' cgselectedlength keep the values of the last entry.
                        txtstory.SelectionStart = CLng(TmpSptArr1(0)) - 1
                        cgstartpoint = CLng(TmpSptArr1(0))
                        txtstory.SelectionLength = CLng(TmpSptArr1(1)) - CLng(TmpSptArr1(0))
                        cgselectedlength = CLng(TmpSptArr1(1)) - CLng(TmpSptArr1(0))
                        txtstory.SelectionColor = Color.Red
                        txtstory.SelectionFont = New Font(txtstory.Font.Name, 14, FontStyle.Regular)
                        txtstory.SelectionStart = 0
                    Next
                End If
            End If

            StartPos = InStr(1, Story1, "\VOPos", vbTextCompare)
            tmpPosstr = ""
            If StartPos > 0 Then
                EndPos = InStr(StartPos + 8, Story1, "\", vbTextCompare) + 1
                Dim ForeColorPosStr1 As String = Mid(Story1, StartPos, EndPos - StartPos)
                StartPos = 8

                While Not (Mid(ForeColorPosStr1, StartPos, 1) = "}")
                    tmpPosstr = tmpPosstr & Mid(ForeColorPosStr1, StartPos, 1)
                    StartPos = StartPos + 1
                End While
                If Not tmpPosstr = Nothing Then
                    Dim BlueForeColorarr() As String = Split(tmpPosstr, ":")
                    For ii = 0 To BlueForeColorarr.Length - 2
                        Dim TmpSptArr1() As String = Split(BlueForeColorarr(ii).ToString, ",")
                        txtstory.SelectionStart = CLng(TmpSptArr1(0)) - 1
                        ' VO ranges are shown in dark blue at 14 points; startpoint and endpoint
                        ' keep the start and end of the last entry.
                        startpoint = CLng(TmpSptArr1(0))
                        txtstory.SelectionLength = CLng(TmpSptArr1(1)) - CLng(TmpSptArr1(0))
                        endpoint = CLng(TmpSptArr1(1))
                        txtstory.SelectionColor = Color.DarkBlue
                        txtstory.SelectionFont = New Font(txtstory.Font.Name, 14, FontStyle.Regular)
                        txtstory.SelectionStart = 0
                    Next
                End If
            End If
            StartPos = InStr(1, Story1, "\COPos", vbTextCompare)
            tmpPosstr = ""
            If StartPos > 0 Then
                EndPos = InStr(StartPos + 8, Story1, "\", vbTextCompare) + 1
                Dim ForeColorPosStr1 As String = Mid(Story1, StartPos, EndPos - StartPos)
                StartPos = 8

                While Not (Mid(ForeColorPosStr1, StartPos, 1) = "}")
                    tmpPosstr = tmpPosstr & Mid(ForeColorPosStr1, StartPos, 1)
                    StartPos = StartPos + 1
                End While
                If Not tmpPosstr = Nothing Then
                    Dim GreenForeColorarr() As String = Split(tmpPosstr, ":")
                    For ii = 0 To GreenForeColorarr.Length - 2
                        Dim TmpSptArr1() As String = Split(GreenForeColorarr(ii).ToString, ",")
                        ' CO ranges turn green with the same 1-based start, and the font is left
                        ' as it is.
                        txtstory.SelectionStart = CLng(TmpSptArr1(0)) - 1
                        startpoint = CLng(TmpSptArr1(0))
                        txtstory.SelectionLength = CLng(TmpSptArr1(1)) - CLng(TmpSptArr1(0))
                        endpoint = CLng(TmpSptArr1(1))
                        txtstory.SelectionColor = Color.Green
                        txtstory.SelectionStart = 0
                    Next
                End If
            End If

            StartPos = InStr(1, Story1, "\MEPos", vbTextCompare)
            tmpPosstr = ""
            If StartPos > 0 Then
                EndPos = InStr(StartPos + 8, Story1, "\", vbTextCompare) + 1
                Dim ForeColorPosStr1 As String = Mid(Story1, StartPos, EndPos - StartPos)
                StartPos = 8

                While Not (Mid(ForeColorPosStr1, StartPos, 1) = "}")
                    tmpPosstr = tmpPosstr & Mid(ForeColorPosStr1, StartPos, 1)
                    StartPos = StartPos + 1
                End While
                If Not tmpPosstr = Nothing Then
                    Dim OliveForeColorarr() As String = Split(tmpPosstr, ":")
                    For ii = 0 To OliveForeColorarr.Length - 2
                        Dim TmpSptArr1() As String = Split(OliveForeColorarr(ii).ToString, ",")
                        ' ME ranges turn olive, also without a font change.
                        txtstory.SelectionStart = CLng(TmpSptArr1(0)) - 1
                        startpoint = CLng(TmpSptArr1(0))
                        txtstory.SelectionLength = CLng(TmpSptArr1(1)) - CLng(TmpSptArr1(0))
                        endpoint = CLng(TmpSptArr1(1))
                        txtstory.SelectionColor = Color.Olive
                        txtstory.SelectionStart = 0
                    Next
                End If
            End If

            ' -- End adding bold in stories

            ' adding italic

            StartPos = InStr(1, Story1, "\ItalicPos", vbTextCompare)

            If StartPos > 0 Then
                EndPos = InStr(StartPos + 10, Story1, "\", vbTextCompare) + 1
                Dim ItalicPosStr1 As String = Mid(Story1, StartPos, EndPos - StartPos)
                ' The block runs from "\ItalicPos" through the next backslash at least ten
                ' characters on, and the list is read from its twelfth character up to "}".
                StartPos = 12
                While Not (Mid(ItalicPosStr1, StartPos, 1) = "}")

                    ItalicPosStr = ItalicPosStr & Mid(ItalicPosStr1, StartPos, 1)

                    StartPos = StartPos + 1
                End While
                ' As with bold, starts are 0-based, an empty list does nothing and a list without
                ' ":" applies nothing; the selected text keeps its font family and takes the
                ' control's font size in italic.
                If Not ItalicPosStr = Nothing Then

                    If Len(ItalicPosStr) > 0 Then
                        ItalicPosarr = Split(ItalicPosStr, ":")
                    End If
                    StartPos = UBound(ItalicPosarr) - 1
                    For ii = 0 To StartPos

                        TmpSptArr = Split(ItalicPosarr(ii), ",")
                        txtstory.SelectionStart = TmpSptArr(0)
                        txtstory.SelectionLength = TmpSptArr(1) - TmpSptArr(0)
                        txtstory.SelectionFont = New Font(txtstory.SelectionFont.FontFamily, txtstory.Font.Size, System.Drawing.FontStyle.Italic)

                    Next
                    txtstory.SelectionStart = 0

                End If

            End If
            StartPos = InStr(1, Story1, "\RomePos", vbTextCompare)

            If StartPos > 0 Then

                EndPos = InStr(StartPos + 10, Story1, "\", vbTextCompare) + 1
                Dim RomePosStr As String = Mid(Story1, StartPos, EndPos - StartPos)
                ' "\RomePos{" is nine characters, so position 10 starts the list.
                StartPos = 10

                While Not (Mid(RomePosStr, StartPos, 1) = "}")

                    RomePos = RomePos & Mid(RomePosStr, StartPos, 1)

                    StartPos = StartPos + 1
                End While

                If Not RomePos = Nothing Then

                    If Len(RomePos) > 0 Then
                        RomePosArr = Split(RomePos, ":")
                    End If
                    StartPos = UBound(RomePosArr) - 1
                    For ii = 0 To StartPos

                        TmpSptArr = Split(RomePosArr(ii), ",")
                        txtstory.SelectionStart = TmpSptArr(0)
                        txtstory.SelectionLength = TmpSptArr(1) - TmpSptArr(0)
                        ' Roman ranges are set to regular type in the face and size held in
                        ' englishfont and englishfontsize.
                        txtstory.SelectionFont = New Font(englishfont, englishfontsize, System.Drawing.FontStyle.Regular)


                    Next
                    txtstory.SelectionStart = 0

                End If

            End If


            ' --End ItalicPos



        Catch ex As Exception
            ' Any exception lands here, such as a non-numeric entry in a position list or a marker
            ' whose end cannot be found. The message is shown and logged with the method name, and
            ' whatever was filled before the exception stays in the editor.
            MsgBox("editor_OpenSTYFile :" & ex.Message)
            getfunction.createLogFile("editor_OpenSTYFile :" & ex.Message)
        End Try
    End Sub

End Class
