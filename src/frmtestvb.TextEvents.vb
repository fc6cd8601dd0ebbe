' Handles keyboard, focus, text-change and selection events for the form's main rich text box
' text1 and its RichHeading boxes. Text1_KeyDown turns shortcut keys into actions: bold, italic,
' subscript and superscript toggles, a word count, moving the selection to a nearby space, joining
' lines with crubenter, search, print and style picks. Entering text1 resets the style combo and
' can switch the selection font from the choice in Combo2. A text change marks the document
' unsaved. HeadResizeOnKeyMove fits a heading box to its lines, restacks the heading boxes below
' it, and moves text1 under them before calling FormResizeWork. The handlers share form-level
' flags such as NeedsToBeSaved, RTFneedstobeRefreshed, WhileTyping and FindFormOpen.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Security.Cryptography
Partial Friend Class frmtestvb
    Inherits System.Windows.Forms.Form
#Region "Variables"

#End Region
#Region "Events"

    Private Sub RichHeading_SelectionChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RichHeading.SelectionChanged
        ' RichHeading is a control array. GetIndex maps the sender to its slot, and that box is
        ' stored in RTFSelChange as the heading whose selection last changed.
        Dim Index As Short = RichHeading.GetIndex(eventSender)
        RTFSelChange = RichHeading.Item(Index)
    End Sub
    Private Sub text1_Enter1(ByVal sender As Object, ByVal e As System.EventArgs) Handles text1.Enter
        ' A failing step is skipped and the rest still runs. For example, setting SelectedIndex to
        ' 0 on an empty Combo1 raises an error.
        On Error Resume Next
        headingselect = False
        Combo1.SelectedIndex = 0
        ' The font is switched only while combo2var is set. Only the family changes and the
        ' current selection size is kept, but the Font(name, size) constructor gives a regular
        ' style, so bold or italic on the selection is dropped.
        If combo2var Then
            If VB.LCase(Combo2.Text) = "english" Then
                text1.SelectionFont = New Drawing.Font("MS Sans Serif", text1.SelectionFont.Size)
                rtfarial = True
            Else
                If VB.LCase(Combo2.Text) = "hindi" Then
                    text1.SelectionFont = New Drawing.Font("4CGandhi", text1.SelectionFont.Size)
                Else
                    ' Any other Combo2 choice falls back to text1's own font family.
                    text1.SelectionFont = New Drawing.Font(text1.Font.Name, text1.SelectionFont.Size)
                End If
            End If
        End If


    End Sub


    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles text1.TextChanged

        ' Any error jumps to the empty label at the end, so a failed refresh is silently ignored.
        On Error GoTo L0

        NeedsToBeSaved = True
        ' This is a one-shot refresh. Ctrl+F7 in Text1_KeyDown sets the flag, the next edit
        ' repaints once, and the flag is then cleared.
        If RTFneedstobeRefreshed Then
            text1.Refresh()
            RTFneedstobeRefreshed = False
        End If
