' Runs the story editor's toolbar and menu actions: attaching pictures, sending a selection to the
' web or Facebook, previewing, heading and sub-heading labels, moving selected story text into
' styled boxes, counting selected words, collecting unknown words, and the save prompt on close.
' Before several helper forms are shown, Me is stored in the shared edit variable, and the story
' code in editorstorycode is handed on to them. Sub-heading menu items only find their label after
' the style combo has created it, and preview saves before it opens.
Imports System.Text
Partial Public Class editor
    Inherits System.Windows.Forms.Form

#Region "Declaration"

#End Region

    Public Function wordcheck(ByVal word As String) As Boolean

    End Function

    ''' <summary>
    ''' Copies the editor's story code into the shared storycode and passes it to
    ''' getfunction.getattachpicture before the picture form opens, so that form works on this
    ''' story. The remove and browse buttons are enabled before Show, so they are usable on the
    ''' first display.
    ''' </summary>
    Private Sub ToolStripButton13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton13.Click
        storycode = editorstorycode
        getfunction.getattachpicture(editorstorycode)
        Attachpicture.Cmdremovepic.Enabled = True
        Attachpicture.Btnbrowse.Enabled = True
        Attachpicture.Show()

    End Sub

    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton11.Click
        ' Stores this form in the shared edit variable, then shows SendToWeb without a modal wait.
        edit = Me
        SendToWeb.Show()
    End Sub
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        ' Trim makes a selection of only spaces count as no selection, so nothing is sent.
        If Trim(txtstory.SelectedText) = "" Then
            MsgBox("Please select matter", vbInformation, "Galvevo")
            Exit Sub
        End If
        SendToFacebook.txthedden.Text = ""
        ' Takes the story key from the window caption by dropping "Editor-", e.g. "Editor-AB12"
        ' gives "AB12" in the hidden field.
        SendToFacebook.txthedden.Text = Replace(Me.Text, "Editor-", "")
        SendToFacebook.txthidden_head.Text = txttopheading.Text
        ' A RichTextBox separates lines with a bare LF, so each one is widened to
        ' Environment.NewLine before the text reaches the Facebook form.
        SendToFacebook.txtcontent.Text = txtstory.SelectedText.Replace(vbLf, Environment.NewLine)
        ' ShowDialog is modal, so the handler does not return until the Facebook form closes.
        SendToFacebook.ShowDialog()
    End Sub

    Private Sub ToolStripButton14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton14.Click
        uplodevedio.Show()

    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click

    End Sub

    Private Sub SuggestWordToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SuggestWordToolStripMenuItem1.Click
        edit = Me
        Frmsynonyms.Show()
    End Sub

    Private Sub btnstorypreview_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnstorypreview.Click

        ' Calls the save handler first with the same sender and e, so the preview form shows the
        ' story as just saved, then gives it the story code through its label.
        cmdsave_Click(sender, e)
        frmstorypreview.lblpreview.Text = ""
        frmstorypreview.lblpreview.Text = editorstorycode
        frmstorypreview.Show()

    End Sub


    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        ' Each heading menu item writes "Heading-" plus its own caption into lblhead, e.g. an item
        ' captioned "18" gives "Heading-18".
        lblhead.Text = "Heading-" & ToolStripMenuItem6.Text
    End Sub

    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        lblhead.Text = "Heading-" & ToolStripMenuItem7.Text
    End Sub

    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        lblhead.Text = "Heading-" & ToolStripMenuItem8.Text
    End Sub

    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        lblhead.Text = "Heading-" & ToolStripMenuItem9.Text
    End Sub

    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        lblhead.Text = "Heading-" & ToolStripMenuItem10.Text
    End Sub

    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        lblhead.Text = "Heading-" & ToolStripMenuItem11.Text
    End Sub

    Private Sub ToolStripMenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem12.Click
        lblhead.Text = "Heading-" & ToolStripMenuItem12.Text
    End Sub

    Private Sub ToolStripMenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem13.Click
        lblhead.Text = "Heading-" & ToolStripMenuItem13.Text

    End Sub

    Private Sub ToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem14.Click
        lblhead.Text = "Heading-" & ToolStripMenuItem14.Text
    End Sub

    Private Sub ToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem15.Click
        lblhead.Text = "Heading-" & ToolStripMenuItem15.Text
    End Sub

    Private Sub ToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem16.Click
        lblhead.Text = "Heading-" & ToolStripMenuItem16.Text
    End Sub

    Private Sub ToolStripMenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem17.Click
        lblhead.Text = "Heading-" & ToolStripMenuItem17.Text

    End Sub

    Private Sub ToolStripMenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem18.Click
        lblhead.Text = "Heading-" & ToolStripMenuItem18.Text
    End Sub

    Private Sub ToolStripMenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem19.Click
        lblhead.Text = "Heading-" & ToolStripMenuItem19.Text
    End Sub

    Private Sub ToolStripMenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem20.Click
        lblhead.Text = "Heading-" & ToolStripMenuItem20.Text

    End Sub

    Private Sub ToolStripMenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem21.Click
        lblhead.Text = "Heading-" & ToolStripMenuItem21.Text
    End Sub

    Private Sub ToolStripMenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem22.Click
        lblhead.Text = "Heading-" & ToolStripMenuItem22.Text
    End Sub

    Private Sub ToolStripMenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem23.Click
        lblhead.Text = "Heading-" & ToolStripMenuItem23.Text
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        lblhead.Text = "Heading-" & ToolStripMenuItem4.Text
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        lblhead.Text = "Heading-" & ToolStripMenuItem5.Text
    End Sub

    Private Sub NoneToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoneToolStripMenuItem.Click
        ' None drops the suffix and restores the plain "Heading" caption.
        lblhead.Text = "Heading"
    End Sub

    ''' <summary>
    ''' Shows the number of words and characters in the current story selection.
    ''' </summary>
    Private Sub selected_word_count()
        Try
            ' Turns CRLF, CR and LF into spaces, then folds runs of four, three and two spaces
            ' down, so a run of spaces splits as one separator. Leading or trailing whitespace
            ' still leaves an empty element that is counted as a word.
            Dim wordarr() As String = Split(Replace(Replace(Replace(Replace(Replace((Replace((Me.txtstory.SelectedText), vbCrLf, " ")), vbCr, " "), vbLf, " "), "    ", " "), "   ", " "), "  ", " "), " ")
            Dim wordarr1() As String = Split(Replace(Replace(Replace(Replace(Replace((Replace((Me.txtstory.SelectedText), vbCrLf, " ")), vbCr, " "), vbLf, " "), "    ", " "), "   ", " "), "  ", " "), " ")
            ' UBound is one less than the number of pieces, so it is kept as text and 1 is added
            ' below.
            Dim words = Convert.ToString(UBound(wordarr1))
            ' The + binds before &, so the numeric string is converted and incremented first, e.g.
            ' UBound 2 gives "2" + 1 = 3 words.
            Dim msg = "Total Selected Words : " & words + 1 & " " & vbCrLf
            ' The character count is SelectionLength, so spaces and line breaks are counted too.
            msg = msg & " Total Selected Char : " & txtstory.SelectionLength & ""
            MsgBox(msg)
        Catch ex As Exception
            ' Any error is shown to the user and also passed to getfunction.createLogFile.
            MsgBox("editor_FormClosed :" & ex.Message)
            getfunction.createLogFile("editor_FormClosed :" & ex.Message)
        End Try
    End Sub

    Private Sub ToolStripMenuItem24s_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem24.Click
        ' Searches all nested controls for the label named "Lbl_Sub Heading", which the style
        ' combo handler creates as "Lbl_" plus "Sub Heading". Until a Sub Heading box has been
        ' added, nothing is found and the click does nothing.
        Dim a As Object() = Me.Controls.Find("Lbl_Sub Heading", True)
        If a.Length > 0 Then
            Dim lbl As Label = a(0)
            ' The caption becomes "Sub Heading-" plus the clicked item's text, the same pattern
            ' the heading items use on lblhead.
            lbl.Text = "Sub Heading-" & ToolStripMenuItem24.Text
        End If
    End Sub

    Private Sub ToolStripMenuItem26s_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem26.Click
        Dim a As Object() = Me.Controls.Find("Lbl_Sub Heading", True)
        If a.Length > 0 Then
            Dim lbl As Label = a(0)
            lbl.Text = "Sub Heading-" & ToolStripMenuItem26.Text
        End If
    End Sub

    Private Sub ToolStripMenuItem28s_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem28.Click
        Dim a As Object() = Me.Controls.Find("Lbl_Sub Heading", True)
        If a.Length > 0 Then
            Dim lbl As Label = a(0)
            lbl.Text = "Sub Heading-" & ToolStripMenuItem28.Text
        End If

    End Sub

    Private Sub ToolStripMenuItem30s_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem30.Click
        Dim a As Object() = Me.Controls.Find("Lbl_Sub Heading", True)
        If a.Length > 0 Then
            Dim lbl As Label = a(0)
            lbl.Text = "Sub Heading-" & ToolStripMenuItem30.Text
        End If


    End Sub

    Private Sub ToolStripMenuItem32s_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem32.Click
        Dim a As Object() = Me.Controls.Find("Lbl_Sub Heading", True)
        If a.Length > 0 Then
            Dim lbl As Label = a(0)
            lbl.Text = "Sub Heading-" & ToolStripMenuItem32.Text
        End If

    End Sub

    Private Sub ToolStripMenuItem34s_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem34.Click
        Dim a As Object() = Me.Controls.Find("Lbl_Sub Heading", True)
        If a.Length > 0 Then
            Dim lbl As Label = a(0)
            lbl.Text = "Sub Heading-" & ToolStripMenuItem34.Text
        End If
    End Sub

    Private Sub ToolStripMenuItem36s_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem36.Click
        Dim a As Object() = Me.Controls.Find("Lbl_Sub Heading", True)
        If a.Length > 0 Then
            Dim lbl As Label = a(0)
            lbl.Text = "Sub Heading-" & ToolStripMenuItem36.Text
        End If
    End Sub

    Private Sub ToolStripMenuItem44s_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem44.Click
        Dim a As Object() = Me.Controls.Find("Lbl_Sub Heading", True)
        If a.Length > 0 Then
            Dim lbl As Label = a(0)

            ' The None item resets the found label to the bare "Sub Heading" caption.
            lbl.Text = "Sub Heading"

        End If

    End Sub


    ''' <summary>
    ''' Moves the selected story text into a box for the chosen style (Heading, Sub Heading, Comment
    ''' or Intro). It reuses an empty box of that name or creates a new box below the lowest one,
    ''' with a matching label beside it.
    ''' </summary>
    Private Sub ToolStripComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripComboBox2.SelectedIndexChanged
        Try
            ' Nothing happens while the combo text is empty.
            If ToolStripComboBox2.Text = "" Then Exit Sub
            If txtstory.SelectedText = "" Then
                MsgBox("Please select some text")
                edit.ToolStripComboBox2.Text = ""
                Exit Sub
            End If
            ' Maps the combo caption to the name of the target box. Any other caption leaves c as
            ' Nothing, so c.ToLower below raises and the Catch reports it.
            Dim c As String
            If ToolStripComboBox2.Text = "Heading" Then
                c = "txttopheading"
            ElseIf ToolStripComboBox2.Text = "Sub Heading" Then
                c = "txtsubheading"
            ElseIf ToolStripComboBox2.Text = "Comment" Then
                c = "txtComment"
            ElseIf ToolStripComboBox2.Text = "Intro" Then
                c = "txtIntro"
            End If
            Dim controlObject As Control = Nothing
            ' One pass over Panel2 does two jobs: it tracks the control with the greatest Top
            ' other than txtstory, as the anchor for a new box, and it looks for an existing box
            ' with the target name.
            For Each c2 As Control In SplitContainer2.Panel2.Controls
                If c2.Name.ToLower <> "txtstory" Then
                    If controlObject Is Nothing Then
                        controlObject = c2
                    Else
                        If c2.Top > controlObject.Top Then
                            controlObject = c2
                        End If
                    End If
                End If

                If c2.Name.ToLower = c.ToLower Then
                    ' An existing empty box takes the selection, and the text is cut from the
                    ' story. A filled box refuses a second copy of the same style.
                    If c2.Text = "" Then
                        c2.Text = txtstory.SelectedText
                        txtstory.SelectedText = ""
                        Exit Sub
                    Else
                        MsgBox("You have already added this style", MsgBoxStyle.Information)
                        Exit Sub

                    End If

                End If
            Next

            ' No box of that name exists, so a new one gets the name in c, which lets later runs
            ' find it by name in the loop above. If txtstory is the only control in Panel2,
            ' controlObject stays Nothing and the next line raises into the Catch.
            Dim txtbox As New RichTextBox
            txtbox.Name = c
            SplitContainer2.Panel2.Controls.Add(txtbox)
            ' The new box sits 10 pixels below the anchor, with the anchor's left edge and width.
            txtbox.Top = controlObject.Top + controlObject.Height + 10
            txtbox.Left = controlObject.Left
            If txtstory.SelectedText.Split(vbLf).Length > 1 Then
                ' Height grows with the number of LF-separated lines in the selection, e.g. 3
                ' lines with a 20-pixel heading box give 3 × 20 + 8 = 68. A single line copies the
                ' anchor's height.
                txtbox.Height = (txtstory.SelectedText.Split(vbLf).Length * txttopheading.Height) + 8
            Else
                txtbox.Height = controlObject.Height
            End If
            txtbox.Width = controlObject.Width

            ' Only a splitter under 200 pixels is moved, to 20 pixels below the new box. A larger
            ' splitter is left alone.
            If Me.SplitContainer1.SplitterDistance < 200 Then
                Me.SplitContainer1.SplitterDistance = txtbox.Top + txtbox.Height + 20
            End If

            Dim NewLabel As New Label
            SplitContainer2.Panel1.Controls.Add(NewLabel)
            NewLabel.Text = ToolStripComboBox2.Text
            ' The label name is "Lbl_" plus the caption, e.g. "Lbl_Sub Heading", the name the
            ' sub-heading menu handlers search for.
            NewLabel.Name = "Lbl_" & ToolStripComboBox2.Text
            NewLabel.Top = txtbox.Top

            Dim director As String = ""
            director = IsScriptingFont(publicationcode)
            Dim txt As String

            ' When IsScriptingFont returns "Y" for the publication, the box is switched to
            ' DualFont, a string is appended, and the first four characters are then selected and
            ' deleted. This is done once before the font is set and once again just before the
            ' text is assigned.
            If Trim(director) = "Y" Then
                txtbox.LanguageOption = RichTextBoxLanguageOptions.DualFont
                txtbox.Text = txtbox.Text + "ક્કक"
                txtbox.SelectionStart = 0
                txtbox.SelectionLength = 4
                txtbox.SelectedText = ""
            End If
            ' The new box copies the anchor's font and shares ContextMenuStrip4. The label's
            ' MouseDown is routed to cap_Click.
            txtbox.Font = controlObject.Font
            txtbox.ContextMenuStrip = ContextMenuStrip4
            AddHandler NewLabel.MouseDown, AddressOf cap_Click

            txtbox.Multiline = True
            ' The label lines up with the box top and copies lblhead's font, left and width, with
            ' the anchor's height.
            NewLabel.Top = txtbox.Top
            NewLabel.Font = lblhead.Font
            NewLabel.Left = lblhead.Left
            NewLabel.Width = lblhead.Width
            NewLabel.Height = controlObject.Height

            If txtstory.SelectedText <> "" Then
                ' The selection is cut from the story into txt here, and assigned to the box only
                ' after the second DualFont step.
                txt = txtstory.SelectedText
                txtstory.SelectedText = ""
            End If

            If Trim(director) = "Y" Then
                txtbox.LanguageOption = RichTextBoxLanguageOptions.DualFont
                txtbox.Text = txtbox.Text + "ક્કक"
                txtbox.SelectionStart = 0
                txtbox.SelectionLength = 4
                txtbox.SelectedText = ""
            End If
            ' This assignment replaces everything the box held, so only the moved selection
            ' remains.
            txtbox.Text = txt

            ' Clears the combo and returns focus to the story for the next selection.
            ToolStripComboBox2.Text = ""
            ToolStripComboBox2.SelectedText = ""
            txtstory.Focus()

        Catch ex As Exception
            MsgBox("editor_ToolStripComboBox2_TextChanged :" & ex.Message)
            getfunction.createLogFile("editor_ToolStripComboBox2_TextChanged :" & ex.Message)
        End Try
    End Sub


    Private Sub editor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Stops Timer1 first, so it cannot fire while the save prompt is open or after the
            ' form closes.
            Timer1.Enabled = False

            ' The prompt appears only while savecheck is not True. Yes saves, No closes without
            ' saving, and Cancel keeps the form open.
            If savecheck <> True Then
                Dim p As String
                p = MsgBox("Do you want to save file?", MsgBoxStyle.YesNoCancel, "Galvevo")
                If p = vbYes Then
                    savefile()

                ElseIf p = vbCancel Then
                    ' Cancel leaves before delete_log, so the story's log is kept while the form
                    ' stays open.
                    e.Cancel = True
                    Exit Sub
                End If
            End If
            ' Runs on both Yes and No once the prompt is passed, or at once when the story is
            ' already saved.
            delete_log(editorstorycode)
            Try
                ' Any exception from aborting a5Thread is swallowed, so closing goes on.
                a5Thread.Abort()
            Catch ex As Exception
            End Try

        Catch ex As Exception
            MsgBox("editor_FormClosed :" & ex.Message)
            getfunction.createLogFile("editor_FormClosed :" & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Scans the sender's text and returns the words that are not in dictinfoarr, one per line.
    ''' Words holding punctuation or digits are left out. The sender must be a RichTextBox, or the
    ''' cast raises.
    ''' </summary>
    Public Function spellopensave(ByVal sender As Object) As String
        Dim words As New StringBuilder
        Dim dict1 As New StringBuilder
        Dim newWord As New StringBuilder
        Dim strResults As String
        Dim s As String
        Dim i As Integer
        Dim Start As Integer = -1
        Dim newWordText As String
        Dim ignoreword As String
        Dim wrl As Underline1 = New Underline1(CType(sender, RichTextBox))

        words.Append(sender.text.ToString())
        words.Append(" ")
        ' Space, CR, LF and tab end a word. A word is only checked when such a separator follows
        ' it, so a trailing space is appended and the final word is checked too.
        For i = 0 To words.Length - 1
            If (CType(words(i), String) = " " Or CType(words(i), String) = Chr(13) Or CType(words(i), String) = Chr(10) Or CType(words(i), String) = Chr(9)) Then
                ' Start = -1 means no word is open, so a run of separators ends only one word.
                ' Start begins at -1, so leading separators end no word.
                If Start > -1 Then
                    newWordText = newWord.ToString()
                    newWord.Remove(0, newWord.Length)

                    ' Array.IndexOf needs an exact, case-sensitive match, so "Word" and "word" are
                    ' different entries.
                    If Array.IndexOf(dictinfoarr, newWordText) < 0 Then
                        ' A word containing any listed punctuation mark or any digit 0 to 9 is
                        ' skipped rather than reported.
                        If InStr(newWordText, "।") > 0 Or InStr(newWordText, ",") > 0 Or InStr(newWordText, "-") > 0 Or InStr(newWordText, ":") > 0 Or InStr(newWordText, "’") > 0 Or InStr(newWordText, "'") > 0 Or InStr(newWordText, ")") > 0 Or InStr(newWordText, "(") > 0 Or InStr(newWordText, ".") > 0 Or InStr(newWordText, """") > 0 Or InStr(newWordText, "1") > 0 Or InStr(newWordText, "2") > 0 Or InStr(newWordText, "3") > 0 Or InStr(newWordText, "4") > 0 Or InStr(newWordText, "5") > 0 Or InStr(newWordText, "6") > 0 Or InStr(newWordText, "7") > 0 Or InStr(newWordText, "8") > 0 Or InStr(newWordText, "9") > 0 Or InStr(newWordText, "0") > 0 Then
                            ignoreword = ""
                        Else
                            ' AppendLine gives one word per line with a trailing newline, and
                            ' repeats are kept. E.g. "abc xyz 12" with only "abc" in dictinfoarr
                            ' returns "xyz" plus a newline.
                            dict1.AppendLine(newWordText)
                        End If
                    End If

                    Start = -1
                End If
            Else
                If Start = -1 Then       'finding the starting point of the character
                    Start = i
                End If
                newWord.Append(words(i))
            End If
        Next i
        s = s & Date.Now.ToString("dd-MM-yyyy mm:hh:ss") & "   "
        strResults = dict1.ToString
        ' txtstory is re-enabled before returning, whichever box was checked.
        txtstory.Enabled = True

        Return strResults
    End Function

    Private Sub ReferredWordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReferredWordToolStripMenuItem.Click
        edit = Me
        ' Both referred-word menu items store this form in edit and show the same Frmrefrence
        ' form.
        Frmrefrence.Show()
    End Sub

    Private Sub ReferredWordToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReferredWordToolStripMenuItem1.Click
        edit = Me
        Frmrefrence.Show()
    End Sub

    Private Sub ToolStripMenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem25.Click
        Try
            ' Each click creates a new Frmques instance. Any error while opening it is swallowed.
            Dim obj As New Frmques
            obj.Show()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EnglishWordsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnglishWordsToolStripMenuItem.Click
        ' Opens a fresh Frmsrch window on each click, the same as the second English-words item.
        Dim obj As New Frmsrch
        obj.Show()
    End Sub

    Private Sub SubmitedQueriesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubmitedQueriesToolStripMenuItem.Click
        Try
            Dim obj As New Frmques
            obj.Show()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EnglishWordsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnglishWordsToolStripMenuItem1.Click
        Try
            Dim obj As New Frmsrch
            obj.Show()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub AddWordsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddWordsToolStripMenuItem.Click
        Try
            edit = Me
            ' Stores this form in edit, then shows the default addwords_r_click instance.
            addwords_r_click.Show()
        Catch ex As Exception

        End Try
    End Sub


    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click

    End Sub

    Private Sub txttopheading_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttopheading.TextChanged
    End Sub
    Private Sub txttopheading_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txttopheading.MouseClick
        ' Sets the shared mouseclk flag when the heading box is clicked.
        mouseclk = True

    End Sub

    ''' <summary>
    ''' Fields follow the Win32 CHARRANGE order, first and last character position. VB structures
    ''' use sequential layout by default, so field order is the binary layout.
    ''' </summary>
    Private Structure STRUCT_CHARRANGE
        Dim cpMin As Integer
        Dim cpMax As Integer
    End Structure

    ''' <summary>
    ''' Fields follow the Win32 FORMATRANGE order: two device contexts, two rectangles and a
    ''' character range. Reordering them changes the binary layout.
    ''' </summary>
    Private Structure STRUCT_FORMATRANGE
        Dim hdc As IntPtr
        Dim hdcTarget As IntPtr
        Dim rc As STRUCT_RECT
        Dim rcPage As STRUCT_RECT
        Dim chrg As STRUCT_CHARRANGE
    End Structure

    ''' <summary>
    ''' Field order left, top, right, bottom matches the Win32 RECT layout that STRUCT_FORMATRANGE
    ''' embeds.
    ''' </summary>
    Private Structure STRUCT_RECT
        Dim left As Integer
        Dim top As Integer
        Dim right As Integer
        Dim bottom As Integer
    End Structure

End Class
