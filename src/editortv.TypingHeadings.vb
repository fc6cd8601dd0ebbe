' Handles the editor form's story box and its side panels: converting typed keys into
' regional-script characters, finding text, showing the status panel, and moving story text into
' separate style boxes. KeyDown stores the Shift state in boolshift, and KeyPress reads it when it
' passes each key to keypressphon or keypressreming. Choosing a style in ToolStripComboBox2 cuts
' the selected story text into a new TextBox in SplitContainer2.Panel2, with a matching "Lbl_"
' label in Panel1. Right-clicking that label offers a Remove item that deletes both controls and
' closes the gap. CG, VoiceHover and Comment instead mark the selection inline and record its
' start and length in arrays. Most handlers catch any exception, then show it and log it with
' createLogFile under an "editor_" prefix.
Partial Public Class editortv
    Inherits Form

    ''' <summary>
    ''' Clicking the face of the split button switches the layout. If Hindi is checked, English gets
    ''' checked; otherwise, if English is checked, Hindi gets checked. With neither item checked,
    ''' nothing changes. Hindi is tested first, so if both are checked the result is English.
    ''' </summary>
    Private Sub ToolStripSplitButton1_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton1.ButtonClick
        Try
            If HindiToolStripMenuItem.Checked = True Then
                EnglishToolStripMenuItem.Checked = True
            ElseIf EnglishToolStripMenuItem.Checked = True Then
                HindiToolStripMenuItem.Checked = True
            End If
        Catch ex As Exception
            MsgBox("editor_ToolStripSplitButton1_ButtonClick :" & ex.Message)
            createLogFile("editor_ToolStripSplitButton1_ButtonClick :" & ex.Message)
        End Try
    End Sub

    Private Sub txttopheading_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub headingboxsize()
        Try
            ' The box grows 25 pixels for each line from two to four lines (65, 90, 115). One
            ' line, or more than four, leaves the current height as it is.
            If txttopheading.Lines.Length = 2 Then
                txttopheading.Height = 65
            ElseIf txttopheading.Lines.Length = 3 Then
                txttopheading.Height = 90
            ElseIf txttopheading.Lines.Length = 4 Then
                txttopheading.Height = 115
            End If
        Catch ex As Exception
            MsgBox("editor_headingboxsize :" & ex.Message)
            createLogFile("editor_headingboxsize :" & ex.Message)
        End Try
    End Sub

    Private Sub lblexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblexit.Click
        Try
            lblexit.BorderStyle = BorderStyle.Fixed3D
            ' Unchecking the menu item keeps it in step with the panel, which this label hides.
            Panel1.Hide()
            StatusBarToolStripMenuItem1.Checked = False
        Catch ex As Exception
            MsgBox("editor_lblexit_Click :" & ex.Message)
            createLogFile("editor_lblexit_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub btfind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btfind.Click
        Try
            ' Both boxes together give a whole-word, case-sensitive search. Checkword alone
            ' ignores case. The case-only branch reads CheckBox1, not Checkmatch. Each Find call
            ' searches the whole story and selects the first match, so repeated clicks land on the
            ' same occurrence.
            If Checkmatch.Checked = True And Checkword.Checked = True Then
                txtstory.Find(txtfind.Text, RichTextBoxFinds.WholeWord Or RichTextBoxFinds.MatchCase)
            ElseIf Checkword.Checked = True Then
                txtstory.Find(txtfind.Text, RichTextBoxFinds.WholeWord)
            ElseIf CheckBox1.Checked = True Then
                txtstory.Find(txtfind.Text, RichTextBoxFinds.MatchCase)
            Else
                txtstory.Find(txtfind.Text)
            End If
            ' Focus returns to the story so that the selection made by Find is visible.
            txtstory.Focus()
        Catch ex As Exception
            MsgBox("editor_btfind_Click :" & ex.Message)
            createLogFile("editor_btfind_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub StatusBarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusBarToolStripMenuItem1.Click
        Try
            ' The panel follows the item's Checked value as it stands when this handler runs.
            If StatusBarToolStripMenuItem1.Checked = True Then
                Panel1.Show()
            Else
                Panel1.Hide()
            End If
        Catch ex As Exception
            MsgBox("editor_StatusBarToolStripMenuItem1_Click :" & ex.Message)
            createLogFile("editor_StatusBarToolStripMenuItem1_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub lblexit_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblexit.MouseHover
        Try
            ' The label's border goes flat on hover; a click sets it back to 3D.
            lblexit.BorderStyle = BorderStyle.None
        Catch ex As Exception
            MsgBox("editor_lblexit_MouseHover :" & ex.Message)
            createLogFile("editor_lblexit_MouseHover :" & ex.Message)
        End Try
    End Sub

    Private Sub lblexit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblexit.MouseLeave
        Try
            lblexit.BackColor = Color.Transparent
            lblexit.ForeColor = Color.Black
        Catch ex As Exception
            MsgBox("editor_lblexit_MouseLeave :" & ex.Message)
            createLogFile("editor_lblexit_MouseLeave :" & ex.Message)
        End Try
    End Sub

    Private Sub lblexit_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblexit.MouseMove
        Try
            ' MouseMove highlights the label, and MouseLeave sets the colours back, which gives a
            ' hover effect.
            lblexit.BackColor = Color.DarkBlue
            lblexit.ForeColor = Color.White
        Catch ex As Exception
            MsgBox("editor_lblexit_MouseMove :" & ex.Message)
            createLogFile("editor_lblexit_MouseMove :" & ex.Message)
        End Try
    End Sub

    Private Sub HindiUniToolStripMenuItem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HindiUniToolStripMenuItem.CheckedChanged
        Try
            If HindiUniToolStripMenuItem.Checked = True Then

                ' Every text input on the form, the find box included, moves to the regional font
                ' at regionalfontsize. The heading also gets bold.
                txtstory.Font = New System.Drawing.Font(regionalfont, regionalfontsize)
                txttopheading.Font = New System.Drawing.Font(regionalfont, regionalfontsize, FontStyle.Bold)
                ComboBox1.Font = New System.Drawing.Font(regionalfont, regionalfontsize)
                ComboBox2.Font = New System.Drawing.Font(regionalfont, regionalfontsize)
                txtfind.Font = New System.Drawing.Font(regionalfont, regionalfontsize)
                EnglishToolStripMenuItem.Checked = False
                HindiToolStripMenuItem.Checked = False

            ElseIf Not EnglishToolStripMenuItem.Checked Then
                ' Unchecking this item, unless for English, checks Hindi again, so one layout item stays checked.
                HindiToolStripMenuItem.Checked = True
            End If
        Catch ex As Exception
            MsgBox("editor_HindiUniToolStripMenuItem_CheckedChanged :" & ex.Message)
            createLogFile("editor_HindiUniToolStripMenuItem_CheckedChanged :" & ex.Message)
        End Try
    End Sub

    Private Sub txttopheading_Enter1(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub txtstory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtstory.KeyDown
        ' KeyPressEventArgs does not carry modifier keys, so the Shift state is kept here for the
        ' KeyPress handler that follows.
        boolshift = e.Shift
    End Sub

    ' ------------------Keypress event for for phonetic and remington keyboard for converting english key code into unicode---------
    Private Sub txtstory_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtstory.KeyPress
        Try
            ' Typed text is not saved yet, so closing asks again.
            savecheck = False
            Dim _result As Integer
            ' The layout is picked by the exact combo text "Phonatic" or "Remington" where the story is
            ' in the regional font; any other text or font leaves the key press unconverted.
            If ToolStripComboBox1.Text = "Phonatic" And txtstory.Font.Name = regionalfont Then

                ' keypressphon gets the typed character, the Shift flag and the story box, and
                ' returns a character code. Results 132, 133, 137, 152 and 154 are swapped for the
                ' fixed code points shown, and 148 is swapped for special_char. Any other result
                ' becomes the character itself; for example, 97 gives ChrW(97).
                _result = keypressphon(e.KeyChar, boolshift, txtstory)

                If _result = 132 Then
                    e.KeyChar = ChrW(8222)
                ElseIf _result = 133 Then
                    e.KeyChar = ChrW(8230)
                ElseIf _result = 137 Then
                    e.KeyChar = ChrW(8240)
                ElseIf _result = 148 Then
                    e.KeyChar = CChar(special_char)
                ElseIf _result = 152 Then
                    e.KeyChar = ChrW(732)
                ElseIf _result = 154 Then
                    e.KeyChar = ChrW(353)
                Else
                    e.KeyChar = ChrW(_result)
                End If

                ' Only the sixteen result codes listed here start tmr_refresh. Other results leave
                ' the timer as it is.
                If _result = 71 Or _result = 200 Or _result = 212 Or _result = 203 Or _result = 96 Or _result = 133 Or _result = 222 Or _result = 90 Or _result = 208 Or _result = 132 Or _result = 97 Or _result = 209 Or _result = 202 Or _result = 105 Or _result = 104 Or _result = 106 Then
                    tmr_refresh.Enabled = True
                End If
            ElseIf ToolStripComboBox1.Text = "Remington" And txtstory.Font.Name = regionalfont Then
                ' The Remington path works exactly like the phonetic one, with keypressreming
                ' producing the code. The swaps and the refresh set are the same.
                _result = keypressreming(e.KeyChar, boolshift, txtstory)
                If _result = 132 Then
                    e.KeyChar = ChrW(8222)
                ElseIf _result = 133 Then
                    e.KeyChar = ChrW(8230)
                ElseIf _result = 137 Then
                    e.KeyChar = ChrW(8240)
                ElseIf _result = 148 Then
                    e.KeyChar = CChar(special_char)
                ElseIf _result = 152 Then
                    e.KeyChar = ChrW(732)
                ElseIf _result = 154 Then
                    e.KeyChar = ChrW(353)
                Else
                    e.KeyChar = ChrW(_result)
                End If

                If _result = 71 Or _result = 200 Or _result = 212 Or _result = 203 Or _result = 96 Or _result = 133 Or _result = 222 Or _result = 90 Or _result = 208 Or _result = 132 Or _result = 97 Or _result = 209 Or _result = 202 Or _result = 105 Or _result = 104 Or _result = 106 Then
                    tmr_refresh.Enabled = True
                End If
            End If
            ' The test runs after conversion, so words() runs only when the character that gets
            ' inserted is a space, whatever key was pressed.
            If e.KeyChar = " "c Then words()
        Catch ex As Exception
            MsgBox("editor_txtstory_KeyPress :" & ex.Message)
            createLogFile("editor_txtstory_KeyPress :" & ex.Message)
        End Try
    End Sub

    'This sub will create control from user and add a label to show that control in the new controls tab to the left
    Private Sub makecontrol(ByVal controlname As String, ByVal headcontent1 As String)
        Try
            ' Only the four names tested below get a control name. Any other name leaves
            ' controlstrname unset.
            If Not controlname = "" Then
                Dim controlstrname As String
                If controlname = "Heading" Then
                    controlstrname = "txttopheading"
                ElseIf controlname = "Sub Heading" Then
                    controlstrname = "txtsubheading"
                ElseIf controlname = "Comment" Then
                    controlstrname = "txtComment"
                ElseIf controlname = "Intro" Then
                    controlstrname = "txtIntro"
                End If
                Dim latestcontrol As Control
                ' The loop finds the lowest non-story box in Panel2, meaning the one with the
                ' greatest Top, so the new box can go under it. At least one such box must exist;
                ' otherwise latestcontrol stays Nothing and placing the box throws into the Catch.
                ' A box that already has the target name ends the method with a message, before
                ' anything is added.
                For Each ctrl As Control In SplitContainer2.Panel2.Controls
                    If ctrl.Name.ToLower <> "txtstory" Then
                        If latestcontrol Is Nothing Then
                            latestcontrol = ctrl
                        ElseIf ctrl.Top > latestcontrol.Top Then
                            latestcontrol = ctrl
                        End If
                    End If
                    If ctrl.Name.ToLower = LCase(controlstrname) Then
                        MsgBox("You have already added this style")
                        Exit Sub
                    End If
                Next
                Dim tb As New TextBox
                tb.Name = controlstrname
                SplitContainer2.Panel2.Controls.Add(tb)
                ' The new box copies the size of the lowest box and sits 10 pixels below it. For
                ' example, a box at Top 20 and Height 40 puts the new one at Top 70.
                tb.Top = latestcontrol.Top + latestcontrol.Height + 10
                tb.Left = latestcontrol.Left
                tb.Height = latestcontrol.Height
                tb.Width = latestcontrol.Width
                ' The top splitter is moved only while it is under 200, so that the new box shows.
                ' A larger distance is left alone.
                If SplitContainer1.SplitterDistance < 200 Then
                    SplitContainer1.SplitterDistance = tb.Top + tb.Height + 20
                End If
                Dim lbl As New Label
                SplitContainer2.Panel1.Controls.Add(lbl)
                lbl.Text = controlname
                ' The label name is "Lbl_" plus the style name. cap_Click and removets_click take
                ' the style name back from this text after the underscore.
                lbl.Name = "Lbl_" & controlname
                lbl.Top = tb.Top
                tb.Font = latestcontrol.Font
                ' The new box shares the heading box's key handlers, so typing in it gets the same
                ' treatment.
                AddHandler tb.KeyDown, AddressOf txttopheading_KeyDown
                AddHandler tb.KeyPress, AddressOf txttopheading_KeyPress
                AddHandler lbl.MouseDown, AddressOf cap_Click
                tb.Multiline = True
                lbl.Top = tb.Top
                lbl.Font = lblhead.Font
                lbl.Left = lblhead.Left
                lbl.Width = lblhead.Width
                lbl.Height = latestcontrol.Height
                Dim headcontent As String
                ' Any selection is cut from the story, but the box text comes from headcontent1.
                If Not txtstory.SelectedText = "" Then
                    headcontent = txtstory.SelectedText
                    txtstory.SelectedText = ""
                End If
                tb.Text = headcontent1
            End If
        Catch ex As Exception
            MsgBox("editor_makecontrol :" & ex.Message)
            createLogFile("editor_makecontrol :" & ex.Message)
        End Try
    End Sub

    Private Sub cap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cms As New ContextMenuStrip
        Dim mntscriptmnu As New ToolStripMenuItem
        Try
            ' Only a right button acts. The Shared MouseButtons property gives the buttons held
            ' down when the MouseDown handler runs.
            If MouseButtons = Windows.Forms.MouseButtons.Right Then
                Dim ctrlname As String = CType(sender, Label).Name.ToString
                ' The text after the first underscore is the style name. For example, "Lbl_Sub
                ' Heading" has its "_" at position 4, so Mid from 5 gives "Sub Heading".
                Dim actctrlname As String = Mid(ctrlname, InStr(1, ctrlname, "_", CompareMethod.Binary) + 1, ctrlname.Length)
                ' The tag keeps both the label name and the style name, split by "~", which
                ' removets_click splits apart again.
                mntscriptmnu.Tag = ctrlname & "~" & actctrlname
                mntscriptmnu.Text = "Remove " & actctrlname
                cms.Items.Add(mntscriptmnu)
                ' A menu built by an earlier right-click is disposed before the new one replaces
                ' it, so menus do not pile up.
                If CType(sender, Label).ContextMenuStrip IsNot Nothing Then
                    CType(sender, Label).ContextMenuStrip.Dispose()
                End If
                CType(sender, Label).ContextMenuStrip = cms
                AddHandler mntscriptmnu.Click, AddressOf removets_click
            End If
        Catch ex As Exception
            MsgBox("editor_cap_Click :" & ex.Message)
            createLogFile("editor_cap_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub removets_click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim val As String = CType(sender, ToolStripMenuItem).Tag.ToString
            Dim tags() As String = val.Split("~"c)
            ' tags(0) is the label name in Panel1 and tags(1) is the style name shown, which is
            ' mapped next to the box name in Panel2.
            Dim strname As String = tags(0)
            Dim topheading As String = tags(1)
            ' Any other style name is used as it is, which matches boxes that ToolStripComboBox2
            ' named from free combo text.
            If topheading = "Sub Heading" Then
                topheading = "txtsubheading"
            ElseIf topheading = "Comment" Then
                topheading = "txtComment"
            ElseIf topheading = "Intro" Then
                topheading = "txtIntro"
            End If
            Dim ctrl As Control
            Dim secondlastctrl As Control
            Dim firstlastctrl As Control
            Dim thirdlastctrl As Control
            ' After the loop, ctrl holds the last label; secondlastctrl, firstlastctrl and
            ' thirdlastctrl hold the last three, from the last back.
            For Each ctrl In SplitContainer2.Panel1.Controls
                If secondlastctrl Is Nothing Then
                    secondlastctrl = ctrl
                ElseIf firstlastctrl Is Nothing Then
                    firstlastctrl = secondlastctrl
                    secondlastctrl = ctrl
                Else
                    thirdlastctrl = firstlastctrl
                    firstlastctrl = secondlastctrl
                    secondlastctrl = ctrl
                End If
            Next
            ' With three or more labels, removing the label just before the last one moves the
            ' last label up to that Top, which closes the gap. Removing the last label needs no
            ' move. With fewer than three labels, nothing moves.
            If Not firstlastctrl Is Nothing Then
                If Not thirdlastctrl Is Nothing Then
                    If firstlastctrl.Name = strname Then
                        ctrl.Top = secondlastctrl.Top
                        secondlastctrl.Top = firstlastctrl.Top
                    ElseIf secondlastctrl.Name = strname Then
                        ctrl.Top = secondlastctrl.Top
                    End If
                End If
            End If
            ctrl = Nothing
            secondlastctrl = Nothing
            firstlastctrl = Nothing
            thirdlastctrl = Nothing
            ' The same walk over Panel2 finds the last three boxes, so that the layout can close
            ' up after the target box goes.
            For Each ctrl In SplitContainer2.Panel2.Controls
                If secondlastctrl Is Nothing Then
                    secondlastctrl = ctrl
                ElseIf firstlastctrl Is Nothing Then
                    firstlastctrl = secondlastctrl
                    secondlastctrl = ctrl
                Else
                    thirdlastctrl = firstlastctrl
                    firstlastctrl = secondlastctrl
                    secondlastctrl = ctrl
                End If
            Next
            If Not firstlastctrl Is Nothing Then
                If Not thirdlastctrl Is Nothing Then
                    ' If the target is the box just before the last, the last box moves up into
                    ' its slot.
                    If firstlastctrl.Name = topheading Then
                        ctrl.Top = secondlastctrl.Top
                        secondlastctrl.Top = firstlastctrl.Top
                    ElseIf secondlastctrl.Name = topheading Then
                        If secondlastctrl.Name = ctrl.Name Then
                            ctrl = firstlastctrl
                        End If
                    End If
                End If
                ' If the target is the last box, the one before it becomes the box the splitter is
                ' measured from.
                If secondlastctrl.Name = topheading Then
                    ctrl = firstlastctrl
                End If
                ' The splitter lands 10 pixels under the box that now ends the layout. For
                ' example, with boxes at Top 10, 60 and 110, each 40 high, removing the one at 60
                ' moves the last to 60 and gives 60+40+10 = 110.
                SplitContainer1.SplitterDistance = ctrl.Top + ctrl.Height + 10
            End If
            ' The controls are looked up before RemoveByKey so that they can be disposed
            ' afterwards; removing alone does not dispose them. Both calls act on the first
            ' control with that name.
            Dim lblgone As Control = SplitContainer2.Panel1.Controls(strname)
            Dim tbgone As Control = SplitContainer2.Panel2.Controls(topheading)
            SplitContainer2.Panel1.Controls.RemoveByKey(strname)
            SplitContainer2.Panel2.Controls.RemoveByKey(topheading)
            If lblgone IsNot Nothing Then lblgone.Dispose()
            If tbgone IsNot Nothing Then tbgone.Dispose()
        Catch ex As Exception
            MsgBox("editor_removets_click :" & ex.Message)
            createLogFile("editor_removets_click :" & ex.Message)
        End Try
    End Sub

    Private Sub cretecgandvoiceover()
        ' Mono fails (and drops text) replacing a selection that starts with a line break: the break stays out of it.
        If txtstory.SelectedText.StartsWith(vbLf) Then txtstory.Select(txtstory.SelectionStart + 1, txtstory.SelectionLength - 1)
        If ToolStripComboBox2.Text = "VoiceHover" Then
            startpoint = txtstory.SelectionStart
            selectedlength = txtstory.SelectionLength
            ' ReDim Preserve grows both arrays to voindex+1 entries while keeping the earlier
            ' ones. Each branch then stores this selection at slot voindex and advances the index,
            ' so the arrays hold one start and one length for each mark made.
            ReDim Preserve voStartIndex(voindex)
            ReDim Preserve volengthIndex(voindex)
            If Not UBound(voStartIndex) = 0 Then
                voStartIndex(voindex) = startpoint
                volengthIndex(voindex) = selectedlength
                voindex = voindex + 1
            Else
                voStartIndex(0) = startpoint
                volengthIndex(0) = selectedlength
                voindex = voindex + 1
            End If
            txtstory.SelectionColor = Color.DarkBlue
            ' The selection is replaced by itself plus a space and a line break, which puts the
            ' voice-over text on its own line.
            txtstory.SelectedText = txtstory.SelectedText + " " + Environment.NewLine
            ' Text put in through SelectedText keeps no colour under Mono: colour it again.
            txtstory.Select(startpoint, selectedlength)
            txtstory.SelectionColor = Color.DarkBlue
            ' start+len+2 is just past the added space and break, each counted as one character.
            ' Stepping back 2 and selecting 1 picks the space, which is turned black. For example,
            ' start 10 and length 5 give 17, then the space at 15.
            txtstory.Select(startpoint + selectedlength + 2, 0)
            txtstory.SelectionStart = txtstory.SelectionStart + txtstory.SelectionLength - 2
            txtstory.SelectionLength = 1
            txtstory.SelectionColor = Color.Black
        ElseIf ToolStripComboBox2.Text = "CG" Then
            cgstartpoint = txtstory.SelectionStart
            cgselectedlength = txtstory.SelectionLength
            ' CG marks share cgStartIndex, cglengthIndex and cgindex with Comment marks, so the
            ' two kinds go into one list in the order they are made.
            ReDim Preserve cgStartIndex(cgindex)
            ReDim Preserve cglengthIndex(cgindex)
            If Not UBound(cgStartIndex) = 0 Then
                cgStartIndex(cgindex) = cgstartpoint
                cglengthIndex(cgindex) = cgselectedlength
                cgindex = cgindex + 1
            Else
                cgStartIndex(0) = cgstartpoint
                cglengthIndex(0) = cgselectedlength
                cgindex = cgindex + 1
            End If
            ' CG text is set to the story's font at size 16, regular, and coloured red, and then a
            ' line break is added after it.
            txtstory.SelectionFont = New System.Drawing.Font(txtstory.Font.Name, 16, FontStyle.Regular)
            txtstory.SelectionColor = Color.Red
            txtstory.SelectedText = txtstory.SelectedText + Environment.NewLine
            txtstory.Select(cgstartpoint, cgselectedlength)
            txtstory.SelectionFont = New System.Drawing.Font(txtstory.Font.Name, 16, FontStyle.Regular)
            txtstory.SelectionColor = Color.Red
            ' The caret goes past the text and its added break, at start+len+1.
            txtstory.Select(cgstartpoint + cgselectedlength + 1, 0)
        ElseIf ToolStripComboBox2.Text = "Comment" Then
            cgstartpoint = txtstory.SelectionStart
            cgselectedlength = txtstory.SelectionLength
            ReDim Preserve cgStartIndex(cgindex)
            ReDim Preserve cglengthIndex(cgindex)
            If Not UBound(cgStartIndex) = 0 Then
                cgStartIndex(cgindex) = cgstartpoint
                cglengthIndex(cgindex) = cgselectedlength
                cgindex = cgindex + 1
            Else
                cgStartIndex(0) = cgstartpoint
                cglengthIndex(0) = cgselectedlength
                cgindex = cgindex + 1
            End If
            txtstory.SelectionColor = Color.Green
            ' Comment text is wrapped in line breaks before and after. The leading break shifts
            ' the text by one, which is why the recolour selects from start+1 and the caret goes
            ' to start+len+2.
            txtstory.SelectedText = Environment.NewLine & txtstory.SelectedText & Environment.NewLine
            txtstory.Select(cgstartpoint + 1, cgselectedlength)
            txtstory.SelectionColor = Color.Green
            txtstory.Select(cgstartpoint + cgselectedlength + 2, 0)
        End If
    End Sub

    Private Sub ToolStripComboBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripComboBox2.TextChanged
        Try
            ' Setting the combo text back to "" at the end fires this handler again, and this test
            ' makes that second call do nothing.
            If ToolStripComboBox2.Text <> "" Then
                ' Every style needs selected story text; with no selection there is a message and
                ' nothing changes.
                If txtstory.SelectedText = "" Then
                    MsgBox("Please select some text")
                    Exit Sub
                Else
                    Dim controlstrname As String
                    If ToolStripComboBox2.Text = "Heading" Then
                        controlstrname = "txttopheading"
                    ElseIf ToolStripComboBox2.Text = "Sub Heading" Then
                        controlstrname = "txtsubheading"
                    ElseIf ToolStripComboBox2.Text = "Intro" Then
                        controlstrname = "txtIntro"
                    ElseIf ToolStripComboBox2.Text = "CG" Or ToolStripComboBox2.Text = "VoiceHover" Or ToolStripComboBox2.Text = "Comment" Then
                        ' Inline marks return here: the story is styled in place, txtstory_Click
                        ' is run as if clicked, and no box is made.
                        cretecgandvoiceover()
                        txtstory_Click(txtstory, EventArgs.Empty)
                        Exit Sub
                    Else
                        ' Any other combo text, trimmed, becomes the box name, so custom styles
                        ' get boxes named after their own text.
                        controlstrname = Trim(ToolStripComboBox2.Text)
                    End If
                    Dim latestcontrol As Control
                    For Each ctrl As Control In SplitContainer2.Panel2.Controls
                        If ctrl.Name.ToLower <> "txtstory" Then
                            If latestcontrol Is Nothing Then
                                latestcontrol = ctrl
                            ElseIf ctrl.Top > latestcontrol.Top Then
                                latestcontrol = ctrl
                            End If
                        End If
                        ' A box for this style that already exists is reused if it is empty,
                        ' filled with the selection that is cut from the story. If it already has
                        ' text, the method stops with a message.
                        If ctrl.Name.ToLower = LCase(controlstrname) Then
                            If ctrl.Text = "" Then
                                ctrl.Text = txtstory.SelectedText
                                txtstory.SelectedText = ""
                                Exit Sub
                            Else
                                MsgBox("You have alredy added this style")
                                Exit Sub
                            End If
                        End If
                    Next
                    ' From here the box and label are built as in makecontrol. The differences are
                    ' that the label text comes from the combo, and the box gets the selection
                    ' that is cut from the story.
                    Dim tb As New TextBox
                    tb.Name = controlstrname
                    SplitContainer2.Panel2.Controls.Add(tb)
                    tb.Top = latestcontrol.Top + latestcontrol.Height + 10
                    tb.Left = latestcontrol.Left
                    tb.Height = latestcontrol.Height
                    tb.Width = latestcontrol.Width
                    If SplitContainer1.SplitterDistance < 200 Then
                        SplitContainer1.SplitterDistance = tb.Top + tb.Height + 20
                    End If
                    Dim lbl As New Label
                    SplitContainer2.Panel1.Controls.Add(lbl)
                    lbl.Text = ToolStripComboBox2.Text
                    lbl.Name = "Lbl_" & Trim(ToolStripComboBox2.Text)
                    lbl.Top = tb.Top
                    tb.Font = latestcontrol.Font
                    AddHandler tb.KeyDown, AddressOf txttopheading_KeyDown
                    AddHandler tb.KeyPress, AddressOf txttopheading_KeyPress
                    AddHandler lbl.MouseDown, AddressOf cap_Click
                    tb.Multiline = True
                    lbl.Top = tb.Top
                    lbl.Font = lblhead.Font
                    lbl.Left = lblhead.Left
                    lbl.Width = lblhead.Width
                    lbl.Height = latestcontrol.Height
                    Dim headcontent As String
                    If Not txtstory.SelectedText = "" Then
                        headcontent = txtstory.SelectedText
                        txtstory.SelectedText = ""
                    End If
                    tb.Text = headcontent
                    ' The combo is cleared and focus goes back to the story, ready for the next
                    ' selection.
                    ToolStripComboBox2.Text = ""
                    txtstory.Focus()
                End If
            End If
        Catch ex As Exception
            MsgBox("editor_ToolStripComboBox2_TextChanged :" & ex.Message)
            createLogFile("editor_ToolStripComboBox2_TextChanged :" & ex.Message)
        End Try
    End Sub

End Class
