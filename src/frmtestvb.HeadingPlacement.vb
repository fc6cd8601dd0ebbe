' Places, restyles and sizes heading boxes on the form, driven by the size combo.
' Combo1_SelectedIndexChanged calls SelectSize. SelectSize either restyles the heading box chosen
' in IndexForHeadChange or calls PlaceHeadingBox to add a new box. PlaceHeadingBox adds a label
' and rich-text pair to the control arrays, stacks it under the previous non-deleted box, and then
' calls ResizeHeadingOnNewHead to fit its height and push text1 down. Shared state includes
' NoOfHeadlineBoxes, the comma-delimited DeletedRichHeadings list, CommentBoxDrawn and headarr,
' plus column settings read from SETUP.INI.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmtestvb
	Inherits System.Windows.Forms.Form
    Private Sub SelectSize()

        ' Unticks the show/hide-headings box before anything else, so even the early exits below
        ' leave it cleared.
        chkShowHideHeadings.CheckState = System.Windows.Forms.CheckState.Unchecked
        Dim ColNum As Short
        Dim tbla As Integer
        Dim LineToBeChanged As Integer
        Dim temp As String
        Dim PrePressSlug As Short
        Dim color As System.Drawing.Color
        Dim s As Object
        Dim fts As Short
        ' Does nothing unless the ComboClick flag is set.
        If ComboClick = False Then Exit Sub
        If Combo1.Text = "Comments" Then
            ' Only one comment box is allowed: once one has been drawn, choosing "Comments" again
            ' is ignored.
            If CommentBoxDrawn = True Then Exit Sub
        End If


        ' For ".bodylaser", a non-empty selection gets its font reset to text1's base size, and
        ' text1's font is set to a non-bold copy of the selection font. The method ends here
        ' whether or not anything was selected.
        If Combo1.Text = ".bodylaser" Then
            If text1.SelectedText <> "" Then
                text1.SelectionFont = Microsoft.VisualBasic.Compatibility.VB6.FontChangeSize(text1.SelectionFont, text1.Font.SizeInPoints)
                text1.Font = Microsoft.VisualBasic.Compatibility.VB6.FontChangeBold(text1.SelectionFont, False)
            End If
            Exit Sub
        End If
        LineToBeChanged = text1.SelectionLength
        If Err.Number > 0 Then
            MsgBox("Where do you want to place the Heading? Please open a document first!", MsgBoxStyle.Information, "No Document!")
            MsgBox(Err.Description)
            Exit Sub
        End If


        ' Restyles an existing heading, but only when headingselect is set and a box index above 0
        ' is recorded. Index 0 is never restyled here.
        If headingselect = True And IndexForHeadChange > 0 Then
            lblHeading(IndexForHeadChange).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))
            RichHeading(IndexForHeadChange).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))

            lblHeading(IndexForHeadChange).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))
            ' Keeps the scale between the last "<" and the last "%" of the label. For "<H  -
            ' Heading24>" followed by "<100%>", s becomes "100". If no "%" follows the last "<", s
            ' stays unset and the rebuilt label ends in "<%>".
            If InStrRev(lblHeading(IndexForHeadChange).Text, "%") > InStrRev(lblHeading(IndexForHeadChange).Text, "<") Then s = Mid(lblHeading(IndexForHeadChange).Text, InStrRev(lblHeading(IndexForHeadChange).Text, "<") + 1, InStrRev(lblHeading(IndexForHeadChange).Text, "%") - InStrRev(lblHeading(IndexForHeadChange).Text, "<") - 1)
            ' Item data 99 and 999 are special cases: the first gives an "Introbox" label, and the
            ' second gives a "COM" comment box with its own colours. Setting CommentBoxDrawn here
            ' is what makes the "Comments" check at the top refuse a second one.
            If VB6.GetItemData(Combo1, Combo1.SelectedIndex) = 99 Then
                lblHeading(IndexForHeadChange).Text = "Introbox"
            ElseIf VB6.GetItemData(Combo1, Combo1.SelectedIndex) = 999 Then
                lblHeading(IndexForHeadChange).Text = "COM"
                lblHeading(IndexForHeadChange).BackColor = System.Drawing.ColorTranslator.FromOle(13339732)
                RichHeading(IndexForHeadChange).BackColor = System.Drawing.ColorTranslator.FromOle(13628405)
                lblHeading(IndexForHeadChange).ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
                CommentBoxDrawn = True
            ElseIf Combo1.Text = "Heading" Or Combo1.Text = "SubHead" Or Combo1.Text = "Shoulder" Then
                lblHeading(IndexForHeadChange).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))
                RichHeading(IndexForHeadChange).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))
                ' A box that was a comment box and is being turned into something else releases
                ' CommentBoxDrawn, so a new comment box can be drawn later.
                If InStr(lblHeading(IndexForHeadChange).Text, "COM") > 0 And InStr(VB6.GetItemData(Combo1, Combo1.SelectedIndex), "COM") = 0 Then CommentBoxDrawn = False

                ' With "Heading", item data 24 and s = "100", the label reads "<H  -
                ' Heading24>", a new line, then "<100%>". The scan below finds the size again in
                ' this text.
                lblHeading(IndexForHeadChange).Text = "<H  -    " & Combo1.Text & VB6.GetItemData(Combo1, Combo1.SelectedIndex) & ">" & vbNewLine & "<" & s & "%" & ">"
            Else
                lblHeading(IndexForHeadChange).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))
                RichHeading(IndexForHeadChange).BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))
                If InStr(lblHeading(IndexForHeadChange).Text, "COM") > 0 And InStr(VB6.GetItemData(Combo1, Combo1.SelectedIndex), "COM") = 0 Then CommentBoxDrawn = False
                ' Other entries build the same label from the item data alone, without the combo
                ' text.
                lblHeading(IndexForHeadChange).Text = "<H  -    " & VB6.GetItemData(Combo1, Combo1.SelectedIndex) & ">" & vbNewLine & "<" & s & "%" & ">"
            End If
            ' Records whether the headarr-based width was applied. If it was not, the fixed width
            ' table below is used.
            Dim fes As Boolean = False


            ' Looks for the first number from 12 to 45 that appears anywhere in the label text.
            ' The match is by substring, so "Heading24" matches at 24. A scale such as "120%"
            ' would already match at 12.
            For fts = 12 To 45
                If InStr(lblHeading(IndexForHeadChange).Text, fts) > 0 Then
                    If headarr(fts) <> 0 Then

                        ' The column span is computed as ColEnd + 1 - ColStart, e.g. 2 + 1 - 1 =
                        ' 2. Replace works on its text form, turning every digit 0 into 1, so a
                        ' span of 0 becomes 1.
                        tbla = Replace((txtColEnd.Text + 1) - txtColStart.Text, 0, 1)
                        ' The INI column and gutter values only act as guards here. If either is
                        ' missing or zero, the loop quits with fes still False, and the fixed
                        ' table decides the width.
                        temp = sgetini(inipath & "SETUP.INI", "Quark", "column", "0")
                        ColNum = CShort(temp)
                        If ColNum = 0 Then
                            Exit For
                        End If
                        temp = sgetini(inipath & "SETUP.INI", "Quark", "gutter", "0")
                        PrePressSlug = CShort(temp)
                        If PrePressSlug = 0 Then
                            Exit For
                        End If
                        ' Widens the span to 43 units per column plus 3 per gap between columns. A
                        ' span of 2 gives 2*43 + 1*3 = 89, and headarr(fts) times that is applied
                        ' as the right margin in twips.
                        tbla = tbla * 43 + (tbla - 1) * 3
                        RichHeading(IndexForHeadChange).RightMargin = VB6.TwipsToPixelsX(headarr(fts) * tbla)
                        fes = True
                        Exit For
                    End If
                End If
            Next
            If fes = False Then

                ' Fallback width per column, in twips, by item data. Larger sizes get narrower
                ' columns, sizes 45 and 50 share 1350, and any unlisted value gets 5900.
                If VB6.GetItemData(Combo1, Combo1.SelectedIndex) = 12 Then
                    PrePressSlug = 5900
                ElseIf VB6.GetItemData(Combo1, Combo1.SelectedIndex) = 14 Then
                    PrePressSlug = 5600
                ElseIf VB6.GetItemData(Combo1, Combo1.SelectedIndex) = 16 Then
                    PrePressSlug = 5100
                ElseIf VB6.GetItemData(Combo1, Combo1.SelectedIndex) = 18 Then
                    PrePressSlug = 4600
                ElseIf VB6.GetItemData(Combo1, Combo1.SelectedIndex) = 20 Then
                    PrePressSlug = 4100
                ElseIf VB6.GetItemData(Combo1, Combo1.SelectedIndex) = 24 Then
                    PrePressSlug = 3600
                ElseIf VB6.GetItemData(Combo1, Combo1.SelectedIndex) = 28 Then
                    PrePressSlug = 3100
                ElseIf VB6.GetItemData(Combo1, Combo1.SelectedIndex) = 30 Then
                    PrePressSlug = 2600
                ElseIf VB6.GetItemData(Combo1, Combo1.SelectedIndex) = 36 Then
                    PrePressSlug = 2100
                ElseIf VB6.GetItemData(Combo1, Combo1.SelectedIndex) = 40 Then
                    PrePressSlug = 1600
                ElseIf VB6.GetItemData(Combo1, Combo1.SelectedIndex) = 45 Then
                    PrePressSlug = 1350
                ElseIf VB6.GetItemData(Combo1, Combo1.SelectedIndex) = 50 Then
                    PrePressSlug = 1350
                Else
                    PrePressSlug = 5900
                End If

                ' The per-column width is multiplied by the end column, capped at 5. With item
                ' data 24 and txtColEnd 2, the margin is 2 * 3600 = 7200 twips, which is 480
                ' pixels at 96 DPI.
                If CDbl(txtColEnd.Text) = 1 Then
                    RichHeading(IndexForHeadChange).RightMargin = VB6.TwipsToPixelsX(PrePressSlug)
                ElseIf CDbl(txtColEnd.Text) = 2 Then
                    RichHeading(IndexForHeadChange).RightMargin = VB6.TwipsToPixelsX(2 * PrePressSlug)
                ElseIf CDbl(txtColEnd.Text) = 3 Then
                    RichHeading(IndexForHeadChange).RightMargin = VB6.TwipsToPixelsX(3 * PrePressSlug)
                ElseIf CDbl(txtColEnd.Text) = 4 Then
                    RichHeading(IndexForHeadChange).RightMargin = VB6.TwipsToPixelsX(4 * PrePressSlug)
                Else
                    RichHeading(IndexForHeadChange).RightMargin = VB6.TwipsToPixelsX(5 * PrePressSlug)

                End If
            End If
            ' Makes the box font bold, using the current selection font as the base, and puts the
            ' caret at position 1.
            RichHeading(IndexForHeadChange).Font = Microsoft.VisualBasic.Compatibility.VB6.FontChangeBold(RichHeading(IndexForHeadChange).SelectionFont, True)
            RichHeading(IndexForHeadChange).SelectionStart = 1
            RichHeading(IndexForHeadChange).SelectionLength = 0
            ' Flashes the label black for 300 ms, then restores its background and resets its text
            ' to black. Refresh is needed so the black paints before Sleep blocks the UI thread.
            color = lblHeading(IndexForHeadChange).BackColor
            lblHeading(IndexForHeadChange).BackColor = System.Drawing.Color.Black
            lblHeading(IndexForHeadChange).ForeColor = System.Drawing.Color.White
            lblHeading(IndexForHeadChange).Refresh()
            Threading.Thread.Sleep(300)
            lblHeading(IndexForHeadChange).BackColor = color
            lblHeading(IndexForHeadChange).ForeColor = System.Drawing.Color.Black
            Beep()
            ' The recorded box is then handed, with the item data as its size, to
            ' ChangeHeadingScriptSize.
            Call ChangeHeadingScriptSize(IndexForHeadChange, CShort(VB6.GetItemData(Combo1, Combo1.SelectedIndex)))
        ElseIf text1.SelectionStart = 0 And text1.SelectionLength = 0 Then
            MsgBox("Please select some text, to make your preference clear!", MsgBoxStyle.Information, "Heading?")
            Exit Sub
        Else
            If CanUPlaceHeading() = False Then
                MsgBox("Heading cannot be placed here.", MsgBoxStyle.Information, "No Headline")
                Exit Sub
            End If
            ' Adds a new bold, centred box with no preset text, using the item data as its size
            ' and "1" as both scale and line number, and then fits its height.
            PlaceHeadingBox("", "Bold", "centered", CShort(Val(Trim(VB6.GetItemData(Combo1, Combo1.SelectedIndex)))), "1", "1")
            ResizeHeadingOnNewHead()
        End If

    End Sub
    ''' <summary>
    ''' Sizes the newest box and then moves text1 (and picLines, and txtRomanNews when shown) below
    ''' every box not marked as deleted.
    ''' </summary>
    Private Sub ResizeHeadingOnNewHead()

        Dim NoOfLines As Integer


        NoOfLines = RichHeading(NoOfHeadlineBoxes).Lines.Length
        ' Height is the line count times the height of template box 0, plus 10, capped at 133. For
        ' a template height of 40, 3 lines give 130, and 4 lines give 170, which is capped to 133.
        ' The label is kept the same height as its box.
        RichHeading(NoOfHeadlineBoxes).Height = NoOfLines * RichHeading(0).Height + 10
        If RichHeading(NoOfHeadlineBoxes).Height > 133 Then RichHeading(NoOfHeadlineBoxes).Height = 133
        lblHeading(NoOfHeadlineBoxes).Height = RichHeading(NoOfHeadlineBoxes).Height

        Dim deletedTeamp As Object
        Dim loopLineAgain As Short

        deletedTeamp = 0
        For loopLineAgain = 1 To NoOfHeadlineBoxes
            ' DeletedRichHeadings is searched for ",n,", so box 1 is not mistaken for box 11.
            ' Every index that is not listed adds its height to the running total.
            If InStr(1, DeletedRichHeadings, "," & loopLineAgain & ",") = 0 Then deletedTeamp = deletedTeamp + RichHeading(loopLineAgain).Height
        Next loopLineAgain
        ' text1 starts 1 unit below Picture1 plus the stacked heights. picLines follows it, and
        ' FormResizeWork runs after the move.
        text1.Top = deletedTeamp + 1 + Picture1.Top + Picture1.Height
        picLines.Top = text1.Top
        RichHeading(NoOfHeadlineBoxes).SelectionStart = 1

        FormResizeWork()
        If txtRomanNews.Visible Then
            txtRomanNews.Top = text1.Top
            txtRomanNews.Height = text1.Height
        End If
    End Sub
    ''' <summary>
    ''' Creates heading box number NoOfHeadlineBoxes + 1, stacks it under the nearest earlier
    ''' non-deleted box, fills its label and text, sets its width margin, and resizes the layout.
    ''' HeadMatter supplies the text, and an empty value falls back to GetHeadingText.
    ''' </summary>
    Private Sub PlaceHeadingBox(ByRef HeadMatter As String, ByRef Style As String, ByRef Allignment As String, ByRef ScriptSize As Short, ByRef hscal As String, ByRef linno As String)

        Dim TotalNoOfCollapsedHeadlines As Short
        Dim TotalTop As Integer
        Dim KeyHash As Short
        Dim HeadLineCounter As Object
        Dim PrevHeadLine As Short
        Dim TopOfLastNonDeletedRich As Short
        Dim services As System.Drawing.Font
        Dim NoOfLinesFirstResize As Double
        Dim HeadLineCounterSmallFonts As Short
        Dim Changedfont As Integer
        Dim ColNum As Short

        Dim PrePressSlug As Short

        Dim temp As String
        Dim FtNo As Short
        Dim s As Object
        Dim var As Object

        ' The count is raised first, because every step below addresses the new box by
        ' NoOfHeadlineBoxes. condencehead grows with it, and array elements are loaded only when
        ' the index is beyond the existing count.
        NoOfHeadlineBoxes = NoOfHeadlineBoxes + 1
        ReDim Preserve condencehead(NoOfHeadlineBoxes)
        If NoOfHeadlineBoxes > lblHeading.Count - 1 Then lblHeading.Load(NoOfHeadlineBoxes)
        If NoOfHeadlineBoxes > RichHeading.Count - 1 Then RichHeading.Load(NoOfHeadlineBoxes)


        ' The box font size comes from the EACX font entry in SETUP.INI, defaulting to 14, while
        ' the name of the current font is kept.
        FtNo = sgetini(inipath & "SETUP.INI", "EACX", "font", "14")
        RichHeading(NoOfHeadlineBoxes).Font = New System.Drawing.Font(RichHeading(NoOfHeadlineBoxes).Font.Name, FtNo)
        RichHeading(NoOfHeadlineBoxes).SelectionFont = New System.Drawing.Font(RichHeading(NoOfHeadlineBoxes).Font.Name, FtNo)
        lblHAllignmentPointer.Load(NoOfHeadlineBoxes)
        lblHStylePointer.Load(NoOfHeadlineBoxes)
        lblHScriptSizePointer.Load(NoOfHeadlineBoxes)
        lblCondensedPointer.Load(NoOfHeadlineBoxes)
        ' Item data 99 registers the box as an Introbox at size 12 and forces bold. Every other
        ' entry registers it as a Heading with the given style, alignment and size.
        If VB6.GetItemData(Combo1, Combo1.SelectedIndex) = 99 Then
            InsertHeadingAttributes(NoOfHeadlineBoxes, "Introbox", Style, Allignment, 12)
            RichHeading(NoOfHeadlineBoxes).Font = Microsoft.VisualBasic.Compatibility.VB6.FontChangeBold(RichHeading(NoOfHeadlineBoxes).Font, True)
            ChangeHeadingStyle(RightClickedHeading, "Bold")
        Else

            InsertHeadingAttributes(NoOfHeadlineBoxes, "Heading", Style, Allignment, ScriptSize)
        End If

        ' Counts how many boxes from 1 up are visible. If this is the first box, or none are
        ' visible, the new one sits directly under Picture1.
        For HeadLineCounter = 1 To NoOfHeadlineBoxes
            If RichHeading(CShort(HeadLineCounter)).Visible = True Then TotalNoOfCollapsedHeadlines = TotalNoOfCollapsedHeadlines + 1
        Next
        If NoOfHeadlineBoxes = 1 Or TotalNoOfCollapsedHeadlines = 0 Then
            lblHeading(NoOfHeadlineBoxes).Top = Picture1.Top + Picture1.Height
            RichHeading(NoOfHeadlineBoxes).Top = lblHeading(NoOfHeadlineBoxes).Top
        Else
            PrevHeadLine = NoOfHeadlineBoxes - 1
            ' Walks back from the previous box to the nearest index not in DeletedRichHeadings.
            ' Its top plus height, converted through the VB6 user-scale helpers with the fixed
            ' scale arguments, becomes the new top. The loop also moves past a box whose sum is 0.
            Do While TotalTop = 0 And PrevHeadLine > 0
                If InStr(1, DeletedRichHeadings, "," & PrevHeadLine & ",") = 0 Then
                    TotalTop = VB6.FromPixelsUserY(lblHeading(PrevHeadLine).Top, 0, 9630, 642) + VB6.FromPixelsUserHeight(lblHeading(PrevHeadLine).Height, 9630, 642)
                End If
                PrevHeadLine = PrevHeadLine - 1
            Loop
            lblHeading(NoOfHeadlineBoxes).Top = VB6.ToPixelsUserY(TotalTop, 0, 9630, 642)
            RichHeading(NoOfHeadlineBoxes).Top = VB6.ToPixelsUserY(TotalTop, 0, 9630, 642)

        End If

        lblHeading(NoOfHeadlineBoxes).Left = 0
        RichHeading(NoOfHeadlineBoxes).Left = lblHeading(NoOfHeadlineBoxes).Left + lblHeading(NoOfHeadlineBoxes).Width
        RichHeading(NoOfHeadlineBoxes).Width = text1.Width

        RichHeading(NoOfHeadlineBoxes).Height = RichHeading(NoOfHeadlineBoxes).Height


        ' Sums the heights of all visible boxes, index 0 included, to place text1 below them.
        For KeyHash = 0 To RichHeading.Count - 1
            If RichHeading(KeyHash).Visible = True Then TopOfLastNonDeletedRich = TopOfLastNonDeletedRich + RichHeading(KeyHash).Height
        Next KeyHash

        picLines.Top = RichHeading(NoOfHeadlineBoxes).Top + RichHeading(NoOfHeadlineBoxes).Height

        text1.Top = TopOfLastNonDeletedRich + Picture1.Top + Picture1.Height

        picLines.Height = picLines.Height - lblHeading(NoOfHeadlineBoxes).Height
        ' text1's height is the form height less 47, less one template-box height for every
        ' heading box.
        text1.Height = Me.Height - 47 - (NoOfHeadlineBoxes * RichHeading(0).Height)
        If Err.Number > 0 Then
            text1.Height = 0
        End If
        lblHeading(NoOfHeadlineBoxes).Visible = True
        RichHeading(NoOfHeadlineBoxes).Visible = True


        ' Labels the box the same way SelectSize does. The comment variant also sets
        ' CommentBoxDrawn, and ordinary headings get bold or regular according to Style.
        If VB6.GetItemData(Combo1, Combo1.SelectedIndex) = 99 Then
            lblHeading(NoOfHeadlineBoxes).Text = "Introbox"
        ElseIf VB6.GetItemData(Combo1, Combo1.SelectedIndex) = 999 Then
            lblHeading(NoOfHeadlineBoxes).Text = "COM"
            lblHeading(NoOfHeadlineBoxes).BackColor = System.Drawing.ColorTranslator.FromOle(13339732)
            RichHeading(NoOfHeadlineBoxes).BackColor = System.Drawing.ColorTranslator.FromOle(13628405)
            lblHeading(NoOfHeadlineBoxes).ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
            CommentBoxDrawn = True
            var = NoOfHeadlineBoxes
        Else
            If Style = "Bold" Then
                RichHeading(NoOfHeadlineBoxes).Font = Microsoft.VisualBasic.Compatibility.VB6.FontChangeBold(RichHeading(NoOfHeadlineBoxes).Font, True)
            Else
                RichHeading(NoOfHeadlineBoxes).Font = Microsoft.VisualBasic.Compatibility.VB6.FontChangeBold(RichHeading(NoOfHeadlineBoxes).Font, False)
            End If
            ' With hscal "1", the label ends in "<1%>", which is the value SelectSize passes.
            lblHeading(NoOfHeadlineBoxes).Text = "<H  -    " & VB6GetItemString(Combo1.Text) & ">" & vbNewLine & "<" & hscal & "%" & ">"
            s = s + 1
        End If

        ' With no HeadMatter, the text from GetHeadingText is used, trimmed. If that is also
        ' empty, the box keeps whatever text it already has.
        If Len(Trim(HeadMatter)) = 0 Then
            Dim hline As String = Trim(GetHeadingText(RichHeading(NoOfHeadlineBoxes)))
            If hline = "" Then
            Else
                RichHeading(NoOfHeadlineBoxes).Text = hline
            End If
        Else
            RichHeading(NoOfHeadlineBoxes).Text = Trim(HeadMatter)
        End If

        services = New System.Drawing.Font("MS Sans Serif", 28, System.Drawing.FontStyle.Bold)


        ' The line count is treated as at least 1 before the width scan.
        NoOfLinesFirstResize = RichHeading(NoOfHeadlineBoxes).Lines.Length
        If NoOfLinesFirstResize < 1 Then NoOfLinesFirstResize = 1
        NoOfLinesFirstResize = System.Math.Round(NoOfLinesFirstResize, 2)
        ' Same width rule as in SelectSize: the first number from 12 to 45 found in the label, a
        ' span from the column boxes, and the INI guards. Here there is no fallback table, so with
        ' no match the margin is left unchanged.
        For HeadLineCounterSmallFonts = 12 To 45
            If InStr(lblHeading(NoOfHeadlineBoxes).Text, HeadLineCounterSmallFonts) > 0 Then
                If headarr(HeadLineCounterSmallFonts) <> 0 Then
                    Changedfont = Replace((txtColEnd.Text + 1) - txtColStart.Text, 0, 1)
                    temp = sgetini(inipath & "SETUP.INI", "Quark", "column", "0")
                    ColNum = CShort(temp)
                    If ColNum = 0 Then
                        Exit For
                    End If
                    temp = sgetini(inipath & "SETUP.INI", "Quark", "gutter", "0")
                    PrePressSlug = CShort(temp)
                    If PrePressSlug = 0 Then
                        Exit For
                    End If
                    Changedfont = Changedfont * 43 + (Changedfont - 1) * 3
                    RichHeading(NoOfHeadlineBoxes).RightMargin = VB6.TwipsToPixelsX(headarr(HeadLineCounterSmallFonts) * Changedfont)
                    Exit For
                End If
            End If

        Next HeadLineCounterSmallFonts

        ' After the repaint, the height and the layout are fitted, and focus moves to the new box
        ' so the user can type into it.
        RichHeading(NoOfHeadlineBoxes).Refresh()
        ResizeHeadingOnNewHead()
        RichHeading(NoOfHeadlineBoxes).Focus()
    End Sub

    Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedIndexChanged

        ' Changing the size hides headings again for any entry other than ".bodylaser". SelectSize
        ' runs only while cmbclick is False, and it also needs ComboClick to be set.
        If chkShowHideHeadings.CheckState = System.Windows.Forms.CheckState.Checked And Combo1.Text <> ".bodylaser" Then chkShowHideHeadings.CheckState = System.Windows.Forms.CheckState.Unchecked
        If cmbclick = False Then
            SelectSize()
        End If
    End Sub

    ''' <summary>
    ''' txtCols always mirrors Combo3, whether the value is typed or picked from the list.
    ''' </summary>
    Private Sub Combo3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo3.TextChanged
        txtCols.Text = Combo3.Text

    End Sub

    Private Sub Combo3_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo3.SelectedIndexChanged
        txtCols.Text = Combo3.Text

    End Sub

End Class
