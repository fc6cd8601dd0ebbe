' Provides the editor form's Edit and Format commands for two rich text boxes: the story
' (txtstory) and the headline (txttopheading). Most commands act only on the story. Undo picks the
' headline when the shared flag mouseclk is set, Font picks whichever box had focus, and Bold and
' Italic pick the headline when the story has no selection. Find and Replace pass this form to
' frmReplace through the shared edit variable and set its Tag to "S" or "R" before showing it.
' Each non-empty change to the story text recounts the status bar figures through words(), and
' each method here reports its own exceptions in a message box and in the log written by
' getfunction.createLogFile.
Partial Public Class editor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The target box follows mouseclk: True undoes the headline and False undoes the story.
    ''' CanUndo is checked first, so an empty undo history does nothing.
    ''' </summary>
    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click
        Try

            If mouseclk = True Then
                If txttopheading.CanUndo() = True Then
                    Me.txttopheading.Undo()
                End If
            Else
                If txtstory.CanUndo() = True Then
                    Me.txtstory.Undo()

                End If
            End If
        Catch ex As NullReferenceException
            ' Mono keeps the undo steps of text that code has replaced (Text =, as Clear and Save do)
            ' and fails on them; Windows drops them there, so they are dropped here.
            If mouseclk Then txttopheading.ClearUndo() Else txtstory.ClearUndo()
        Catch ex As Exception
            ' Any other failure is shown to the user and logged, with the handler name as the
            ' prefix; the other handlers below do the same.
            MsgBox("editor_UndoToolStripMenuItem_Click :" & ex.Message)
            getfunction.createLogFile("editor_UndoToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Cut and Copy always work on the story's selection, even while the headline has focus.
    ''' </summary>
    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click
        Try


            txtstory.Cut()
        Catch ex As Exception
            MsgBox("editor_CutToolStripMenuItem_Click :" & ex.Message)
            getfunction.createLogFile("editor_CutToolStripMenuItem_Click :" & ex.Message)
        End Try

    End Sub


    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        Try

            ' Copies the story selection to the clipboard; no method here copies from the
            ' headline.
            txtstory.Copy()
        Catch ex As Exception
            MsgBox("editor_CopyToolStripMenuItem_Click :" & ex.Message)
            getfunction.createLogFile("editor_CopyToolStripMenuItem_Click :" & ex.Message)
        End Try

    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        Try


            ' Paste runs only while the story itself has focus, so choosing the menu while the
            ' headline has focus does nothing. Asking for the Text format pastes plain text, so
            ' clipboard formatting is not carried into the story.
            If txtstory.Focused = True Then
                txtstory.Paste(System.Windows.Forms.DataFormats.GetFormat("Text"))
            End If
        Catch ex As Exception
            MsgBox("editor_PasteToolStripMenuItem_Click :" & ex.Message)
            getfunction.createLogFile("editor_PasteToolStripMenuItem_Click :" & ex.Message)
        End Try

    End Sub

    Private Sub ClearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearToolStripMenuItem.Click
        Try


            ' Setting Text raises TextChanged. Because the new text is empty, that handler exits
            ' before calling words(), so the counters keep the values they had before the clear.
            txtstory.Text = ""
        Catch ex As Exception
            MsgBox("editor_ClearToolStripMenuItem_Click :" & ex.Message)
            getfunction.createLogFile("editor_ClearToolStripMenuItem_Click :" & ex.Message)
        End Try

    End Sub

    Private Sub FindToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindToolStripMenuItem.Click
        Try


            ' The Tag selects the mode frmReplace opens in, "S" here and "R" for Replace below.
            ' The shared edit variable is pointed at this form before Show, so the reference is in
            ' place when frmReplace opens.
            frmReplace.Tag = "S"
            edit = Me
            frmReplace.Show()

        Catch ex As Exception
            MsgBox("editor_FindToolStripMenuItem_Click :" & ex.Message)
            getfunction.createLogFile("editor_FindToolStripMenuItem_Click :" & ex.Message)
        End Try

    End Sub

    Private Sub ReplaceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReplaceToolStripMenuItem.Click
        Try


            ' Same steps as Find, differing only in the "R" tag.
            frmReplace.Tag = "R"
            edit = Me
            frmReplace.Show()

        Catch ex As Exception
            MsgBox("editor_ReplaceToolStripMenuItem_Click :" & ex.Message)
            getfunction.createLogFile("editor_ReplaceToolStripMenuItem_Click :" & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Replaces every occurrence of ComboBox1's text with ComboBox2's text in one pass over the
    ''' whole story. For example, with story "a cat, a cat" and boxes "cat" and "dog", the story
    ''' becomes "a dog, a dog". Because Text is reassigned, character formatting set earlier in the
    ''' story is not kept. An empty search text makes String.Replace throw ArgumentException, and
    ''' the Catch reports it.
    ''' </summary>
    Private Sub Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try

            txtstory.Text = txtstory.Text.Replace(ComboBox1.Text, ComboBox2.Text)
            If ComboBox1.Items.Count > 0 Then
                For Count As Integer = 0 To ComboBox1.Items.Count - 1
                    ' A list entry equal to the current text is removed and appended again, which
                    ' moves it to the end of the list. Text with no matching entry is never added
                    ' to the list.
                    If ComboBox1.Items.Item(Count).ToString = ComboBox1.Text Then
                        ComboBox1.Items.RemoveAt(Count)
                        ComboBox1.Items.Add(ComboBox1.Text)
                    End If
                Next
            End If
            If ComboBox2.Items.Count > 0 Then
                For Count As Integer = 0 To ComboBox2.Items.Count - 1
                    ' Same reordering for the list of replacement texts.
                    If ComboBox2.Items.Item(Count).ToString = ComboBox2.Text Then
                        ComboBox2.Items.RemoveAt(Count)
                        ComboBox2.Items.Add(ComboBox2.Text)
                    End If
                Next
            End If
            ' Focus returns to the story so that typing can go on after the button click.
            txtstory.Focus()
        Catch ex As Exception
            MsgBox("editor_Button_Click :" & ex.Message)
            getfunction.createLogFile("editor_Button_Click :" & ex.Message)
        End Try

    End Sub

    Private Sub DateTimeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimeToolStripMenuItem.Click
        Try


            ' Date.Now is turned into a string in the current culture's default date and time
            ' format. It replaces the selection, or is inserted at the caret when nothing is
            ' selected.
            txtstory.SelectedText = Date.Now
        Catch ex As Exception
            MsgBox("editor_DateTimeToolStripMenuItem_Click :" & ex.Message)
            getfunction.createLogFile("editor_DateTimeToolStripMenuItem_Click :" & ex.Message)
        End Try

    End Sub

    Private Sub FontToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FontToolStripMenuItem1.Click
        Try


            Dim result As DialogResult
            ' The focus is read before the dialog: under Mono it is not back in the box when ShowDialog returns.
            Dim storyfocused As Boolean = txtstory.Focused, headingfocused As Boolean = txttopheading.Focused
            ' The boxes get copies: Mono's font dialog frees its Font when the choice changes in its next use.
            result = Fnd.ShowDialog
            ' Cancelling or closing the dialog leaves both boxes unchanged.
            If result = Windows.Forms.DialogResult.OK Then


                ' With no selection the font applies to the whole story; with a selection it
                ' applies only to that text. The headline always changes as a whole. If neither
                ' box had focus, nothing changes.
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


            ' The selection is tested before the dialog opens. With no selection the colour goes
            ' to the whole story, otherwise only to the selected text, and Cancel exits with no
            ' change. The headline is never recoloured here.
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
        Try


            ' SelectionAlignment applies to each paragraph the selection touches, or to the
            ' caret's paragraph when nothing is selected. Center and Left below work the same way.
            txtstory.SelectionAlignment = Windows.Forms.HorizontalAlignment.Right
        Catch ex As Exception
            MsgBox("editor_RightAllignmentToolStripMenuItem_Click :" & ex.Message)
            getfunction.createLogFile("editor_RightAllignmentToolStripMenuItem_Click :" & ex.Message)
        End Try

    End Sub

    Private Sub CenterAllignmentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CenterAllignmentToolStripMenuItem.Click
        Try


            txtstory.SelectionAlignment = Windows.Forms.HorizontalAlignment.Center
        Catch ex As Exception
            MsgBox("editor_CenterAllignmentToolStripMenuItem_Click :" & ex.Message)
            getfunction.createLogFile("editor_CenterAllignmentToolStripMenuItem_Click :" & ex.Message)
        End Try

    End Sub

    Private Sub LeftAllignmentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeftAllignmentToolStripMenuItem.Click
        Try


            txtstory.SelectionAlignment = Windows.Forms.HorizontalAlignment.Left
        Catch ex As Exception
            MsgBox("editor_LeftAllignmentToolStripMenuItem_Click :" & ex.Message)
            getfunction.createLogFile("editor_LeftAllignmentToolStripMenuItem_Click :" & ex.Message)
        End Try

    End Sub

    Private Sub ToolStripLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try


            ' The typed text is appended to the current headline instead of replacing it, and the
            ' result is also stored in the shared heading variable. InputBox returns an empty
            ' string on Cancel, so the headline then stays the same.
            heading = txttopheading.Text
            heading = heading & InputBox("Enter News Headline", "Editor", "")
            txttopheading.Text = heading

        Catch ex As Exception
            MsgBox("editor_ToolStripLabel1_Click :" & ex.Message)
            getfunction.createLogFile("editor_ToolStripLabel1_Click :" & ex.Message)
        End Try

    End Sub

    Private Sub ToolStripComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripComboBox1.SelectedIndexChanged
        ' Sets the story selection to the font named by ToolStripComboBox1. "Roman" uses
        ' englishfont at the computed size minus 4. Any other value uses regionalfont at
        ' regionalfontsize and ignores the computed size. For example, a size box showing 16 with
        ' Roman gives englishfont at 12.
        Dim fsize As Integer
        Try


            ' The size box is used unless it is empty or shows the word "Size". A non-numeric
            ' entry makes Integer.Parse throw, and the Catch reports it.
            If TSCmbFntSize.Text <> "" And TSCmbFntSize.Text <> "Size" Then
                fsize = Integer.Parse(TSCmbFntSize.Text)
            Else
                ' Font.Size is a Single and is rounded when stored in the Integer, with halves
                ' going to the even number, so 10.5 becomes 10.
                fsize = txtstory.Font.Size
            End If
            If ToolStripComboBox1.Text = "Roman" Then
                ' A size of 4 or less gives zero or below, which the Font constructor rejects with
                ' an exception.
                fsize = fsize - 4
                txtstory.SelectionFont = New Font(englishfont, fsize, FontStyle.Regular)
            Else
                txtstory.SelectionFont = New Font(regionalfont, regionalfontsize, FontStyle.Regular)
            End If
        Catch ex As Exception
            MsgBox("editor_ToolStripComboBox1_SelectedIndexChanged :" & ex.Message)
            getfunction.createLogFile("editor_ToolStripComboBox1_SelectedIndexChanged :" & ex.Message)
        End Try

    End Sub

    Private Sub editor_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try


            ' Ctrl+T flips the box between "Roman" and "Remington" and applies the new choice at
            ' once by calling the SelectedIndexChanged handler. "Remington" reaches that handler's
            ' regionalfont branch. Any other value, including an empty box, is left as it is.
            If e.Control And e.KeyCode = Keys.T Then
                If ToolStripComboBox1.Text = "Roman" Then
                    ToolStripComboBox1.Text = "Remington"
                    Call ToolStripComboBox1_SelectedIndexChanged(sender, e)
                ElseIf ToolStripComboBox1.Text = "Remington" Then
                    ToolStripComboBox1.Text = "Roman"
                    Call ToolStripComboBox1_SelectedIndexChanged(sender, e)
                End If
            End If
        Catch ex As Exception
            MsgBox("editor_KeyDown :" & ex.Message)
            getfunction.createLogFile("editor_KeyDown :" & ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Refreshes the four status counters from the story text. Words before the caret are counted
    ''' from the text up to SelectionStart, which is the start of the selection when there is one.
    ''' Total words are counted from the full text.
    ''' </summary>
    Private Function words()
        Dim arrtext() As String
        Dim arrfulltext() As String
        Dim totalpage As String
        Dim character_Renamed As Char
        Try


            ' Line breaks become spaces. Then runs of four, three and two spaces are each cut to
            ' one, in that order, before splitting on single spaces. For example, five spaces
            ' become two and then one. A very long run can still leave a double space, but that
            ' only produces empty parts, which the count skips.
            arrtext = Split(Replace(Replace(Replace(Replace(Replace(Replace(txtstory.Text.Substring(0, txtstory.SelectionStart), vbCrLf, " "), vbCr, " "), vbLf, " "), "    ", " "), "   ", " "), "  ", " "), " ")
            arrfulltext = Split(Replace(Replace(Replace(Replace(Replace(Replace(txtstory.Text, vbCrLf, " "), vbCr, " "), vbLf, " "), "    ", " "), "   ", " "), "  ", " "), " ")
            character_Renamed = " "
            ' The count is the number of non-empty parts. For example, "one  two three" becomes
            ' "one two three", splits into 3 parts and gives 3.
            totalpage = arrfulltext.Count(Function(w) w <> "")
            ' Shows caret words over total words, for example "Words{5/120} ".
            wordtool.Text = "Words{" & arrtext.Count(Function(w) w <> "") & "/" & totalpage & "} "
            ' TextLength counts every character in the story, including line breaks.
            chartool.Text = " Total Char {" & txtstory.TextLength & "}    "
            ' Lines splits the text at line breaks, so each line break starts a new paragraph in
            ' this count.
            linestool.Text = "Total Paragraph {" & txtstory.Lines.Length & "}     "
            ' totalpage holds the count as a string, and VB converts it back to a number for the
            ' subtraction. For example, a limit of 300 with 280 words shows 20; once the limit is
            ' passed the figure is negative.
            lblleftword.Text = "Total Left Words {" & story_limit_count - totalpage & "}     "
        Catch ex As Exception
            MsgBox("editor_FormClosed :" & ex.Message)
            getfunction.createLogFile("editor_FormClosed :" & ex.Message)
        End Try

    End Function

    Private Sub RichTextBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try


            ' Clears the font choice shown in ToolStripComboBox1 without changing any font in the
            ' story.
            ToolStripComboBox1.Text = ""
        Catch ex As Exception
            MsgBox("editor_words :" & ex.Message)
            getfunction.createLogFile("editor_words :" & ex.Message)
        End Try

    End Sub

    Private Sub RichTextBox1_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtstory.TextChanged
        Try


            ' Runs on every story change, whether typed or set by code. An empty story exits
            ' early, so Undo is not enabled and the counters are not updated for it. Any other
            ' text enables Undo and recounts through words().
            If txtstory.Text = "" Then
                Exit Sub
            Else
                UndoToolStripMenuItem.Enabled = True
                Call words()
            End If

        Catch ex As Exception
            MsgBox("editor_RichTextBox1_TextChanged_1 :" & ex.Message)
            getfunction.createLogFile("editor_RichTextBox1_TextChanged_1 :" & ex.Message)
        End Try

    End Sub


    Private Sub Bold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bold.Click
        Try

            ' In this comparison VB treats Nothing as an empty string, so the branch means "the
            ' story has a non-empty selection". Otherwise the whole headline is toggled, whether
            ' or not it has focus. When the selection spans more than one font, SelectionFont is
            ' Nothing and reading its properties throws, which the Catch reports.
            If txtstory.SelectedText <> Nothing Then
                ' Mono reports the style before the selection in SelectionFont after a style change: select it again.
                txtstory.Select(txtstory.SelectionStart, txtstory.SelectionLength)
                ' Toggles bold while keeping italic and underline. The chain tests all three
                ' styles first, then bold with italic, then bold with underline, then bold alone.
                ' For example, a bold underlined selection fails the first five tests and matches
                ' the sixth, so it becomes underline only. Each branch sets the complete style, so
                ' Strikeout is not carried over.
                If txtstory.SelectionFont.Bold = False And txtstory.SelectionFont.Italic = True And txtstory.SelectionFont.Underline = True Then
                    ' Adding distinct FontStyle flags gives the same value as Or: Bold (1) +
                    ' Italic (2) + Underline (4) = 7.
                    txtstory.SelectionFont = New System.Drawing.Font(txtstory.SelectionFont, FontStyle.Bold + FontStyle.Italic + FontStyle.Underline)
                ElseIf txtstory.SelectionFont.Bold = True And txtstory.SelectionFont.Italic = True And txtstory.SelectionFont.Underline = True Then
                    txtstory.SelectionFont = New System.Drawing.Font(txtstory.SelectionFont, FontStyle.Italic + FontStyle.Underline)
                ElseIf txtstory.SelectionFont.Bold = False And txtstory.SelectionFont.Italic = True Then
                    txtstory.SelectionFont = New System.Drawing.Font(txtstory.SelectionFont, FontStyle.Bold + FontStyle.Italic)
                ElseIf txtstory.SelectionFont.Bold = True And txtstory.SelectionFont.Italic = True Then
                    txtstory.SelectionFont = New System.Drawing.Font(txtstory.SelectionFont, FontStyle.Italic)
                ElseIf txtstory.SelectionFont.Bold = False And txtstory.SelectionFont.Underline = True Then
                    txtstory.SelectionFont = New System.Drawing.Font(txtstory.SelectionFont, FontStyle.Bold + FontStyle.Underline)
                ElseIf txtstory.SelectionFont.Bold = True And txtstory.SelectionFont.Underline = True Then
                    txtstory.SelectionFont = New System.Drawing.Font(txtstory.SelectionFont, FontStyle.Underline)
                ElseIf txtstory.SelectionFont.Bold = False Then
                    txtstory.SelectionFont = New System.Drawing.Font(txtstory.SelectionFont, FontStyle.Bold)
                ElseIf txtstory.SelectionFont.Bold = True Then
                    txtstory.SelectionFont = New System.Drawing.Font(txtstory.SelectionFont, FontStyle.Regular)
                End If
            Else
                ' The same toggle table applied to the headline's whole font, because the headline
                ' only ever changes as a whole.
                If txttopheading.Font.Bold = False And txttopheading.Font.Italic = True And txttopheading.Font.Underline = True Then
                    txttopheading.Font = New System.Drawing.Font(txttopheading.Font, FontStyle.Bold + FontStyle.Italic + FontStyle.Underline)
                ElseIf txttopheading.Font.Bold = True And txttopheading.Font.Italic = True And txttopheading.Font.Underline = True Then
                    txttopheading.Font = New System.Drawing.Font(txttopheading.Font, FontStyle.Italic + FontStyle.Underline)
                ElseIf txttopheading.Font.Bold = False And txttopheading.Font.Italic = True Then
                    txttopheading.Font = New System.Drawing.Font(txttopheading.Font, FontStyle.Bold + FontStyle.Italic)
                ElseIf txttopheading.Font.Bold = True And txttopheading.Font.Italic = True Then
                    txttopheading.Font = New System.Drawing.Font(txttopheading.Font, FontStyle.Italic)
                ElseIf txttopheading.Font.Bold = False And txttopheading.Font.Underline = True Then
                    txttopheading.Font = New System.Drawing.Font(txttopheading.Font, FontStyle.Bold + FontStyle.Underline)
                ElseIf txttopheading.Font.Bold = True And txttopheading.Font.Underline = True Then
                    txttopheading.Font = New System.Drawing.Font(txttopheading.Font, FontStyle.Underline)
                ElseIf txttopheading.Font.Bold = False Then
                    txttopheading.Font = New System.Drawing.Font(txttopheading.Font, FontStyle.Bold)
                ElseIf txttopheading.Font.Bold = True Then
                    txttopheading.Font = New System.Drawing.Font(txttopheading.Font, FontStyle.Regular)
                End If
            End If
        Catch ex As Exception
            MsgBox("editor_Bold_Click :" & ex.Message)
            getfunction.createLogFile("editor_Bold_Click :" & ex.Message)
        End Try
    End Sub
    Private Sub Itelic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Itelic.Click
        Try


            ' Same selection test as in Bold_Click: a non-empty story selection is changed,
            ' otherwise the whole headline is.
            If txtstory.SelectedText <> Nothing Then
                ' Mono reports the style before the selection in SelectionFont after a style change: select it again.
                txtstory.Select(txtstory.SelectionStart, txtstory.SelectionLength)
                ' Mirrors Bold_Click with italic and bold swapped: italic is toggled while bold
                ' and underline are kept. For example, a bold-only selection fails the first two
                ' tests and matches the third, so it becomes bold italic.
                If txtstory.SelectionFont.Italic = False And txtstory.SelectionFont.Bold = True And txtstory.SelectionFont.Underline = True Then
                    txtstory.SelectionFont = New System.Drawing.Font(txtstory.SelectionFont, FontStyle.Bold + FontStyle.Italic + FontStyle.Underline)
                ElseIf txtstory.SelectionFont.Italic = True And txtstory.SelectionFont.Bold = True And txtstory.SelectionFont.Underline = True Then
                    txtstory.SelectionFont = New System.Drawing.Font(txtstory.SelectionFont, FontStyle.Bold + FontStyle.Underline)
                ElseIf txtstory.SelectionFont.Italic = False And txtstory.SelectionFont.Bold = True Then
                    txtstory.SelectionFont = New System.Drawing.Font(txtstory.SelectionFont, FontStyle.Bold + FontStyle.Italic)
                ElseIf txtstory.SelectionFont.Italic = True And txtstory.SelectionFont.Bold = True Then
                    txtstory.SelectionFont = New System.Drawing.Font(txtstory.SelectionFont, FontStyle.Bold)
                ElseIf txtstory.SelectionFont.Italic = False And txtstory.SelectionFont.Underline = True Then
                    txtstory.SelectionFont = New System.Drawing.Font(txtstory.SelectionFont, FontStyle.Italic + FontStyle.Underline)
                ElseIf txtstory.SelectionFont.Italic = True And txtstory.SelectionFont.Underline = True Then
                    txtstory.SelectionFont = New System.Drawing.Font(txtstory.SelectionFont, FontStyle.Underline)
                ElseIf txtstory.SelectionFont.Italic = False Then
                    txtstory.SelectionFont = New System.Drawing.Font(txtstory.SelectionFont, FontStyle.Italic)
                ElseIf txtstory.SelectionFont.Italic = True Then
                    txtstory.SelectionFont = New System.Drawing.Font(txtstory.SelectionFont, FontStyle.Regular)
                End If
            Else
                ' For the headline the same chain runs on its whole font. An italic-only headline
                ' fails every test until the last one and becomes Regular.
                If txttopheading.Font.Italic = False And txttopheading.Font.Bold = True And txttopheading.Font.Underline = True Then
                    txttopheading.Font = New System.Drawing.Font(txttopheading.Font, FontStyle.Bold + FontStyle.Italic + FontStyle.Underline)
                ElseIf txttopheading.Font.Italic = True And txttopheading.Font.Bold = True And txttopheading.Font.Underline = True Then
                    txttopheading.Font = New System.Drawing.Font(txttopheading.Font, FontStyle.Bold + FontStyle.Underline)
                ElseIf txttopheading.Font.Italic = False And txttopheading.Font.Bold = True Then
                    txttopheading.Font = New System.Drawing.Font(txttopheading.Font, FontStyle.Bold + FontStyle.Italic)
                ElseIf txttopheading.Font.Italic = True And txttopheading.Font.Bold = True Then
                    txttopheading.Font = New System.Drawing.Font(txttopheading.Font, FontStyle.Bold)
                ElseIf txttopheading.Font.Italic = False And txttopheading.Font.Underline = True Then
                    txttopheading.Font = New System.Drawing.Font(txttopheading.Font, FontStyle.Italic + FontStyle.Underline)
                ElseIf txttopheading.Font.Italic = True And txttopheading.Font.Underline = True Then
                    txttopheading.Font = New System.Drawing.Font(txttopheading.Font, FontStyle.Underline)
                ElseIf txttopheading.Font.Italic = False Then
                    txttopheading.Font = New System.Drawing.Font(txttopheading.Font, FontStyle.Italic)
                ElseIf txttopheading.Font.Italic = True Then
                    txttopheading.Font = New System.Drawing.Font(txttopheading.Font, FontStyle.Regular)
                End If
            End If
        Catch ex As Exception
            MsgBox("editor_Itelic_Click :" & ex.Message)
            getfunction.createLogFile("editor_Itelic_Click :" & ex.Message)
        End Try
    End Sub


End Class
