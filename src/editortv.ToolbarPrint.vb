' Handles the story editor's toolbar and editing events: plain-text paste into the heading,
' collapsing the top panel, font size, enlarging selected letters, opening the BackUp form,
' showing the Roman story beside the main one, and printing. Form fields carry state between
' handlers: pansize holds the panel height to restore, bal1 is set to True by the backup button
' and False by local save before BackUp opens, and sel_cur_pos keeps the caret position from the
' last story click. Printing fills RichTextBoxPrintCtrl1 with a labelled copy of each field found,
' then prints PrintDocument1 after the dialog, while Print_PrintPage draws a header plus
' getstorywithheading's text.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Web.Services.Protocols
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Menu
Partial Public Class editortv
    Inherits System.Windows.Forms.Form

    Private Sub txttopheading_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txttopheading.KeyDown
        Try
            ' boolshift is updated on every key down, before and apart from the Ctrl+V check.
            boolshift = e.Shift

            If (e.Control) And (e.KeyCode = Keys.V) Then
                ' Suppressing the key press stops the heading's own paste, so the clipboard text
                ' is not inserted twice.
                e.SuppressKeyPress = True
                ' TextBox1 is emptied first so that after Paste its Text holds only the clipboard
                ' content, which is then copied into the heading.
                TextBox1.Text = ""
                TextBox1.Paste()

                ' Assigning SelectedText replaces the heading's current selection, or inserts at
                ' the caret when nothing is selected.
                txttopheading.SelectedText = TextBox1.Text

            End If

        Catch ex As Exception
            MsgBox("editor_txttopheading_KeyDown :" & ex.Message)
            getfunction.createLogFile("editor_txttopheading_KeyDown :" & ex.Message)
        End Try
    End Sub

    Private Sub txttopheading_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttopheading.KeyPress
        Try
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
            ' Disabling first makes each start of Timer2 run this once; if text3show throws, the
            ' timer stays off and words() is skipped.
            Timer2.Enabled = False
            text3show(storycode, "", "")
            words()
        Catch ex As Exception
            MsgBox("editor_Timer2_Tick :" & ex.Message)
            getfunction.createLogFile("editor_Timer2_Tick :" & ex.Message)
        End Try
    End Sub

    Private Sub tmr_refresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_refresh.Tick
        Try
            ' One-shot like Timer2: a single repaint of both boxes per enable.
            tmr_refresh.Enabled = False

            txtstory.Refresh()
            txttopheading.Refresh()
        Catch ex As Exception
            MsgBox("editor_tmr_refresh_Tick :" & ex.Message)
            getfunction.createLogFile("editor_tmr_refresh_Tick :" & ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        ' Toggles the top panel. Example: Panel1 is 200 high, so pansize becomes 200 and the
        ' splitter goes to 0; the next click finds distance equal to the minimum 0 and restores
        ' 200. Any failing step is skipped silently by On Error Resume Next.
        On Error Resume Next
        If Not (SplitContainer1.SplitterDistance = SplitContainer1.Panel1MinSize) Then
            pansize = SplitContainer1.Panel1.Height
            ' The minimum is lowered to 0 before the distance is set to it, and later clicks
            ' compare against this 0.
            SplitContainer1.Panel1MinSize = 0
            SplitContainer1.SplitterDistance = SplitContainer1.Panel1MinSize
        Else

            SplitContainer1.SplitterDistance = pansize
        End If
    End Sub

    Private Sub TSCmbFntSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSCmbFntSize.SelectedIndexChanged
        Try

            ' The placeholder "Size" and empty text are ignored; other non-numeric text makes
            ' Integer.Parse throw, which the catch reports.
            If TSCmbFntSize.Text = "Size" Or TSCmbFntSize.Text = "" Then Exit Sub
            Dim num As Integer
            num = Integer.Parse(TSCmbFntSize.Text)
            ' The whole box gets a new font with the same name and the chosen size, e.g. "14"
            ' gives 14pt; the two-argument Font constructor gives Regular style, so bold or italic
            ' on the base font is lost.
            txtstory.Font = New System.Drawing.Font(txtstory.Font.Name, num)
        Catch ex As Exception
            MsgBox("editor_TSCmbFntSize_SelectedIndexChanged :" & ex.Message)
            getfunction.createLogFile("editor_TSCmbFntSize_SelectedIndexChanged :" & ex.Message)
        End Try
    End Sub

    Private Sub TSBtnBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnBackup.Click
        Try
            Dim fm As BackUp
            fm = New BackUp
            ' The backup button and local save differ only in this flag; both open a new non-modal
            ' BackUp with this editor in its Tag.
            bal1 = True
            fm.Tag = Me
            fm.Show()
        Catch ex As Exception
            MsgBox("editor_TSBtnBackup_Click :" & ex.Message)
            getfunction.createLogFile("editor_TSBtnBackup_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub localSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles localSave.Click
        Try
            Dim fm As BackUp
            fm = New BackUp
            bal1 = False
            fm.Tag = Me
            fm.Show()
        Catch ex As Exception
            MsgBox("editor_localSave_Click :" & ex.Message)
            getfunction.createLogFile("editor_localSave_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub TSDropCap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSDropCap.Click


        ' The size comes from the box's base Font, not from the selection, so repeated clicks
        ' still give base size plus 4 (12pt base gives 16pt letters).
        Dim newFontSize As Single = txtstory.Font.Size
        If Not txtstory.SelectedText = "" Then
            ' The selected text becomes 4pt larger and Regular; the lines below then return typing
            ' to normal.
            txtstory.SelectionFont = New Font(txtstory.Font.Name, newFontSize + 4, FontStyle.Regular)
        Else

            ' With nothing selected, the larger font sits at the insertion point at the end, for
            ' the letter typed next.
            txtstory.SelectionStart = txtstory.Text.Length + 1
            txtstory.SelectionLength = txtstory.SelectionStart + 1
            txtstory.SelectionFont = New Font(txtstory.Font.Name, newFontSize + 4, FontStyle.Regular)
            Exit Sub
        End If
        ' The caret collapses to just after the enlarged letters, so the reset font and black
        ' colour apply to text typed next and leave the enlarged letters as they are.
        txtstory.SelectionStart = txtstory.SelectionStart + txtstory.SelectionLength
        txtstory.SelectionLength = 0

        txtstory.SelectionFont = New Font(txtstory.Font.Name, newFontSize, FontStyle.Regular)
        txtstory.SelectionColor = Color.Black


    End Sub

    Private Sub ToolStripbtnRoman_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripbtnRoman.Click
        Dim sql As String
        Dim ds As DataSet
        ' Toggles the Roman panel: when hidden, it loads and shows the text; when shown, it only
        ' hides it and leaves the text in place.
        If splitStoryBothLang.Panel1Collapsed = True Then
            sql = ""
            ' Backslashes and single quotes in editorstorycode are doubled so the code stays
            ' inside its quoted literal; only version 1 with language code 1 is read.
            sql = "select story from storyinfo where storycode='" & Replace(Replace(editorstorycode, "\", "\\"), "'", "''") & "' and version='1' and languagecode='1'"
            ds = conn.getqueryresult(sql)
            If ds.Tables(0).Rows.Count > 0 Then
                txtRomanStory.Text = ds.Tables(0).Rows(0).Item("story").ToString
                ' Selecting all before setting SelectionFont applies englishfont at
                ' englishfontsize to the whole loaded story.
                txtRomanStory.SelectAll()
                txtRomanStory.SelectionFont = New System.Drawing.Font(englishfont, englishfontsize, FontStyle.Regular)
                txtRomanStory.ReadOnly = False
                splitStoryBothLang.Panel1Collapsed = False
            Else
                ' With no row found, the panel still opens editable, keeping whatever text it held
                ' before.
                txtRomanStory.ReadOnly = False
                splitStoryBothLang.Panel1Collapsed = False
            End If
        Else
            splitStoryBothLang.Panel1Collapsed = True
        End If

    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click

        Try

            ' Emptied so each print starts from the "Print By" line alone.
            RichTextBoxPrintCtrl1.Text = ""
            RichTextBoxPrintCtrl1.SelectionFont = New System.Drawing.Font("Arial", 14, FontStyle.Bold)
            RichTextBoxPrintCtrl1.Text = "Print By " & EmployeeName & vbCrLf & vbCrLf
            ' Controls.Find with True searches nested containers, so each of the five fields is
            ' included wherever it sits on the form; a field not found adds no section.
            If (Me.Controls.Find("txttopheading", True).Length > 0) Then
                ' Each write first puts a zero-length caret at the end, so SelectionFont applies
                ' only to the text inserted next through SelectedText; this pattern repeats for
                ' every label and body.
                RichTextBoxPrintCtrl1.SelectionStart = RichTextBoxPrintCtrl1.Text.Length
                RichTextBoxPrintCtrl1.SelectionLength = 0
                RichTextBoxPrintCtrl1.SelectionFont = New System.Drawing.Font("Arial", 14, FontStyle.Bold)
                RichTextBoxPrintCtrl1.SelectedText = "Heading" & vbCrLf
                RichTextBoxPrintCtrl1.SelectionStart = RichTextBoxPrintCtrl1.Text.Length
                RichTextBoxPrintCtrl1.SelectionLength = 0

                ' The first match is cast to TextBox; a control of another type with this name
                ' makes the cast throw, and the catch reports it with nothing printed.
                Dim txt1 = CType(Me.Controls.Find("txttopheading", True)(0), TextBox)

                ' Labels use 14pt bold Arial; bodies keep the field's font name but are set to
                ' 16pt bold.
                RichTextBoxPrintCtrl1.SelectionFont = New System.Drawing.Font(txt1.Font.Name, 16, FontStyle.Bold)
                RichTextBoxPrintCtrl1.SelectedText = txt1.Text
                RichTextBoxPrintCtrl1.SelectionStart = RichTextBoxPrintCtrl1.Text.Length
                RichTextBoxPrintCtrl1.SelectionLength = 0
                RichTextBoxPrintCtrl1.SelectedText = vbCrLf
            End If
            If (Me.Controls.Find("txtsubheading", True).Length > 0) Then
                RichTextBoxPrintCtrl1.SelectionStart = RichTextBoxPrintCtrl1.Text.Length
                RichTextBoxPrintCtrl1.SelectionLength = 0
                RichTextBoxPrintCtrl1.SelectionFont = New System.Drawing.Font("Arial", 14, FontStyle.Bold)
                RichTextBoxPrintCtrl1.SelectedText = "Sub Heading" & vbCrLf
                RichTextBoxPrintCtrl1.SelectionStart = RichTextBoxPrintCtrl1.Text.Length
                RichTextBoxPrintCtrl1.SelectionLength = 0

                Dim txt2 = CType(Me.Controls.Find("txtsubheading", True)(0), TextBox)

                RichTextBoxPrintCtrl1.SelectionFont = New System.Drawing.Font(txt2.Font.Name, 16, FontStyle.Bold)
                RichTextBoxPrintCtrl1.SelectedText = txt2.Text
                RichTextBoxPrintCtrl1.SelectionStart = RichTextBoxPrintCtrl1.Text.Length
                RichTextBoxPrintCtrl1.SelectionLength = 0
                RichTextBoxPrintCtrl1.SelectedText = vbCrLf
            End If
            If (Me.Controls.Find("txtComment", True).Length > 0) Then
                RichTextBoxPrintCtrl1.SelectionStart = RichTextBoxPrintCtrl1.Text.Length
                RichTextBoxPrintCtrl1.SelectionLength = 0
                RichTextBoxPrintCtrl1.SelectionFont = New System.Drawing.Font("Arial", 14, FontStyle.Bold)
                RichTextBoxPrintCtrl1.SelectedText = "Comment" & vbCrLf
                RichTextBoxPrintCtrl1.SelectionStart = RichTextBoxPrintCtrl1.Text.Length
                RichTextBoxPrintCtrl1.SelectionLength = 0

                Dim txt3 = CType(Me.Controls.Find("txtComment", True)(0), TextBox)

                RichTextBoxPrintCtrl1.SelectionFont = New System.Drawing.Font(txt3.Font.Name, 16, FontStyle.Bold)
                RichTextBoxPrintCtrl1.SelectedText = txt3.Text
                RichTextBoxPrintCtrl1.SelectionStart = RichTextBoxPrintCtrl1.Text.Length
                RichTextBoxPrintCtrl1.SelectionLength = 0
                RichTextBoxPrintCtrl1.SelectedText = vbCrLf

            End If

            If (Me.Controls.Find("txtIntro", True).Length > 0) Then
                RichTextBoxPrintCtrl1.SelectionStart = RichTextBoxPrintCtrl1.Text.Length
                RichTextBoxPrintCtrl1.SelectionLength = 0
                RichTextBoxPrintCtrl1.SelectionFont = New System.Drawing.Font("Arial", 14, FontStyle.Bold)
                RichTextBoxPrintCtrl1.SelectedText = "Intro" & vbCrLf
                RichTextBoxPrintCtrl1.SelectionStart = RichTextBoxPrintCtrl1.Text.Length
                RichTextBoxPrintCtrl1.SelectionLength = 0

                Dim txt4 = CType(Me.Controls.Find("txtIntro", True)(0), TextBox)

                RichTextBoxPrintCtrl1.SelectionFont = New System.Drawing.Font(txt4.Font.Name, 16, FontStyle.Bold)
                RichTextBoxPrintCtrl1.SelectedText = txt4.Text
                RichTextBoxPrintCtrl1.SelectionStart = RichTextBoxPrintCtrl1.Text.Length
                RichTextBoxPrintCtrl1.SelectionLength = 0
                RichTextBoxPrintCtrl1.SelectedText = vbCrLf

            End If
            If (Me.Controls.Find("txtstory", True).Length > 0) Then
                RichTextBoxPrintCtrl1.SelectionStart = RichTextBoxPrintCtrl1.Text.Length
                RichTextBoxPrintCtrl1.SelectionLength = 0
                RichTextBoxPrintCtrl1.SelectionFont = New System.Drawing.Font("Arial", 14, FontStyle.Bold)
                RichTextBoxPrintCtrl1.SelectedText = "Story" & vbCrLf
                RichTextBoxPrintCtrl1.SelectionStart = RichTextBoxPrintCtrl1.Text.Length
                RichTextBoxPrintCtrl1.SelectionLength = 0

                ' Unlike the four TextBox fields, the story is cast to RichTextBox and keeps its
                ' full font, size and style included.
                Dim txt6 = CType(Me.Controls.Find("txtstory", True)(0), RichTextBox)

                ' The story goes in as text in its own font: Mono's RTF loses Devanagari.
                RichTextBoxPrintCtrl1.SelectionFont = txt6.Font
                RichTextBoxPrintCtrl1.SelectedText = txt6.Text
                RichTextBoxPrintCtrl1.SelectionStart = RichTextBoxPrintCtrl1.Text.Length
                RichTextBoxPrintCtrl1.SelectionLength = 0
                RichTextBoxPrintCtrl1.SelectedText = vbCrLf

            End If


            ' Only OK prints; on cancel the assembled text stays in RichTextBoxPrintCtrl1 until
            ' the next print clears it.
            If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                PrintDocument1.Print()
            End If
        Catch ex As Exception
            MsgBox("Editor_ToolStripPrint_Click :" & ex.Message)
            getfunction.createLogFile("Editor_ToolStripPrint_Click :" & ex.Message)
        End Try

    End Sub

    Private Function PreparePrintDocument() As PrintDocument

        Try

            ' Each call builds a new document with one PrintPage handler, so repeated calls do not
            ' stack handlers on one document; if anything throws, the function returns Nothing.
            Dim doc As New PrintDocument()
            AddHandler doc.PrintPage, AddressOf Print_PrintPage

            Return doc


        Catch ex As Exception
            MsgBox("Editor_PreparePrintDocument :" & ex.Message)
            getfunction.createLogFile("Editor_PreparePrintDocument :" & ex.Message)
        End Try

    End Function

    Private Sub Print_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim stringToPrint As String
        Dim printFont As Font
        Try

            Dim buf As String, subbuf As String
            ' The header is a dash line, the employee name and current time, and a second dash
            ' line; vbCr & vbLf give the line breaks that DrawString follows.
            subbuf = "------------------------------------------------------------------------------------------------------------"
            buf = subbuf & vbCr & vbLf & "  " & EmployeeName & "         " & DateTime.Now.ToString("dd-MM-yyy HH:mm:ss")
            buf = buf & vbCr & vbLf & "------------------------------------------------------------------------------------------------------------" & vbCr & vbLf

            ' The header comes before the heading and story text that getstorywithheading returns.
            stringToPrint = buf & getstorywithheading()

            printFont = txtstory.Font


            ' All the text is drawn at 50,50 in the story box's font, and HasMorePages False ends
            ' the job after this one page.
            e.Graphics.DrawString(stringToPrint, printFont, Brushes.Black, 50, 50)
            e.HasMorePages = False
        Catch ex As Exception
            MsgBox("Editor_Print_PrintPage :" & ex.Message)
            getfunction.createLogFile("Editor_Print_PrintPage :" & ex.Message)
        End Try
    End Sub


    Private Sub TSCmbFntSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSCmbFntSize.Click

    End Sub

    Private Sub txtstory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtstory.Click
        ' Stores the caret position in sel_cur_pos for use outside this handler, and clears the
        ' second combo box. Mono raises its TextChanged only when another item is picked: it passes
        ' through a blank item first, unheard, so that picking the same style again is a change.
        sel_cur_pos = txtstory.SelectionStart
        ' Taking the handler off keeps ToolStripComboBox2_TextChanged from running for the
        ' temporary text changes; it is re-added on the last line.
        RemoveHandler ToolStripComboBox2.TextChanged, AddressOf ToolStripComboBox2_TextChanged
        ToolStripComboBox2.Items.Add(" ")
        ToolStripComboBox2.Text = " "
        ' The blank item is removed at once, so it never stays in the list and the box ends with
        ' empty text.
        ToolStripComboBox2.Items.Remove(" ")
        ToolStripComboBox2.Text = ""
        AddHandler ToolStripComboBox2.TextChanged, AddressOf ToolStripComboBox2_TextChanged
    End Sub
End Class
