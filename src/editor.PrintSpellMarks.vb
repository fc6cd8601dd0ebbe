' Drives the story editor's editing and output actions. Toolbar highlights follow the clicked
' text's font style, and the context menu's cut, copy and paste act on whichever rich text box
' opened it. Printing runs page by page: BeginPrint resets a character index, and each PrintPage
' call prints from it and stores where the next page starts. Timers reapply the regional font to
' an empty story and poll the centre's story count. spellopen marks words against the dictinfoarr
' and dictrefarr arrays, using wave underlines on "Window" and Dunderline's colouring elsewhere.
Imports System.Runtime.InteropServices
Partial Public Class editor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The style converts to its numeric string, so "1" is Bold, "2" Italic, "3" Bold plus Italic
    ''' and "4" Underline. Any other mix, such as Bold plus Underline (5), falls to the last branch
    ''' and clears all three buttons. SelectionFont is Nothing when the selection spans several
    ''' fonts; the exception that follows is swallowed and the buttons keep their state.
    ''' </summary>
    Private Sub txtstory_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtstory.MouseClick
        Try
            Dim sel As String
            mouseclk = False
            sel = txtstory.SelectionFont.Style
            If LCase(sel) = "1" Then
                Bold.BackColor = Color.LightBlue
                Itelic.BackColor = Color.Transparent
                Underline.BackColor = Color.Transparent
            ElseIf LCase(sel) = "2" Then
                Itelic.BackColor = Color.LightBlue
                Bold.BackColor = Color.Transparent
                Underline.BackColor = Color.Transparent
            ElseIf LCase(sel) = "3" Then
                Itelic.BackColor = Color.LightBlue
                Bold.BackColor = Color.LightBlue
                Underline.BackColor = Color.Transparent
            ElseIf LCase(sel) = "4" Then
                Underline.BackColor = Color.LightBlue
                Bold.BackColor = Color.Transparent
                Itelic.BackColor = Color.Transparent
            Else
                Bold.BackColor = Color.Transparent
                Itelic.BackColor = Color.Transparent
                Underline.BackColor = Color.Transparent
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The clicked item's Owner is the shared context menu, and its SourceControl is the control
    ''' that opened it. That lets one menu serve every rich text box; the cast throws if any other
    ''' kind of control opens the menu.
    ''' </summary>
    Private Sub Cut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cut.Click
        Dim mnuitem As ToolStripMenuItem
        Dim cms As ContextMenuStrip
        mnuitem = CType(sender, ToolStripMenuItem)
        cms = CType(mnuitem.Owner, ContextMenuStrip)
        Dim x As RichTextBox
        x = CType(cms.SourceControl, RichTextBox)
        x.Cut()

    End Sub
    Private Sub Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Copy.Click
        Dim mnuitem As ToolStripMenuItem
        Dim cms As ContextMenuStrip
        mnuitem = CType(sender, ToolStripMenuItem)
        cms = CType(mnuitem.Owner, ContextMenuStrip)
        Dim x As RichTextBox
        x = CType(cms.SourceControl, RichTextBox)
        x.Copy()
    End Sub
    Private Sub Paste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Paste.Click
        Dim mnuitem As ToolStripMenuItem
        Dim cms As ContextMenuStrip
        mnuitem = CType(sender, ToolStripMenuItem)
        cms = CType(mnuitem.Owner, ContextMenuStrip)
        Dim x As RichTextBox
        x = CType(cms.SourceControl, RichTextBox)
        x.Paste()
    End Sub
    ' Esential to specify first char number on the page to print


    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' Print from the starting print character on page
        m_nFirstCharOnPage = FormatRange(False, e, m_nFirstCharOnPage, txtstory.TextLength)
        ' Check if more pages are to be printed
        If m_nFirstCharOnPage < txtstory.TextLength Then
            ' FormatRange returns the index of the first character that did not fit, so the loop
            ' ends once that reaches the text length.
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
    End Sub

    'Where actual printing takes place
    Public Function FormatRange(ByVal measureOnly As Boolean,
  ByVal e As System.Drawing.Printing.PrintPageEventArgs,
  ByVal charFrom As Integer, ByVal charTo As Integer) As Integer

        'Specify which characters to print
        Dim cr As New STRUCT_CHARRANGE()
        ' EM_FORMATRANGE takes a character range; cpMax is the story length, so each page starts
        ' from the stored index and lays out as much as fits.
        cr.cpMin = charFrom
        cr.cpMax = charTo

        'Specify that the format range is to take into account the
        ' margins and the page size
        Dim rc As New STRUCT_RECT()
        ' EM_FORMATRANGE expects twips, while MarginBounds and PageBounds come in hundredths of an
        ' inch (1440 twips per inch, so 14.4 per hundredth).
        rc.top = HundredthInchToTwips(e.MarginBounds.Top)   ' printable area
        rc.bottom = HundredthInchToTwips(e.MarginBounds.Bottom)
        rc.left = HundredthInchToTwips(e.MarginBounds.Left)
        rc.right = HundredthInchToTwips(e.MarginBounds.Right)

        Dim rcPage As New STRUCT_RECT()
        rcPage.top = HundredthInchToTwips(e.PageBounds.Top) ' total area
        rcPage.bottom = HundredthInchToTwips(e.PageBounds.Bottom)
        rcPage.left = HundredthInchToTwips(e.PageBounds.Left)
        rcPage.right = HundredthInchToTwips(e.PageBounds.Right)

        ' Get device context of output device
        Dim hdc As IntPtr
        ' The handle must be released with ReleaseHdc before the Graphics object is used again;
        ' ReleaseHdc runs only after SendMessage returns.
        hdc = e.Graphics.GetHdc()

        ' Fill in the FORMATRANGE structure
        Dim fr As New STRUCT_FORMATRANGE()
        fr.chrg = cr
        fr.hdc = hdc
        fr.hdcTarget = hdc
        fr.rc = rc
        fr.rcPage = rcPage

        Dim res As Integer = 0
        ' A zero wParam makes EM_FORMATRANGE only measure the range; non-zero renders it onto the
        ' device context.
        Dim wpar As Int32 = If(measureOnly, 0, 1)

        ' Mmm.. lParm is just a pointer to FORMATRANGE, Marshal to the 
        ' rescue here.
        Dim lpar As IntPtr = Marshal.AllocCoTaskMem(Marshal.SizeOf(fr))
        ' The structure is copied into freshly allocated unmanaged memory, so there is no old
        ' content to delete. The block can be freed right after SendMessage because the message
        ' completes synchronously.
        Marshal.StructureToPtr(fr, lpar, False)

        ' Send the rendered data for printing 
        res = SendMessage(Me.Handle, EM_FORMATRANGE, wpar, lpar)

        'Free the block of memory allocated
        Marshal.FreeCoTaskMem(lpar)

        ' Release the device context
        e.Graphics.ReleaseHdc(hdc)

        Return res
    End Function
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        ' Resetting the index at BeginPrint makes every print job start from the first character.
        checkPrint = 0
    End Sub

    Private Sub PrintDocument1_PrintPage_1(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' The value returned by Print becomes the start index of the next page, so pages follow on
        ' without gaps or repeats.
        checkPrint = RichTextBoxPrintCtrl1.Print(checkPrint, RichTextBoxPrintCtrl1.TextLength, e)
        If checkPrint < RichTextBoxPrintCtrl1.TextLength Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        ' Printing is allowed only when the setting is exactly "Y"; any other value, including a
        ' missing one, shows the refusal message.
        agencyprint = configurationAppSettings.GetValue("agencyprint", GetType(String))
        If agencyprint = "Y" Then
            RichTextBoxPrintCtrl1.Text = ""
            RichTextBoxPrintCtrl1.SelectionFont = New Font("Arial", 14, FontStyle.Bold)
            ' Assigning Text replaces the whole contents with a header line that holds the
            ' employee name and the current time.
            RichTextBoxPrintCtrl1.Text = "Print By:- " & EmployeeName & "      - DateTime:- " & DateTime.Now.ToString("dd/MM/yyyy HH:mm:ss") & vbCrLf + vbCrLf
            ' The caret moves to the end with an empty selection, so SelectedText appends the
            ' story after the header in the bold font set next.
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
    Private Sub RightAlignToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RightAlignToolStripMenuItem.Click
        splitStoryBothLang.Orientation = Orientation.Vertical
    End Sub

    Private Sub LeftAlignToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeftAlignToolStripMenuItem.Click
        splitStoryBothLang.Orientation = Orientation.Horizontal

    End Sub


    Private Sub btnexpend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexpend.Click
        ' Collapse narrows the story to a column about 500 wide, Expand gives it its width back.
        ' Mono keeps no right indent in a RichTextBox, so the story's pane takes the margin.
        If btnexpend.Text = "Collapse" Then
            ' Padding takes integers, so the Double is converted. For example, a story 800 wide
            ' gives a right padding of 298.4, which becomes 298 and leaves about 502 for the text.
            splitStoryBothLang.Panel2.Padding = New Padding(0, 0, txtstory.Width - 501.6, 0)
            btnexpend.Text = "Expand"
        Else
            splitStoryBothLang.Panel2.Padding = New Padding(0)
            btnexpend.Text = "Collapse"
        End If
    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        ' The timer fires once. The regional font is reapplied only when the story is empty and
        ' the chosen story font is the regional one, so typing starts in that font.
        Timer3.Enabled = False
        If txtstory.Text = "" And Sel_story_font = regionalfont Then
            txtstory.Font = New Font(regionalfont, regionalfontsize, FontStyle.Regular)
            txtstory.SelectionFont = New Font(regionalfont, regionalfontsize, FontStyle.Regular)
        End If
    End Sub

    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        ' The timer stays off while the query runs, so ticks cannot overlap. When GroupCode is not
        ' "1" it returns without turning the timer back on.
        Timer4.Enabled = False
        If GroupCode <> "1" Then Exit Sub
        Try
            ' The centre's story count (NewStoryCode raises it for each story filed): "ST n" shows the
            ' n stories filed since the last tick.
            conterd = conn.getqueryresult("select ifnull(storycount,0) from centers where centercode=@p0", usercentercode).Tables(0).Rows(0).Item(0).ToString

            ' On the first tick conterd1 is empty, so no count is shown and only the baseline is
            ' stored. For example, with a baseline of 10 and a new count of 13, the label shows
            ' "ST 3".
            If conterd1 <> "" Or conterd1 = "0" Then


                If CInt(conterd) > CInt(conterd1) Then
                    Label2.Text = "ST " & CInt(conterd) - CInt(conterd1)
                    conterd1 = conterd1

                End If

            End If
            conterd1 = conterd
        Catch ex As Exception

        End Try
        ' Query or conversion errors are swallowed, and polling restarts either way.
        Timer4.Enabled = True
    End Sub

    Private Sub linestool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles linestool.Click

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        ' Clicking the label clears the shown count until the next increase.
        Label2.Text = ""

    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        ' Selections that are empty or only whitespace are refused, as are selections over 140
        ' characters.
        If Trim(txtstory.SelectedText) = "" Then
            MsgBox("Please select matter", MsgBoxStyle.Information, "Galvevo")
            Exit Sub
        End If
        Try
            If txtstory.SelectedText.Length > 140 Then
                MsgBox("You can select only 140 character", MsgBoxStyle.Information, "Galvevo")
                Exit Sub
            End If

            SendToTweetwer.txthedden.Text = ""
            ' Text here is the form's caption, with the "Editor-" prefix removed.
            SendToTweetwer.txthedden.Text = Replace(Text, "Editor-", "")
            SendToTweetwer.txthidden_head.Text = txttopheading.Text
            SendToTweetwer.txtcontent.Text = txtstory.SelectedText
            SendToTweetwer.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' sender is used late-bound, so any control with Text and Select works. Positions in the
    ''' copied text match its character indexes, so each word can be selected where it was found.
    ''' </summary>
    Sub spellopen(ByVal sender As Object)
        Dim text As New System.Text.StringBuilder
        Dim word As New System.Text.StringBuilder
        Dim k As Integer
        ' l holds the start index of the word being built, or -1 between words.
        Dim l As Integer = -1
        Dim i As New Underline1(sender)
        Dim j As New Underline2(sender)
        Dim pp As String
        pp = System.DateTime.Now.ToString("dd-MM-yyyy mm:hh:ss") & "   "
        Dim start As Integer
        text.Append(sender.text.ToString)
        text.Append(" ")
        start = 0

        For k = start To text.Length - 1
            ' Whitespace, listed punctuation and the digits 0 to 9 all end a word, so numbers
            ' never form part of a checked word.
            If text(k) = " " Or text(k) = " " Or text(k) = vbCr Or text(k) = vbLf Or text(k) = vbTab Or text(k) = "।" Or text(k) = "," Or text(k) = "-" Or text(k) = ":" Or text(k) = "’" Or text(k) = "'" Or text(k) = "." Or text(k) = """"c Or text(k) = "1" Or text(k) = "2" Or text(k) = "3" Or text(k) = "4" Or text(k) = "5" Or text(k) = "6" Or text(k) = "7" Or text(k) = "8" Or text(k) = "9" Or text(k) = "0" Then
                If l > -1 Then
                    Dim str As String = word.ToString()
                    word.Remove(0, word.Length)
                    ' A word is checked only when a separator follows it, so a trailing space is
                    ' appended and the final word is marked too. Array.IndexOf throws on a null
                    ' array, so dictinfoarr must be filled before this runs.
                    If (Array.IndexOf(Of String)(dictinfoarr, str) < 0) Then
                        ' For example, in "ab cd" the word "ab" ends at index 2 with l = 0, so
                        ' characters 0 and 1 are selected and marked.
                        sender.Select(l, str.Length)
                        If OpratingSystem = "Window" Then
                            i.SelectionUnderlineStyle = Underline1.UnderlineStyle.Wave
                        Else
                            Dunderline(sender, True)
                        End If
                        ' Collapsing the selection to the word start, then clearing the style,
                        ' keeps later typing at the caret from being marked.
                        sender.Select(l, 0)
                        If OpratingSystem = "Window" Then
                            i.SelectionUnderlineStyle = Underline1.UnderlineStyle.None
                        Else
                            Dunderline(sender, False)
                        End If
                    ElseIf Array.IndexOf(Of String)(dictrefarr, str) > 0 Then
                        ' A word found in dictinfoarr can still be marked here with the second
                        ' underline when dictrefarr also holds it.
                        sender.Select(l, str.Length)
                        If OpratingSystem = "Window" Then
                            j.SelectionUnderlineStyle = Underline2.UnderlineStyle.Wave
                        Else
                            Dunderline(sender, True)
                        End If
                        sender.Select(l, 0)
                        If OpratingSystem = "Window" Then
                            i.SelectionUnderlineStyle = Underline1.UnderlineStyle.None
                        Else
                            Dunderline(sender, False)
                        End If
                    End If

                    ' Resetting l lets the next non-separator character start a new word.
                    l = -1
                End If
            Else
                If l = -1 Then l = k
                word.Append(text(k))
            End If
        Next
        pp = pp + System.DateTime.Now.ToString("dd-MM-yyyy mm:hh:ss") & "   "
        ' txtstory is enabled at the end, whichever control was scanned.
        txtstory.Enabled = True
    End Sub


    ''' <summary>
    ''' Some font families do not support every style, and the Font constructor throws for an
    ''' unsupported one. Regular, Bold and Italic are tried in that order; if all three fail,
    ''' Nothing is returned.
    ''' </summary>
    Function SetFontFinal(ByVal fontname As String, ByVal fontsize As Integer) As Font

        Dim fnt As Font
        Try
            fnt = New Font(fontname, fontsize, FontStyle.Regular)
            Return fnt
        Catch ex As Exception
            Try
                fnt = New Font(fontname, fontsize, FontStyle.Bold)
                Return fnt
            Catch ex2 As Exception
                Try
                    fnt = New Font(fontname, fontsize, FontStyle.Italic)
                    Return fnt
                Catch ex3 As Exception
                End Try
            End Try
        End Try
        Return fnt
    End Function
    ''' <summary>
    ''' sender is ignored and the colour is always applied to txtstory's current selection:
    ''' LightSkyBlue marks a word and Black clears it. The colour is set only when it differs.
    ''' </summary>
    Sub Dunderline(ByVal sender As Object, ByVal KBOL As Boolean)
        If KBOL = False Then
            If Not txtstory.SelectionColor = Color.Black Then
                txtstory.SelectionColor = Color.Black
            End If
        Else
            If Not txtstory.SelectionColor = Color.LightSkyBlue Then
                txtstory.SelectionColor = Color.LightSkyBlue
            End If
        End If

    End Sub

End Class
