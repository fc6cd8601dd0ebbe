Imports System.IO

''' <summary>
''' Handlers of the TV-script editor whose controls had no code joined: the formatting, edit,
''' language, print and backup handlers are the ones of the story editor (editor.EditFormat.vb,
''' editor.LanguageBackup.vb, editor.PrintSpellMarks.vb, editor.HeadingStyles.vb); the CG / video
''' items of the story's context menu mark segments in the colours BoldSave reads back (CG Red,
''' media Olive).
''' </summary>
Partial Public Class editortv
    Inherits System.Windows.Forms.Form

#Region "format"
    ' Bold, italic and underline toggle one style on the selected story text and keep the other
    ' two; with nothing selected they act on the whole heading.
    Private Sub Bold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bold.Click
        Try
            togglestyle(FontStyle.Bold)
        Catch ex As Exception
            MsgBox("editor_Bold_Click :" & ex.Message)
            getfunction.createLogFile("editor_Bold_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub Itelic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Itelic.Click
        Try
            togglestyle(FontStyle.Italic)
        Catch ex As Exception
            MsgBox("editor_Itelic_Click :" & ex.Message)
            getfunction.createLogFile("editor_Itelic_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub Underline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Underline.Click
        Try
            togglestyle(FontStyle.Underline)
        Catch ex As Exception
            MsgBox("editor_Underline_Click :" & ex.Message)
            getfunction.createLogFile("editor_Underline_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub togglestyle(ByVal style As FontStyle)
        Dim keep As FontStyle = FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline
        If txtstory.SelectedText <> Nothing Then
            ' Mono reports the style before the selection in SelectionFont after a style change: select it again.
            txtstory.Select(txtstory.SelectionStart, txtstory.SelectionLength)
            txtstory.SelectionFont = New Font(txtstory.SelectionFont, (txtstory.SelectionFont.Style And keep) Xor style)
        Else
            txttopheading.Font = New Font(txttopheading.Font, (txttopheading.Font.Style And keep) Xor style)
        End If
    End Sub

    Private Sub FontToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FontToolStripMenuItem1.Click
        Try
            ' The focus is read before the dialog: under Mono it is not back in the box when ShowDialog returns.
            Dim storyfocused As Boolean = txtstory.Focused, headingfocused As Boolean = txttopheading.Focused
            ' The boxes get copies: Mono's font dialog frees its Font when the choice changes in its next use.
            If Fnd.ShowDialog = Windows.Forms.DialogResult.OK Then
                If storyfocused = True Then
                    If txtstory.SelectedText = "" Then
                        txtstory.Font = CType(Fnd.Font.Clone(), Font)
                    Else
                        txtstory.SelectionFont = CType(Fnd.Font.Clone(), Font)
                    End If
                ElseIf headingfocused = True Then
                    txttopheading.Font = CType(Fnd.Font.Clone(), Font)
                End If
            End If
        Catch ex As Exception
            MsgBox("editor_FontToolStripMenuItem1_Click :" & ex.Message)
            getfunction.createLogFile("editor_FontToolStripMenuItem1_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        Try
            If txtstory.SelectedText = "" Then
                If cd.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
                txtstory.ForeColor = cd.Color
            Else
                If cd.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
                txtstory.SelectionColor = cd.Color
            End If
        Catch ex As Exception
            MsgBox("editor_ToolStripButton5_Click :" & ex.Message)
            getfunction.createLogFile("editor_ToolStripButton5_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub RightAllignmentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RightAllignmentToolStripMenuItem.Click
        txtstory.SelectionAlignment = HorizontalAlignment.Right
    End Sub

    Private Sub CenterAllignmentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CenterAllignmentToolStripMenuItem.Click
        txtstory.SelectionAlignment = HorizontalAlignment.Center
    End Sub

    Private Sub LeftAllignmentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeftAllignmentToolStripMenuItem.Click
        txtstory.SelectionAlignment = HorizontalAlignment.Left
    End Sub

    ' Right Align / Top Align of the Roman pane's menu (ContextMenuStrip3): the Roman version
    ' beside the script (Vertical) or above it (Horizontal).
    Private Sub RightAlignToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RightAlignToolStripMenuItem.Click
        splitStoryBothLang.Orientation = Orientation.Vertical
    End Sub

    Private Sub LeftAlignToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeftAlignToolStripMenuItem.Click
        splitStoryBothLang.Orientation = Orientation.Horizontal
    End Sub

    ' Narrows the story to a column about 500 wide (Collapse) or gives it its width back (Expand).
    ' Mono keeps no right indent in a RichTextBox, so the story's pane takes the margin.
    Private Sub btnexpend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexpend.Click
        If btnexpend.Text = "Collapse" Then
            splitStoryBothLang.Panel2.Padding = New Padding(0, 0, txtstory.Width - 501.6, 0)
            btnexpend.Text = "Expand"
        Else
            splitStoryBothLang.Panel2.Padding = New Padding(0)
            btnexpend.Text = "Collapse"
        End If
    End Sub

    ' Lights the B / I / U button of the style under the caret.
    Private Sub txtstory_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtstory.MouseClick
        Try
            Dim sel As Integer = txtstory.SelectionFont.Style
            Bold.BackColor = IIf(sel = 1 Or sel = 3, Color.LightBlue, Color.Transparent)
            Itelic.BackColor = IIf(sel = 2 Or sel = 3, Color.LightBlue, Color.Transparent)
            Underline.BackColor = IIf(sel = 4, Color.LightBlue, Color.Transparent)
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "edit"
    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        txtstory.SelectAll()
    End Sub

    Private Sub DateTimeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimeToolStripMenuItem.Click
        Try
            txtstory.SelectedText = Date.Now
        Catch ex As Exception
            MsgBox("editor_DateTimeToolStripMenuItem_Click :" & ex.Message)
            getfunction.createLogFile("editor_DateTimeToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub ReplaceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReplaceToolStripMenuItem.Click
        Try
            frmReplace.Tag = "R"
            edittv = Me
            frmReplace.Show()
        Catch ex As Exception
            MsgBox("editor_ReplaceToolStripMenuItem_Click :" & ex.Message)
            getfunction.createLogFile("editor_ReplaceToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub

    ' Replace all (find box): every ComboBox1 text in the story becomes the ComboBox2 text.
    Private Sub Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            txtstory.Text = txtstory.Text.Replace(ComboBox1.Text, ComboBox2.Text)
            txtstory.Focus()
        Catch ex As Exception
            MsgBox("editor_Button_Click :" & ex.Message)
            getfunction.createLogFile("editor_Button_Click :" & ex.Message)
        End Try
    End Sub

    ' Cut / Copy / Paste of ContextMenuStrip2 act on the box the menu was opened on.
    Private Sub Cut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cut.Click
        CType(CType(CType(sender, ToolStripMenuItem).Owner, ContextMenuStrip).SourceControl, RichTextBox).Cut()
    End Sub

    Private Sub Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Copy.Click
        CType(CType(CType(sender, ToolStripMenuItem).Owner, ContextMenuStrip).SourceControl, RichTextBox).Copy()
    End Sub

    Private Sub Paste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Paste.Click
        CType(CType(CType(sender, ToolStripMenuItem).Owner, ContextMenuStrip).SourceControl, RichTextBox).Paste()
    End Sub

    Private Sub txtstory_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtstory.TextChanged
        Try
            If txtstory.Text = "" Then Exit Sub
            UndoToolStripMenuItem.Enabled = True
            words()
        Catch ex As Exception
            MsgBox("editor_txtstory_TextChanged :" & ex.Message)
            getfunction.createLogFile("editor_txtstory_TextChanged :" & ex.Message)
        End Try
    End Sub

    ' The caret before a right click opens the CG / video menu.
    Private Sub txtstory_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtstory.MouseDown
        sel_cur_pos = txtstory.SelectionStart
    End Sub

    Private Sub txtstory_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtstory.MouseLeave
    End Sub

    ' The style is applied when its text is chosen (ToolStripComboBox2_TextChanged).
    Private Sub ToolStripComboBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripComboBox2.Click
    End Sub
#End Region

#Region "keyboard and language"
    Private Sub ToolStripComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripComboBox1.SelectedIndexChanged
        Try
            If ToolStripComboBox1.Text <> "Roman" Then
                txtstory.SelectionFont = New Font(regionalfont, regionalfontsize, FontStyle.Regular)
            End If
        Catch ex As Exception
            MsgBox("editor_ToolStripComboBox1_SelectedIndexChanged :" & ex.Message)
            getfunction.createLogFile("editor_ToolStripComboBox1_SelectedIndexChanged :" & ex.Message)
        End Try
    End Sub

    ' Ctrl+T switches the keyboard between Roman and Remington.
    Private Sub editor_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.Control And e.KeyCode = Keys.T Then
                If ToolStripComboBox1.Text = "Roman" Then
                    ToolStripComboBox1.Text = "Remington"
                    ToolStripComboBox1_SelectedIndexChanged(sender, e)
                ElseIf ToolStripComboBox1.Text = "Remington" Then
                    ToolStripComboBox1.Text = "Roman"
                    ToolStripComboBox1_SelectedIndexChanged(sender, e)
                End If
            End If
        Catch ex As Exception
            MsgBox("editor_KeyDown :" & ex.Message)
            getfunction.createLogFile("editor_KeyDown :" & ex.Message)
        End Try
    End Sub

    ' One of the three language items stays checked: unchecking Hindi or English checks the other unless Hindi Unicode is.
    Private Sub HindiToolStripMenuItem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HindiToolStripMenuItem.CheckedChanged
        Try
            If HindiToolStripMenuItem.Checked = True Then
                txtstory.Font = New Font(regionalfont, regionalfontsize)
                txttopheading.Font = New Font(regionalfont, regionalfontsize, FontStyle.Bold)
                ComboBox1.Font = New Font(regionalfont, regionalfontsize)
                ComboBox2.Font = New Font(regionalfont, regionalfontsize)
                txtfind.Font = New Font(regionalfont, regionalfontsize)
                EnglishToolStripMenuItem.Checked = False
                HindiUniToolStripMenuItem.Checked = False
            ElseIf Not HindiUniToolStripMenuItem.Checked Then
                EnglishToolStripMenuItem.Checked = True
            End If
        Catch ex As Exception
            MsgBox("editor_HindiToolStripMenuItem_Click :" & ex.Message)
            getfunction.createLogFile("editor_HindiToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub EnglishToolStripMenuItem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnglishToolStripMenuItem.CheckedChanged
        Try
            If EnglishToolStripMenuItem.Checked = True Then
                HindiToolStripMenuItem.Checked = False
                HindiUniToolStripMenuItem.Checked = False
                ComboBox1.Font = New Font(englishfont, englishfontsize)
                ComboBox2.Font = New Font(englishfont, englishfontsize)
                txtfind.Font = New Font(englishfont, englishfontsize)
            ElseIf Not HindiUniToolStripMenuItem.Checked Then
                HindiToolStripMenuItem.Checked = True
            End If
        Catch ex As Exception
            MsgBox("editor_EnglishToolStripMenuItem_Click :" & ex.Message)
            getfunction.createLogFile("editor_EnglishToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub
#End Region

#Region "CG, video and colour legend"
    ' Insert CG: the CG branch of the style combo (Red, which BoldSave saves as \CGPos).
    Private Sub InsertCGToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertCGToolStripMenuItem.Click
        Try
            If txtstory.SelectedText = "" Then
                MsgBox("Please select some text")
                Exit Sub
            End If
            ' Mono's ToolStripComboBox raises TextChanged first with the box's old style, which is then
            ' applied again: the box itself is set.
            ToolStripComboBox2.ComboBox.Text = ""
            ToolStripComboBox2.ComboBox.Text = "CG"
        Catch ex As Exception
            MsgBox("editor_InsertCGToolStripMenuItem_Click :" & ex.Message)
            getfunction.createLogFile("editor_InsertCGToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub

    ' Update CG: the selection becomes the CG that starts where it starts (a new one if none does).
    Private Sub UpdateCGToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateCGToolStripMenuItem.Click
        Try
            If txtstory.SelectedText = "" Then
                MsgBox("Please select some text")
                Exit Sub
            End If
            Dim i As Integer = cgentry(txtstory.SelectionStart)
            If i < 0 Then
                ReDim Preserve cgStartIndex(cgindex)
                ReDim Preserve cglengthIndex(cgindex)
                i = cgindex
                cgindex = cgindex + 1
            End If
            cgStartIndex(i) = txtstory.SelectionStart
            cglengthIndex(i) = txtstory.SelectionLength
            txtstory.SelectionFont = New Font(txtstory.Font.Name, 16, FontStyle.Regular)
            txtstory.SelectionColor = Color.Red
        Catch ex As Exception
            MsgBox("editor_UpdateCGToolStripMenuItem_Click :" & ex.Message)
            getfunction.createLogFile("editor_UpdateCGToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub

    ' Delete CG: the selected text goes back to story text and its CG entry is dropped.
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        Try
            If txtstory.SelectedText = "" Then
                MsgBox("Please select some text")
                Exit Sub
            End If
            Dim i As Integer = cgentry(txtstory.SelectionStart)
            If i >= 0 Then
                For j As Integer = i To cgindex - 2
                    cgStartIndex(j) = cgStartIndex(j + 1)
                    cglengthIndex(j) = cglengthIndex(j + 1)
                Next
                cgindex = cgindex - 1
                ReDim Preserve cgStartIndex(cgindex - 1)
                ReDim Preserve cglengthIndex(cgindex - 1)
            End If
            txtstory.SelectionFont = txtstory.Font
            txtstory.SelectionColor = Color.Black
        Catch ex As Exception
            MsgBox("editor_DeleteToolStripMenuItem_Click :" & ex.Message)
            getfunction.createLogFile("editor_DeleteToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub

    ' Index of the CG entry that starts at pos, -1 when there is none.
    Private Function cgentry(ByVal pos As Integer) As Integer
        For i As Integer = 0 To cgindex - 1
            If CInt(cgStartIndex(i)) = pos Then Return i
        Next
        Return -1
    End Function

    ' Insert / delete video: the selection is marked as media (Olive, saved as \MEPos) or unmarked.
    Private Sub InsertVideoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertVideoToolStripMenuItem.Click
        If txtstory.SelectedText = "" Then
            MsgBox("Please select some text")
            Exit Sub
        End If
        txtstory.SelectionColor = Color.Olive
    End Sub

    Private Sub DeleteVideoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteVideoToolStripMenuItem.Click
        If txtstory.SelectedText = "" Then
            MsgBox("Please select some text")
            Exit Sub
        End If
        txtstory.SelectionColor = Color.Black
    End Sub

    ' What the segment colours of the script mean (BoldSave, OpenSTYFile).
    Private Sub ColorLegendToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorLegendToolStripMenuItem.Click
        Dim f As New frmColorlegend
        f.Show()
        f.pnllegend.Controls.Clear()
        For Each seg As KeyValuePair(Of String, Color) In New KeyValuePair(Of String, Color)() {
                New KeyValuePair(Of String, Color)("CG", Color.Red), New KeyValuePair(Of String, Color)("Voice Over", Color.DarkBlue),
                New KeyValuePair(Of String, Color)("Comment", Color.Green), New KeyValuePair(Of String, Color)("Video", Color.Olive)}
            Dim l As New Label
            l.AutoSize = False
            l.Size = New Size(220, 20)
            l.TextAlign = ContentAlignment.MiddleLeft
            l.Text = seg.Key
            l.ForeColor = seg.Value
            f.pnllegend.Controls.Add(l)
        Next
    End Sub
#End Region

#Region "share, print, backup"
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        If Trim(txtstory.SelectedText) = "" Then
            MsgBox("Please select matter", vbInformation, "Galvevo")
            Exit Sub
        End If
        SendToFacebook.txthedden.Text = Replace(Me.Text, "Editor-", "")
        SendToFacebook.txthidden_head.Text = txttopheading.Text
        SendToFacebook.txtcontent.Text = txtstory.SelectedText.Replace(vbLf, Environment.NewLine)
        SendToFacebook.ShowDialog()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click

    End Sub

    ' Agency print of the Roman version (ContextMenuStrip3), when the setting agencyprint is "Y".
    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        agencyprint = configurationAppSettings.GetValue("agencyprint", GetType(String))
        If agencyprint = "Y" Then
            RichTextBoxPrintCtrl1.Text = "Print By:- " & EmployeeName & "      - DateTime:- " & DateTime.Now.ToString("dd/MM/yyyy HH:mm:ss") & vbCrLf + vbCrLf
            RichTextBoxPrintCtrl1.SelectionStart = RichTextBoxPrintCtrl1.Text.Length
            RichTextBoxPrintCtrl1.SelectionLength = 0
            RichTextBoxPrintCtrl1.SelectionFont = New Font("Arial", 14, FontStyle.Bold)
            RichTextBoxPrintCtrl1.SelectedText = "Story" + vbCrLf + txtRomanStory.Text
            If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                PrintDocument1.Print()
            End If
        Else
            MsgBox("You have no permission to take print", MsgBoxStyle.Information, "Galvevo")
        End If
    End Sub

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        checkPrint = 0
    End Sub

    ' Prints RichTextBoxPrintCtrl1 (filled by ToolStripPrint or the agency print) page by page.
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        checkPrint = RichTextBoxPrintCtrl1.Print(checkPrint, RichTextBoxPrintCtrl1.TextLength, e)
        e.HasMorePages = checkPrint < RichTextBoxPrintCtrl1.TextLength
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            backup()
        Catch ex As Exception
            MsgBox("editor_Timer1_Tick :" & ex.Message)
            getfunction.createLogFile("editor_Timer1_Tick :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the headings and story to stybackup\ddMMyy\Empcode\&lt;story code&gt;~NN.rtf (NN one
    ''' more than the last copy; the copy eight numbers back is removed), which BackUp lists.
    ''' </summary>
    Private Sub backup()
        Dim findtext As String = Mid(Me.Text, InStr(1, Me.Text, "-", CompareMethod.Binary) + 1)
        Dim datetoday As String
        If Date.Now.Hour < 4 Then
            datetoday = Date.Today.AddDays(-1).ToString("ddMMyy")
        Else
            datetoday = Date.Today.ToString("ddMMyy")
        End If
        Dim folder As String = backuppath & filepathspretor & datetoday & filepathspretor & Empcode
        Directory.CreateDirectory(folder)
        Dim counter As String = "00"
        Count = 0
        For Each f As FileInfo In New DirectoryInfo(folder).GetFiles()
            If InStr(1, f.Name, findtext & "~", CompareMethod.Binary) = 1 Then
                Count = Count + 1
                counter = Math.Max(Val(counter), Val(Mid(f.Name, Len(findtext) + 2))).ToString("00")
            End If
        Next
        If Count >= 8 Then
            Dim old As String = folder & filepathspretor & findtext & "~" & (CInt(counter) - 7).ToString("00") & ".rtf"
            If File.Exists(old) Then File.Delete(old)
        End If
        counter = (CInt(counter) + 1).ToString("00")
        File.WriteAllText(folder & filepathspretor & findtext & "~" & counter & ".rtf", getstorywithheading(), System.Text.Encoding.UTF8)
    End Sub
#End Region

End Class