L0:
    End Sub
    ''' <summary>
    ''' Runs the same steps as text1_Enter1 but without error trapping, so any error raises to the
    ''' caller instead of being skipped.
    ''' </summary>
    Private Sub text1_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
        headingselect = False
        Combo1.SelectedIndex = 0
        If combo2var Then
            If VB.LCase(Combo2.Text) = "english" Then
                text1.SelectionFont = New Font("MS Sans Serif", text1.SelectionFont.size)
                rtfarial = True
            Else
                If VB.LCase(Combo2.Text) = "hindi" Then
                    text1.SelectionFont = New Font("4CGandhi", text1.SelectionFont.size)
                Else
                    text1.SelectionFont = New Font(text1.Font.Name, text1.SelectionFont.Size)
                End If
            End If
        End If
    End Sub
    Private Sub HeadResizeOnKeyMove(ByRef Index As Short, ByRef KeyCode As Short)
        On Error Resume Next
        Dim ii As Short
        Dim RichHeight As Integer
        ' The line count is the index of the line holding the last character plus one. Text
        ' wrapped over 3 lines gives 2 + 1 = 3.
        RichHeight = RichHeading(Index).GetLineFromCharIndex(VB.Len(RichHeading(Index).Text)) + 1
        ' A box with more than one line gets one extra line, so 3 lines become 4.
        If RichHeight > 1 Then
            RichHeight = RichHeight + 1
        End If

        If RichHeight > 1 Then
            ' The height is the line count times the height of heading box 0, used as a one-line
            ' unit, minus 160 in the converted units, then turned back into pixels.
            RichHeading(Index).Height = VB6.ToPixelsUserHeight((RichHeight * VB6.FromPixelsUserHeight(RichHeading(CShort(0)).Height, 9630, 642)) - 160, 9630, 642)
            lblHeading(Index).Height = RichHeading(Index).Height
        Else
            RichHeading(Index).Height = VB6.ToPixelsUserHeight(RichHeight * VB6.FromPixelsUserHeight(RichHeading(CShort(0)).Height, 9630, 642), 9630, 642)
            lblHeading(Index).Height = RichHeading(Index).Height
        End If
        Dim TotTop As Short
        ' Only the heading boxes after Index move. The last box, NoOfHeadlineBoxes, has nothing
        ' below it to restack.
        If Index < NoOfHeadlineBoxes Then
            For ii = Index + 1 To NoOfHeadlineBoxes
                ' DeletedRichHeadings holds indices wrapped in commas, such as ",3,5,". Searching
                ' for ",ii," keeps index 1 from matching 15.
                If InStr(1, DeletedRichHeadings, "," & ii & ",") = 0 Then
                    ' Each live box is placed right under the previous box's top plus height.
                    ' TotTop adds up the heights of the live boxes after Index.
                    RichHeading(ii).Top = VB6.ToPixelsUserY(VB6.FromPixelsUserY(RichHeading(ii - 1).Top, 0, 9630, 642) + VB6.FromPixelsUserHeight(RichHeading(ii - 1).Height, 9630, 642), 0, 9630, 642)
                    lblHeading(ii).Top = RichHeading(ii).Top
                    TotTop = TotTop + VB6.FromPixelsUserHeight(RichHeading(ii).Height, 9630, 642)
                Else
                    ' A deleted box is placed 30 units higher and collapsed to zero height, so the
                    ' next box lands almost where the deleted one would have started.
                    RichHeading(ii).Top = VB6.ToPixelsUserY(VB6.FromPixelsUserY(RichHeading(ii - 1).Top, 0, 9630, 642) + VB6.FromPixelsUserHeight(RichHeading(ii - 1).Height, 9630, 642) - 30, 0, 9630, 642)
                    RichHeading(ii).Height = 0
                End If
            Next ii
        End If
        TotTop = TotTop + VB6.FromPixelsUserY(RichHeading(Index).Top, 0, 9630, 642) + VB6.FromPixelsUserHeight(RichHeading(Index).Height, 9630, 642) - 60

        ' When the sum is exactly 0, text1 is placed just the box's height plus 10 from the top,
        ' and picLines is not moved.
        If TotTop = 0 Then
            text1.Top = VB6.ToPixelsUserY(VB6.FromPixelsUserHeight(RichHeading(Index).Height, 9630, 642) + 10, 0, 9630, 642)
        Else
            text1.Top = VB6.ToPixelsUserY(TotTop + 60, 0, 9630, 642)
            picLines.Top = VB6.ToPixelsUserY(VB6.FromPixelsUserY(text1.Top, 0, 9630, 642), 0, 9630, 642)
        End If
        FormResizeWork()

    End Sub

    Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles text1.KeyDown
        On Error Resume Next

        Dim Shift2 As Boolean
        Dim lpos As Integer
        Dim WordsStr() As String
        Dim findstr As String
        Dim IsControl As Object = False
        ' These are held as late-bound Object, so members such as RichTextEditPointer and findshow
        ' are resolved only at run time under Option Strict Off.
        Dim SpcChar As Object = My.Forms.SpcChar
        Dim frmSearch As Object = My.Forms.frmSearch
        Dim txt1 As String
        Dim txt As Object
        Dim pos As Integer

        ' Ctrl+Shift+= toggles superscript and Ctrl+Shift+- toggles subscript. The key press is
        ' suppressed so no character is typed.
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Oemplus And eventArgs.Control And eventArgs.Shift Then
            mnsup_Click()
            eventArgs.SuppressKeyPress = True
        End If
        If eventArgs.KeyCode = System.Windows.Forms.Keys.OemMinus And eventArgs.Control And eventArgs.Shift Then
            mnsub_Click()
            eventArgs.SuppressKeyPress = True
        End If

        If eventArgs.KeyCode = System.Windows.Forms.Keys.S And eventArgs.Control Then
        End If

        If eventArgs.KeyCode = System.Windows.Forms.Keys.F4 Then
            If text1.Text <> "" Then
                ' Line feeds become spaces, and runs of 4, 3 and 2 spaces are each collapsed once
                ' before splitting. The word count is UBound + 1: "a b" LF "c" gives "a b c",
                ' which is 3 words.
                WordsStr = Split(Replace(Replace(Replace(Replace(text1.Text, vbLf, " "), "    ", " "), "   ", " "), "  ", " "), " ")
                findstr = "Total Word :" & UBound(WordsStr) + 1 & vbNewLine
                findstr = findstr + "Total Character :" & Len(text1.Text) & vbNewLine
                WordsStr = Split(Replace(text1.SelectedText, "  ", " "), " ")
                findstr = findstr + "Total Selected Word :" & UBound(WordsStr) + 1 & vbNewLine
                findstr = findstr + "Total Selected Character :" & Len(text1.SelectedText) & vbNewLine
                MsgBox(findstr, , "Word Count")

            End If
        End If

        If eventArgs.KeyCode = System.Windows.Forms.Keys.T And eventArgs.Control Then
            SpcChar.Show()
        End If
        ' Mid is 1-based, so Mid(text, i + 1, 1) is the character at caret i. In "ab cd ef" with
        ' the caret at 4, neither check finds a space, so the caret moves to 3 and Find selects
        ' the space at 5, after "cd".
        If eventArgs.KeyCode = System.Windows.Forms.Keys.F7 Then
            Dim i As Integer
            i = text1.SelectionStart()
            If i > 0 Then
                If Mid(text1.Text, i + 1, 1) = " " Then
                    text1.Find(" ", 0, i, RichTextBoxFinds.Reverse)
                Else
                    If Mid(text1.Text, i, 1) = " " Then
                        text1.Find(" ", i, RichTextBoxFinds.None)
                    Else
                        txt1 = VBLEFT(text1.Text, i)
                        i = InStrRev(txt1, " ")
                        text1.SelectionStart() = i
                        text1.Find(" ", i, RichTextBoxFinds.None)
                    End If
                End If
            End If
        End If

        If eventArgs.KeyCode = System.Windows.Forms.Keys.F8 Then
            crubenter()

        End If

        ' Tab inserts a literal tab at the selection. Suppressing the key stops any default
        ' handling.
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Tab Then
            text1.SelectedText = vbTab
            eventArgs.SuppressKeyPress = True
        End If

        ' Ctrl+F7 also runs the F7 block above, because that check ignores modifiers, and it
        ' additionally requests the repaint done in Text1_TextChanged.
        If eventArgs.Control And eventArgs.KeyCode = System.Windows.Forms.Keys.F7 Then
            RTFneedstobeRefreshed = True
        End If
        ' Ctrl+P clicks the quick-print button only when cmdqprint exists.
        If eventArgs.Control And eventArgs.KeyCode = System.Windows.Forms.Keys.P And cmdqprint Is Nothing = False Then
            cmdqprint.PerformClick()
        End If

        If CBool(eventArgs.KeyCode = System.Windows.Forms.Keys.Up Or eventArgs.KeyCode = System.Windows.Forms.Keys.Right Or eventArgs.KeyCode = System.Windows.Forms.Keys.Left Or eventArgs.KeyCode = System.Windows.Forms.Keys.Down) And Shift2 = True Then
            text1.Refresh()
            If VB.Trim(WhileTyping) = "No" Then Shift2 = False
        End If

        WhileTyping = "No"

        If VB.Trim(WhileTyping) <> "No" Then
            If eventArgs.KeyCode = System.Windows.Forms.Keys.Return Then
            ElseIf CBool(eventArgs.KeyCode = System.Windows.Forms.Keys.Left Or eventArgs.KeyCode = System.Windows.Forms.Keys.Right Or eventArgs.KeyCode = System.Windows.Forms.Keys.Up Or eventArgs.KeyCode = System.Windows.Forms.Keys.Down Or eventArgs.KeyCode = System.Windows.Forms.Keys.Space) And Shift2 = True Then
                Shift2 = False
                text1.SelectionFont = VB6.FontChangeUnderline(text1.SelectionFont, False)
                lpos = text1.SelectionStart
                If eventArgs.KeyCode = System.Windows.Forms.Keys.Space Then
                    txt = Mid(text1.Text, InStrRev(VBLEFT(text1.Text, lpos - 1), " ") + 1, lpos - InStrRev(VBLEFT(text1.Text, lpos - 1), " "))
                Else
                    txt = Mid(text1.Text, InStrRev(VBLEFT(text1.Text, lpos - 1), " ") + 1, InStr(lpos, text1.Text, " ") - InStrRev(VBLEFT(text1.Text, lpos - 1), " "))
                End If
                txt = VB.Trim(txt)
                txt1 = ""
                text1.SelectionFont = VB6.FontChangeUnderline(text1.SelectionFont, False)
                pos = 0

                lpos = 0
                txt = ""
            End If
        End If

        Dim Ctrl As Object
        Ctrl = CBool(0)
        ' Ctrl+Alt combinations also fall into the Ctrl block below, so they reach
        ' CheckForFocusShiftToDiffBoxs as well.
        If eventArgs.Control And eventArgs.Alt Then

            If eventArgs.KeyCode = System.Windows.Forms.Keys.C Then
                txtCols.Focus()
            End If

            If eventArgs.KeyCode = System.Windows.Forms.Keys.S Then
                Combo1.SelectedIndex = 1
                Combo1.Text = ""
            End If
        End If


        If eventArgs.Control Then

            If eventArgs.KeyCode = System.Windows.Forms.Keys.U Then
            End If
            If eventArgs.KeyCode = System.Windows.Forms.Keys.L Then
            End If
            If eventArgs.KeyCode = System.Windows.Forms.Keys.B Then
                mnub_Click()
                text1.Refresh()
            End If
            If eventArgs.KeyCode = System.Windows.Forms.Keys.I Then
                mnui_Click()
                text1.Refresh()
                eventArgs.SuppressKeyPress = True
            End If

            If eventArgs.KeyCode = System.Windows.Forms.Keys.S Then
                Ctrl = CBool(1)
            End If

            ' frmSearch receives text1 and opens modally. findshow runs only after the dialog
            ' closes, and Exit Sub skips the focus-shift call at the end.
            If eventArgs.KeyCode = System.Windows.Forms.Keys.F Then
                FindFormOpen = True
                frmSearch.RichTextEditPointer = text1
                frmSearch.Show(VB6.FormShowConstants.Modal)
                frmSearch.findshow()
                eventArgs.SuppressKeyPress = True
                Exit Sub
            End If

            If eventArgs.KeyCode = System.Windows.Forms.Keys.K Then
                'Pick up a style from the style combo
                'and make it the seleted sytle
                Dim I As Short

                For I = 0 To 100
                    If InStr(1, VB6.GetItemString(Combo1, I), "Comments", CompareMethod.Text) <> 0 Then Exit For
                    If Not (I < Combo1.Items.Count) Then Exit For
                Next I

                Combo1.SelectedIndex = I

                SelectSize()
            End If
            If eventArgs.KeyCode = System.Windows.Forms.Keys.H Then

                If chkShowHideHeadings.CheckState = System.Windows.Forms.CheckState.Checked Then

                    chkShowHideHeadings.CheckState = System.Windows.Forms.CheckState.Unchecked
                Else
                    chkShowHideHeadings.CheckState = System.Windows.Forms.CheckState.Checked
                End If

            End If
            ' Every Ctrl key that reaches this point, other than Ctrl+F, is passed on for focus
            ' switching between the boxes.
            CheckForFocusShiftToDiffBoxs(eventArgs.KeyCode)

        End If

    End Sub
    
    Private Sub mnub_Click()

        On Error Resume Next
        text1.SuspendLayout()
        ' Bold is toggled while italic is kept, which gives four cases. Passing only these flags
        ' to the Font constructor drops underline and strikeout from the selection.
        If text1.SelectionFont.Bold Then
            If text1.SelectionFont.Italic = False Then
                text1.SelectionFont = New Font(text1.SelectionFont, FontStyle.Regular)
            Else
                text1.SelectionFont = New Font(text1.SelectionFont, FontStyle.Italic)
            End If
        Else
            If text1.SelectionFont.Italic Then
                text1.SelectionFont = New Font(text1.SelectionFont, FontStyle.Bold Or FontStyle.Italic)
            Else
                text1.SelectionFont = New Font(text1.SelectionFont, FontStyle.Bold)
            End If
        End If
        text1.ResumeLayout()

    End Sub
    Private Sub mnui_Click()

        On Error Resume Next
        text1.SuspendLayout()
        ' Mirrors mnub_Click with the roles swapped: italic is toggled and bold is kept, and
        ' underline and strikeout are dropped.
        If text1.SelectionFont.Italic Then
            If text1.SelectionFont.Bold = False Then
                text1.SelectionFont = New Font(text1.SelectionFont, FontStyle.Regular)
            Else
                text1.SelectionFont = New Font(text1.SelectionFont, FontStyle.Bold)
            End If
        Else
            If text1.SelectionFont.Bold Then
                text1.SelectionFont = New Font(text1.SelectionFont, FontStyle.Bold Or FontStyle.Italic)
            Else
                text1.SelectionFont = New Font(text1.SelectionFont, FontStyle.Italic)
            End If
        End If
        text1.ResumeLayout()
    End Sub
    Private Sub mnsub_Click()

        On Error Resume Next

        'Toggle the selection to subscript.
        If text1.SelectionCharOffset = 0 Then
            text1.SelectionCharOffset = -10
        Else
            text1.SelectionCharOffset = 0
        End If

    End Sub

    Private Sub mnsup_Click()

        On Error Resume Next

        'Toggle the selection to supercript .
        If text1.SelectionCharOffset = 0 Then
            ' A positive offset raises the text. Any existing offset, subscript included, is
            ' cleared rather than replaced.
            text1.SelectionCharOffset = 10
        Else
            text1.SelectionCharOffset = 0
        End If

    End Sub
    Public Function crubenter()

        ' Joins the lines inside each paragraph while keeping paragraph breaks. Breaks are first
        ' marked with "Þ", the remaining single breaks become spaces, and the markers then become
        ' newlines. text1 is disabled during the edits.
        Me.Cursor = Cursors.WaitCursor
        Dim st As Object
        st = text1.SelectionStart
        Dim txtlen As Integer
        txtlen = Len(text1.Text)
        Dim SelEnd As Integer
        SelEnd = text1.SelectionStart + text1.SelectionLength()
        text1.Enabled = False
        Dim i As Integer
        i = 1
        ' txtlen is taken before any edit, so it bounds every loop. Find returns -1 when nothing
        ' is left, and each pass restarts one character past the inserted text.
        Do While (i < txtlen) AndAlso Not (text1.Find(vbNewLine & vbNewLine, i, RichTextBoxFinds.None) = -1)
            ' "Þ" is a temporary paragraph marker. Any "Þ" already in the text is also turned into
            ' a line break by the last loop.
            text1.SelectedText = "Þ"
            i = text1.SelectionStart + Len(text1.SelectedText) + 1
        Loop
        i = 1
        Do While (i < txtlen) AndAlso Not (text1.Find(vbCr & vbCr, i, RichTextBoxFinds.None) = -1)
            text1.SelectedText = "Þ"
            i = text1.SelectionStart + Len(text1.SelectedText) + 1
        Loop
        i = 1
        ' Trim removes only spaces, so this still searches for a carriage return and line feed
        ' pair.
        Do While (i < txtlen) AndAlso Not (text1.Find(Trim(vbNewLine), i, RichTextBoxFinds.None) = -1)
            text1.SelectedText = " "
            i = text1.SelectionStart + Len(text1.SelectedText) + 1
        Loop
        i = 1
        Do While (i < txtlen) AndAlso Not (text1.Find(vbCr, i, RichTextBoxFinds.None) = -1)
            text1.SelectedText = " "
            i = text1.SelectionStart + Len(text1.SelectedText) + 1
        Loop
        i = 1
        Do While (i < txtlen) AndAlso Not (text1.Find("Þ", i, RichTextBoxFinds.MatchCase) = -1)
            text1.SelectedText = vbNewLine
            i = text1.SelectionStart + Len(text1.SelectedText) + 1
        Loop
        ' Only the caret start is restored. Because the text has changed, it may now point at a
        ' different character.
        text1.SelectionStart = st
        text1.Enabled = True
        Me.Cursor = Cursors.Default

    End Function

    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles text1.KeyPress
        If dkey1d = True And Not (cmbKeyBoard.Text = "Roman") Then
        End If

    End Sub

    Private Sub text1_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        On Error Resume Next


        If eventArgs.Control And eventArgs.KeyCode = System.Windows.Forms.Keys.C Then
            If Trim(My.Computer.Clipboard.GetText()) <> "" Then
            End If
        End If


        Dim NewText1sel As Object
        If NewText1sel = True Then
            If text1.SelectionStart < (Len(text1.Text) - 10) Then
                text1.Refresh()
            End If
        End If

        Dim RTFToFind As String
        Dim frmSearch As Object
        Dim ReplaceStuff As Object
        ReplaceStuff = False

        If eventArgs.Control Then

            Select Case eventArgs.KeyCode
                Case System.Windows.Forms.Keys.C

                    ' Ctrl+C reads the clipboard text and writes it back as plain text only,
                    ' dropping other formats the copy placed there, such as RTF.
                    RTFToFind = My.Computer.Clipboard.GetText()
                    My.Computer.Clipboard.Clear()
                    My.Computer.Clipboard.SetText(RTFToFind)
            End Select
        End If


        If eventArgs.Control Then


            ' Key code 71 is Keys.G, so Ctrl+G clicks cmdOnRequest and ends the handler.
            If eventArgs.KeyCode = 71 Then
                cmdOnRequest_Click(cmdOnRequest, New System.EventArgs())
                Exit Sub

            End If
        End If

        Dim Pos_Renamed As Short
        Pos_Renamed = text1.SelectionStart


        If VB.Trim(WhileTyping) <> "No" Then

        End If


        If eventArgs.Control Then

            If eventArgs.KeyCode = System.Windows.Forms.Keys.ShiftKey Then
            End If


            ' Key code 82 is Keys.R, so Ctrl+R clicks cmdProf.
            If eventArgs.KeyCode = 82 Then
                cmdProf.PerformClick()
            End If
            If eventArgs.KeyCode = System.Windows.Forms.Keys.XButton2 Then
                Dim boxx As Object = CInt(text1.SelectionStart + 1)
                FindFormOpen = True
                frmSearch.Show(VB6.FormShowConstants.Modal)
            End If
        End If


    End Sub
#End Region
End Class
