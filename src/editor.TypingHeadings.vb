' Handles typing and layout in a story editor form. When the regional font is active, keystrokes
' in the story box are converted through the layout chosen in ToolStripComboBox1. Style boxes
' (Heading, Sub Heading, Comment, Intro) are added as rich text boxes with labels, and each is
' removed through its label's right-click menu, with the top splitter resized to fit them. Timers
' defer work: tmr_refresh repaints after certain converted characters, and Timer2 loads the story
' once. boolshift is set in KeyDown and read in KeyPress, so it relies on KeyDown firing first for
' each key; most handlers show and log any exception under a prefix naming the handler.
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports Microsoft.Web.Services2
Imports WindowsControlLibrary1.mainNews
Partial Public Class editor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checking Hindi Uni switches the story, heading (bold), both combo boxes and the find box to
    ''' regionalfont at regionalfontsize, and unchecks the other two language items so the three act
    ''' like radio options. Unchecking it while English is also unchecked checks Hindi instead, so
    ''' one language item stays selected.
    ''' </summary>
    Private Sub HindiUniToolStripMenuItem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HindiUniToolStripMenuItem.CheckedChanged
        Try
            If HindiUniToolStripMenuItem.Checked = True Then
                txtstory.Font = New Font(regionalfont, regionalfontsize)
                txttopheading.Font = New Font(regionalfont, regionalfontsize, FontStyle.Bold)
                ComboBox1.Font = New Font(regionalfont, regionalfontsize)
                ComboBox2.Font = New Font(regionalfont, regionalfontsize)
                txtfind.Font = New Font(regionalfont, regionalfontsize)
                EnglishToolStripMenuItem.Checked = False
                HindiToolStripMenuItem.Checked = False
            ElseIf Not EnglishToolStripMenuItem.Checked Then
                HindiToolStripMenuItem.Checked = True
            End If
        Catch ex As Exception
            MsgBox("editor_HindiUniToolStripMenuItem_CheckedChanged :" & ex.Message)
            getfunction.createLogFile("editor_HindiUniToolStripMenuItem_CheckedChanged :" & ex.Message)
        End Try
    End Sub
    Private Sub txttopheading_Enter1(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' KeyPressEventArgs carries no modifier state, so Shift is stored here for txtstory_KeyPress
    ''' to read. The spelling lookup runs only when dicttyping is the string "1".
    ''' </summary>
    Private Sub txtstory_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtstory.KeyDown
        boolshift = e.Shift
        If dicttyping = "1" Then getspellword(sender, e)
    End Sub
    Private Sub txtstory_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtstory.KeyPress
        Try
            ' Typed text is not saved yet, so closing asks again.
            savecheck = False
            Dim asc As Integer
            ' Conversion happens only for "Phonatic" or "Remington" while the story uses
            ' regionalfont; otherwise the typed character passes through unchanged. The returned
            ' code replaces the key: codes 132, 133, 137, 152 and 154 get the literal characters
            ' shown, 148 becomes special_char, and anything else becomes ChrW of the code. For
            ' example, a return of 65 inserts ChrW(65) = "A".
            If ToolStripComboBox1.Text = "Phonatic" And txtstory.Font.Name = regionalfont Then
                asc = keypressphon(e.KeyChar, boolshift, txtstory)
                If asc = 132 Then
                    e.KeyChar = "„"
                ElseIf asc = 133 Then
                    e.KeyChar = "…"
                ElseIf asc = 137 Then
                    e.KeyChar = "‰"
                ElseIf asc = 148 Then
                    e.KeyChar = special_char
                ElseIf asc = 152 Then
                    e.KeyChar = "˜"
                ElseIf asc = 154 Then
                    e.KeyChar = "š"
                Else
                    e.KeyChar = ChrW(asc)
                End If
                ' For the listed codes tmr_refresh is started, so the boxes are repainted on its
                ' next tick, after this key has been inserted.
                If asc = 71 Or asc = 200 Or asc = 212 Or asc = 203 Or asc = 96 Or asc = 133 Or asc = 222 Or asc = 90 Or asc = 208 _
                        Or asc = 132 Or asc = 97 Or asc = 209 Or asc = 202 Or asc = 105 Or asc = 104 Or asc = 106 Then tmr_refresh.Enabled = True
            ElseIf ToolStripComboBox1.Text = "Remington" And txtstory.Font.Name = regionalfont Then
                ' Same mapping as the Phonatic branch, with keypressreming supplying the code; a
                ' new code must be added to both branches to behave alike.
                asc = keypressreming(e.KeyChar, boolshift, txtstory)
                If asc = 132 Then
                    e.KeyChar = "„"
                ElseIf asc = 133 Then
                    e.KeyChar = "…"
                ElseIf asc = 137 Then
                    e.KeyChar = "‰"
                ElseIf asc = 148 Then
                    e.KeyChar = special_char
                ElseIf asc = 152 Then
                    e.KeyChar = "˜"
                ElseIf asc = 154 Then
                    e.KeyChar = "š"
                Else
                    e.KeyChar = ChrW(asc)
                End If
                If asc = 71 Or asc = 200 Or asc = 212 Or asc = 203 Or asc = 96 Or asc = 133 Or asc = 222 Or asc = 90 Or asc = 208 _
                        Or asc = 132 Or asc = 97 Or asc = 209 Or asc = 202 Or asc = 105 Or asc = 104 Or asc = 106 Then tmr_refresh.Enabled = True
            End If
            ' The test runs after conversion, so words() is called only when the final character
            ' is a space.
            If e.KeyChar = Chr(32) Then
                Call words()
            End If
        Catch ex As Exception
            MsgBox("editor_txtstory_KeyPress :" & ex.Message)
            getfunction.createLogFile("editor_txtstory_KeyPress :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Maps the style name to a box name, e.g. "Sub Heading" to txtsubheading, and the loop finds
    ''' the lowest control in Panel2 other than txtstory as the anchor. The new box goes 10 pixels
    ''' below the anchor and copies its left, width and font. An empty controlname does nothing, and
    ''' a box already present by that name stops with a message.
    ''' </summary>
    Private Sub makecontrol(ByVal controlname As String, ByVal headcontent1 As String)
        Dim controlnm As String
        Dim lastcontrol As Control
        Try
            If controlname <> "" Then
                If controlname = "Heading" Then
                    controlnm = "txttopheading"
                ElseIf controlname = "Sub Heading" Then
                    controlnm = "txtsubheading"
                ElseIf controlname = "Comment" Then
                    controlnm = "txtComment"
                ElseIf controlname = "Intro" Then
                    controlnm = "txtIntro"
                End If


                Dim objControl As Control
                For Each objControl In SplitContainer2.Panel2.Controls
                    If objControl.Name.ToLower <> "txtstory" Then
                        If lastcontrol Is Nothing Then
                            lastcontrol = objControl
                        ElseIf objControl.Top > lastcontrol.Top Then
                            lastcontrol = objControl
                        End If
                    End If
                    If objControl.Name.ToLower = LCase(controlnm) Then
                        MsgBox("You have already added this style")
                        Exit Sub
                    End If
                Next
                Dim rtb As New RichTextBox
                rtb.Name = controlnm
                SplitContainer2.Panel2.Controls.Add(rtb)
                rtb.Top = lastcontrol.Top + lastcontrol.Height + 10
                rtb.Left = lastcontrol.Left
                ' Height follows the line-feed count: "a" & vbLf & "b" & vbLf & "c" splits into 3
                ' parts, giving 3 × txttopheading.Height + 5. Single-line content copies the
                ' anchor's height.
                If headcontent1.Split(ControlChars.Lf).Length > 1 Then
                    rtb.Height = (headcontent1.Split(ControlChars.Lf).Length * txttopheading.Height) + 5
                Else
                    rtb.Height = lastcontrol.Height
                End If
                rtb.Width = lastcontrol.Width
                ' The splitter is moved only while it sits below 200; e.g. a box at top 60 with
                ' height 30 sets it to 110.
                If SplitContainer1.SplitterDistance < 200 Then
                    SplitContainer1.SplitterDistance = rtb.Top + rtb.Height + 20
                End If

                Dim lbl As New Label
                SplitContainer2.Panel1.Controls.Add(lbl)
                lbl.Text = controlname
                ' The label is named "Lbl_" plus the style name; cap_Click and removets_click
                ' recover the style name and box name from this form.
                lbl.Name = "Lbl_" & controlname
                lbl.Top = rtb.Top
                rtb.Font = lastcontrol.Font
                If lbl.Name = "Lbl_Sub Heading" Then
                    rtb.ContextMenuStrip = ContextMenuStrip4
                End If
                ' MouseDown on the label lets cap_Click build the Remove menu when the right
                ' button is down.
                AddHandler lbl.MouseDown, AddressOf cap_Click
                rtb.Multiline = True
                lbl.Top = rtb.Top
                lbl.Font = lblhead.Font
                lbl.Left = lblhead.Left
                lbl.Width = lblhead.Width
                lbl.Height = lastcontrol.Height
                Dim headcontent As String
                ' Any selection in the story is deleted, while the new box is filled from
                ' headcontent1.
                If txtstory.SelectedText <> "" Then
                    headcontent = txtstory.SelectedText
                    txtstory.SelectedText = ""
                End If
                rtb.Text = headcontent1
            End If
        Catch ex As Exception
            MsgBox("editor_makecontrol :" & ex.Message)
            getfunction.createLogFile("editor_makecontrol :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Checks the form's current MouseButtons rather than the event arguments.
    ''' </summary>
    Private Sub cap_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim cms As New ContextMenuStrip
        Dim contm As New ToolStripMenuItem
        Try
            If MouseButtons = Windows.Forms.MouseButtons.Right Then
                Dim controlname As String
                ' The menu item's Tag carries both names: "Lbl_Sub Heading" gives the text "Remove
                ' Sub Heading" and the tag "Lbl_Sub Heading~Sub Heading". Text after the first
                ' underscore is the style name.
                controlname = CType(sender, Label).Name.ToString
                Dim controlvalue As String
                controlvalue = Mid(controlname, (InStr(1, controlname, "_") + 1), controlname.Length)
                contm.Tag = controlname & "~" & controlvalue
                contm.Text = "Remove " & controlvalue
                cms.Items.Add(contm)
                ' The label's previous menu is disposed before being replaced, so repeated
                ' right-clicks do not leave old menus behind.
                If CType(sender, Label).ContextMenuStrip IsNot Nothing Then
                    CType(sender, Label).ContextMenuStrip.Dispose()
                End If
                CType(sender, Label).ContextMenuStrip = cms
                AddHandler contm.Click, AddressOf removets_click
            End If
        Catch ex As Exception
            MsgBox("editor_cap_Click :" & ex.Message)
            getfunction.createLogFile("editor_cap_Click :" & ex.Message)
        End Try
    End Sub
    Private Sub removets_click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objControl As Control
        Dim objControlb4top, objControlaftop, objControlfirst As Control
        Try
            ' Splits the tag from cap_Click at "~" into the label name and the style name. The
            ' style name is then mapped back to the box name that makecontrol used; "Heading" has
            ' no mapping here, so it stays as is.
            Dim rmv As String = CType(sender, ToolStripMenuItem).Tag.ToString
            Dim splitnames() As String = rmv.Split("~")
            Dim lblcontrol, rtbname As String
            lblcontrol = splitnames(0)
            rtbname = splitnames(1)
            If rtbname = "Sub Heading" Then
                rtbname = "txtsubheading"
            ElseIf rtbname = "Comment" Then
                rtbname = "txtComment"
            ElseIf rtbname = "Intro" Then
                rtbname = "txtIntro"
            End If
            ' Tracks the first three controls in collection order: after three items,
            ' objControlfirst, objControlaftop and objControlb4top hold the first, second and
            ' third. Later controls change none of them.
            For Each objControl In SplitContainer2.Panel1.Controls
                If objControlb4top Is Nothing Then
                    objControlb4top = objControl
                ElseIf objControlaftop Is Nothing Then
                    objControlaftop = objControlb4top
                    objControlb4top = objControl
                ElseIf objControlfirst Is Nothing Then
                    objControlfirst = objControlaftop
                    objControlaftop = objControlb4top
                    objControlb4top = objControl
                End If
            Next

            ' With at least three labels, if the label being removed is the second or third one
            ' tracked, the tops of the tracked controls after it are shifted up into the removed
            ' one's place.
            If objControlaftop Is Nothing = False Then
                If objControlfirst Is Nothing = False Then
                    If objControlaftop.Name = lblcontrol Then
                        objControl.Top = objControlb4top.Top
                        objControlb4top.Top = objControlaftop.Top
                    ElseIf objControlb4top.Name = lblcontrol Then
                        objControl.Top = objControlb4top.Top
                    End If
                End If
            End If
            objControl = Nothing
            objControlb4top = Nothing
            objControlaftop = Nothing
            objControlfirst = Nothing
            ' The same three-control walk and shift are repeated over the boxes in Panel2 before
            ' the splitter is set below objControl.
            For Each objControl In SplitContainer2.Panel2.Controls
                If objControlb4top Is Nothing Then
                    objControlb4top = objControl
                ElseIf objControlaftop Is Nothing Then
                    objControlaftop = objControlb4top
                    objControlb4top = objControl
                ElseIf objControlfirst Is Nothing Then
                    objControlfirst = objControlaftop
                    objControlaftop = objControlb4top
                    objControlb4top = objControl
                End If
            Next
            If objControlaftop Is Nothing = False Then
                If objControlfirst Is Nothing = False Then
                    If objControlaftop.Name = rtbname Then
                        objControl.Top = objControlb4top.Top
                        objControlb4top.Top = objControlaftop.Top
                    ElseIf objControlb4top.Name = rtbname Then
                        If objControlb4top.Name = objControl.Name Then
                            objControl = objControlaftop
                        End If
                    End If
                End If
                If objControlb4top.Name = rtbname Then
                    objControl = objControlaftop
                End If
                SplitContainer1.SplitterDistance = objControl.Top + objControl.Height + 10
            End If
            ' Each control is fetched before RemoveByKey and disposed afterwards, since removing
            ' it from the collection does not free it; a missing name yields Nothing and is
            ' skipped.
            Dim lblgone As Control = SplitContainer2.Panel1.Controls(lblcontrol)
            Dim rtbgone As Control = SplitContainer2.Panel2.Controls(rtbname)
            SplitContainer2.Panel1.Controls.RemoveByKey(lblcontrol)
            SplitContainer2.Panel2.Controls.RemoveByKey(rtbname)
            If lblgone IsNot Nothing Then lblgone.Dispose()
            If rtbgone IsNot Nothing Then rtbgone.Dispose()
        Catch ex As Exception
            MsgBox("editor_removets_click :" & ex.Message)
            getfunction.createLogFile("editor_removets_click :" & ex.Message)
        End Try
    End Sub
    Private Sub ToolStripComboBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripComboBox2.TextChanged

    End Sub
    ''' <summary>
    ''' Ctrl+V is suppressed and routed through the hidden TextBox1, so only plain text reaches the
    ''' heading, with no formatting carried over.
    ''' </summary>
    Private Sub txttopheading_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txttopheading.KeyDown
        Try
            boolshift = e.Shift
            If e.Control And e.KeyCode = Keys.V Then
                e.SuppressKeyPress = True
                TextBox1.Text = ""
                TextBox1.Paste()
                txttopheading.SelectedText = TextBox1.Text
            End If
        Catch ex As Exception
            MsgBox("editor_txttopheading_KeyDown :" & ex.Message)
            getfunction.createLogFile("editor_txttopheading_KeyDown :" & ex.Message)
        End Try
    End Sub
    Private Sub txttopheading_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttopheading.KeyPress
        Try
            ' Grows or shrinks the box to its text wrapped at its own width; during KeyPress the
            ' text does not yet include this key. sender is used late-bound.
            Using g As Graphics = Me.CreateGraphics
                sender.Height = (g.MeasureString(sender.Text, sender.Font, sender.Width)).Height
            End Using
            ' Controls.Find matches names ignoring case and searches nested panels. That is how
            ' "txtintro" and "Lbl_Sub heading" here match the names makecontrol creates.
            Dim controls() As Control = Me.Controls.Find("txtsubheading", True)
            If controls.Length > 0 Then
                Dim headingtext As RichTextBox = CType(controls(0), Windows.Forms.RichTextBox)
                If headingtext.Name <> sender.Name.ToString Then
                    headingtext.Top = sender.Top + sender.Height + 10
                    ' The splitter sums the two heights plus 15; e.g. a sub heading of 30 under a
                    ' heading of 40 gives 85.
                    SplitContainer1.SplitterDistance = headingtext.Height + sender.Height + 15
                Else
                    SplitContainer1.SplitterDistance = txttopheading.Height + sender.Height + 15
                End If
                Dim lbl() As Control = Me.Controls.Find("Lbl_Sub heading", True)
                Dim newslbl As Label = lbl(0)
                newslbl.Top = headingtext.Top + 10
            End If
            Dim controls1() As Control = Me.Controls.Find("txtintro", True)
            If controls1.Length > 0 Then
                Dim introtext As RichTextBox = CType(controls1(0), Windows.Forms.RichTextBox)
                If introtext.Name <> sender.Name.ToString Then
                    introtext.Top = sender.Top + sender.Height + 10
                    SplitContainer1.SplitterDistance = introtext.Height + sender.Height + 15
                Else
                    SplitContainer1.SplitterDistance = txttopheading.Height + sender.Height + 15
                End If
                Dim lbl() As Control = Me.Controls.Find("Lbl_Intro", True)
                Dim introlbl As Label = lbl(0)
                introlbl.Top = introtext.Top + 10
            End If
            If ToolStripComboBox1.Text = "Phonatic" Then
            ElseIf ToolStripComboBox1.Text = "Remington" Then
            End If
        Catch ex As Exception
            MsgBox("editor_txttopheading_KeyPress :" & ex.Message)
            getfunction.createLogFile("editor_txttopheading_KeyPress :" & ex.Message)
        End Try
    End Sub
    Private Sub SplitContainer1_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer1.SplitterMoved
    End Sub
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Try
            ' Turning the timer off first makes this a one-shot load: the story for storycode is
            ' shown, the spelling dictionary opens only when dictopening is "1", and words() runs
            ' last.
            Timer2.Enabled = False
            Call text3show(storycode, "", "")
            If dictopening = "1" Then
                spellopen(txtstory)
            End If
            words()
        Catch ex As Exception
            MsgBox("editor_Timer2_Tick :" & ex.Message)
            getfunction.createLogFile("editor_Timer2_Tick :" & ex.Message)
        End Try
    End Sub
    Private Sub tmr_refresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_refresh.Tick
        Try
            ' One-shot repaint started from the key conversion above.
            tmr_refresh.Enabled = False
            txtstory.Refresh()
            txttopheading.Refresh()
        Catch ex As Exception
            MsgBox("editor_tmr_refresh_Tick :" & ex.Message)
            getfunction.createLogFile("editor_tmr_refresh_Tick :" & ex.Message)
        End Try
    End Sub
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Toggles a collapsed top panel: the current Panel1 height is saved in pansize, then the
        ' minimum is dropped to 0 and the splitter collapses. Once the minimum is 0, the next
        ' click compares against 0 and restores pansize. On Error Resume Next skips any failing
        ' assignment silently.
        On Error Resume Next
        If SplitContainer1.SplitterDistance <> SplitContainer1.Panel1MinSize Then
            pansize = SplitContainer1.Panel1.Height
            SplitContainer1.Panel1MinSize = 0
            SplitContainer1.SplitterDistance = SplitContainer1.Panel1MinSize
        Else
            SplitContainer1.SplitterDistance = pansize
        End If
    End Sub
    Private Sub TSCmbFntSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSCmbFntSize.SelectedIndexChanged
        Try
            ' The placeholder "Size" and empty text are ignored; other non-numeric text makes
            ' Integer.Parse throw, which is caught and reported.
            If TSCmbFntSize.Text = "Size" Or TSCmbFntSize.Text = "" Then Exit Sub
            Dim sizestr As Integer = Integer.Parse(TSCmbFntSize.Text)
            ' Resizes the whole story font, keeping its name; New Font with only a name and size
            ' gives regular style.
            txtstory.Font = New Font(txtstory.Font.Name, sizestr)
        Catch ex As Exception
            MsgBox("editor_TSCmbFntSize_SelectedIndexChanged :" & ex.Message)
            getfunction.createLogFile("editor_TSCmbFntSize_SelectedIndexChanged :" & ex.Message)
        End Try
    End Sub
    Private Sub TSBtnBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnBackup.Click
        Try
            ' bal1 and edit are set before showing the BackUp form modelessly, so that form can
            ' reach this editor through edit.
            Dim fm As New BackUp
            bal1 = True
            edit = Me
            fm.Show()
        Catch ex As Exception
            MsgBox("editor_TSBtnBackup_Click :" & ex.Message)
            getfunction.createLogFile("editor_TSBtnBackup_Click :" & ex.Message)
        End Try
    End Sub
    Private Sub localSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles localSave.Click
        Dim clean As String
        clean = txtstory.Rtf
        ' Repeats until no double space remains, e.g. four spaces become two, then one. It works
        ' on the RTF markup itself, not only on the visible text.
        Do While InStr(clean, "  ") > 0
            clean = Replace(clean, "  ", " ")
        Loop
        txtstory.Rtf = clean
    End Sub
    Private Sub TSDropCap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSDropCap.Click
        ' With a selection, the selected text becomes 4 points larger than the story font, then
        ' the caret moves to the end of the selection with normal size and black colour so typing
        ' continues unchanged. With no selection, only the font for text typed at the end is
        ' enlarged.
        Dim fontsize As Single = txtstory.Font.Size
        If txtstory.SelectedText <> "" Then
            txtstory.SelectionFont = New Font(txtstory.Font.Name, fontsize + 4, FontStyle.Regular)
        Else
            txtstory.SelectionStart = txtstory.Text.Length + 1
            txtstory.SelectionLength = txtstory.SelectionStart + 1
            txtstory.SelectionFont = New Font(txtstory.Font.Name, fontsize + 4, FontStyle.Regular)
            Exit Sub
        End If

        txtstory.SelectionStart = txtstory.SelectionStart + txtstory.SelectionLength
        txtstory.SelectionLength = 0
        txtstory.SelectionFont = New Font(txtstory.Font.Name, fontsize, FontStyle.Regular)
        txtstory.SelectionColor = Color.Black
    End Sub
End Class
