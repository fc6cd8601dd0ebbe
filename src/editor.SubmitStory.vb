' Supports the story editor form in several ways: submitting a story, turning the formatted story
' into a tagged string with run positions, reading the heading-area fields, and handling small
' edit, find and appearance actions. Submitting saves first through cmdsave_Click and may run a
' spell check that an app setting turns on. It then hands the story with its heading and the
' headline to the Submit form through that form's controls and a Tag. BoldSave walks txtstory one
' character at a time and leaves its results in shared fields rather than returning them. Most
' handlers catch every exception, show it in a message box and log it through
' getfunction.createLogFile.
Partial Public Class editor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Calls cmdsave_Click first with the same arguments, so every submit performs a save before
    ''' the Submit form is filled and shown.
    ''' </summary>
    Private Sub cmdsubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsubmit.Click
        Try
            cmdsave_Click(sender, e)
            wrongworddd = ""
            Dim val As String = "0"


            ' The spell check is optional: only the setting value "1" turns it on. Any failure
            ' while reading the setting or checking is swallowed, so submission still goes ahead
            ' with wrongworddd left empty.
            Try
                val = configurationAppSettings.GetValue("errDictreport", GetType(System.String))
                If val = "1" Then
                    wrongworddd = spellopensave(txtstory)
                End If
            Catch ex As Exception

            End Try

            Dim Actualstory As String = CStr(getstorywithheading()) 'variable to store the combine story data
            Submit.txthedden.Text = "" 'variable to store the headline
            Submit.Chlocalsave.Tag = Actualstory ' we are just tagging the actual story data on the button because we have used the save button in submit form for drafting for which we send all the tags toit
            ' The headline is the window caption with every "Editor-" removed, so a caption
            ' "Editor-Flood report" becomes "Flood report".
            Submit.txthedden.Text = Replace(Me.Text, "Editor-", "")
            txtheading = txttopheading.Text
            Submit.Show()
            ' TopMost keeps the Submit form above other windows, including this editor, while it
            ' is open.
            Submit.TopMost = True
        Catch ex As Exception
            ' A failure anywhere above, including in the save, is shown and logged, and the Submit
            ' form may then be partly filled or not shown.
            MsgBox("editor_cmdsubmit_Click :" + ex.Message)
            getfunction.createLogFile("editor_cmdsubmit_Click :" + ex.Message)

        End Try
    End Sub


    Public Sub BoldSave()
        Try
            Dim boldi As Boolean = False
            RichMatterWithBoldTags = ""
            BoldPosString = ""
            subPosString = ""
            supPosString = ""
            italicPosString = ""

            Dim rome, Bchk As Boolean
            rome = False
            Bchk = False

            RomePosString = ""

            Dim boldstart, bolded As Long
            Dim italicstart, italiced As Long
            Dim romestart, romed As Integer
            Dim itali2 As Boolean
            Dim romebold As Boolean
            Dim selstart As Integer
            Dim zmValue As Single
            Dim idd As Integer
            Dim nonformat As Boolean = False
            Dim nonformatb As Boolean = False
            Dim rchk As Boolean = False
            Dim compb As Boolean = False
            ' The caret position and zoom are saved here because the character walk below moves
            ' the selection; both are put back at the end.
            selstart = txtstory.SelectionStart
            zmValue = txtstory.ZoomFactor
            ' The \b search starts at that marker when the RTF contains it, and from the first
            ' character otherwise.
            idd = InStr(txtstory.Rtf, "\deflang1033")
            If idd = 0 Then
                idd = 1
            End If
            ' A position never equals itself minus one, so the first branch cannot hold. compb
            ' becomes True as soon as "\b" appears from idd on, and it stays False only when none
            ' is found. As a plain substring test, any control word beginning with \b counts.
            While InStr(idd, txtstory.Rtf, "\b") > 0
                If InStr(idd, txtstory.Rtf, "\b") - 1 = InStr(idd, txtstory.Rtf, "\b") Then
                    idd = InStr(idd, txtstory.Rtf, "\b") + 2
                Else
                    compb = True
                    Exit While
                End If
            End While

            ' romebold is a whole-document check: any mention of either font name anywhere in the
            ' RTF, such as in its font table, forces the character walk.
            If InStr(txtstory.Rtf, "Arial") > 0 Or InStr(txtstory.Rtf, "Times New Roman") > 0 Then
                romebold = True
            End If
            If InStr(txtstory.Rtf, "\i") > 0 Then
                itali2 = True
            End If

            ' The box stays disabled during the walk and is re-enabled at the end or in the Catch.
            ' Clearing itali2 below means the italic run state always starts closed.
            txtstory.Enabled = False
            itali2 = False
            txtstory.SelectionStart = 0
            txtstory.SelectionLength = Len(txtstory.Text)
            ' SelectionCharOffset is an Integer, so IsDBNull gives False and the Else branch
            ' decides. With neither \b nor a Roman font name found, the walk is skipped and the
            ' plain text is used.
            If IsDBNull(txtstory.SelectionCharOffset) Then

            Else
                If romebold = True Then
                    compb = True
                End If

                If Not compb = True Then
                    GoTo restore
                End If
            End If
            subPosString = ""
            supPosString = ""
            txtstory.SelectionStart = 0
            Dim i As Long
            ' Each character is selected alone so that SelectionFont reports its own style. Flags
            ' track whether a bold, italic or Roman run is open, and a marker is written before
            ' the character that opens a run and before the one that closes it. For example, "ab
            ' cd" in a non-Roman font with "cd" bold gives "ab \Bcd\B" and BoldPosString "3,5:".
            For i = 0 To Len(txtstory.Text) - 1
                txtstory.SelectionStart = CInt(i)
                txtstory.SelectionLength = 1
                If txtstory.SelectionFont.Italic Then ' To check for for italic body  arrangement 
                    If itali2 = False Then
                        italicstart = i
                        RichMatterWithBoldTags = RichMatterWithBoldTags + "\I" ' laid down an escape sequence to detect the italic part when we read the data from the field
                    End If
                    itali2 = True
                    nonformatb = True
                Else ' To check for non italic body  arrangement 
                    If itali2 = True Then
                        italiced = i
                        itali2 = False
                        italicPosString = italicPosString + CStr(italicstart) + "," + CStr(italiced) + ":"
                        RichMatterWithBoldTags = RichMatterWithBoldTags + "\I"
                    End If
                End If
                If txtstory.SelectionFont.Bold Then ' To check for for bold body  arrangement 
                    If boldi = False Then
                        boldstart = i
                        RichMatterWithBoldTags = RichMatterWithBoldTags + "\B" ' laid down an escape sequence to detect the bold part when we read the data from the field
                    End If
                    boldi = True
                    nonformat = True
                Else ' To check for non bold body  arrangement 
                    If boldi = True Then
                        bolded = i
                        boldi = False
                        BoldPosString = BoldPosString + CStr(boldstart) + "," + CStr(bolded) + ":"
                        RichMatterWithBoldTags = RichMatterWithBoldTags + "\B"
                    End If
                End If
                ' Roman runs open with \R but close with \S, unlike bold and italic, which use the
                ' same marker at both ends.
                If (txtstory.SelectionFont.Name = "Arial" Or txtstory.SelectionFont.Name = "Times New Roman") Then ' 'To check Arial,TIMES NEW ROMUN FONT ARRANGEMENT 
                    If rome = False Then
                        romestart = CInt(i)
                        RichMatterWithBoldTags = RichMatterWithBoldTags + "\R" ' laid down an escape sequence to detect the ROMUN part when we read the data from the field 
                    End If
                    rchk = True
                    rome = True
                Else  ' ELSe the whenevr there is a Arial,TIMES NEW ROMUN FONT END
                    If rome = True Then
                        romed = CInt(i)
                        rome = False
                        RomePosString = RomePosString + CStr(romestart) + "," + CStr(romed) + ":"
                        RichMatterWithBoldTags = RichMatterWithBoldTags + "\S" ' laid down an escape sequence to detect the ROMUN part when we read the data from the field 
                    End If
                End If
                ' An empty one-character selection is written as vbCrLf. The extra step of i skips
                ' the next position, and the For loop's own step then adds one more.
                If txtstory.SelectedText = "" Then
                    RichMatterWithBoldTags = RichMatterWithBoldTags + vbCrLf
                    i = i + 1
                ElseIf txtstory.SelectedText = " " Then
                    RichMatterWithBoldTags = RichMatterWithBoldTags + txtstory.SelectedText
                Else
                    ' With the bhaskar font, straight double and single quotes become Chr(147) and
                    ' Chr(145), and Trim removes the space added before the replace. The test
                    ' reads the box's font, not the character's.
                    If LCase(txtstory.Font.Name) = "bhaskar" Then
                        RichMatterWithBoldTags = RichMatterWithBoldTags + Trim(Replace(Replace(" " + txtstory.SelectedText, """", CStr(Chr(147))), "'", CStr(Chr(145))))
                    Else
                        ' Other fonts double each backslash, so text such as "\B" typed in the
                        ' story cannot be read back as a marker.
                        RichMatterWithBoldTags = RichMatterWithBoldTags + Replace((txtstory.SelectedText), "\", "\\")
                    End If
                End If

            Next
            ' Jumps past the restore step so that the tagged string built above is kept.
            GoTo indexo
restore:
            ' Without the walk, the plain text is kept with no markers, and the position strings
            ' stay empty because no run flag was set.
            RichMatterWithBoldTags = txtstory.Text

' A bold, italic or Roman run still open after the last character is closed here, and its
' position pair ends at the text length.
indexo:
            ' For a 10-character story that is bold from index 6 to its end, this adds "6,10:" and
            ' the closing \B.
            If boldi = True Then
                RichMatterWithBoldTags = RichMatterWithBoldTags + "\B"
                BoldPosString = BoldPosString + CStr(boldstart) + "," + CStr(Len(txtstory.Text)) + ":"
            End If
            If itali2 = True Then
                RichMatterWithBoldTags = RichMatterWithBoldTags + "\I"
                italicPosString = italicPosString + CStr(italicstart) + "," + CStr(Len(txtstory.Text)) + ":"
            End If
            If rome = True Then
                RichMatterWithBoldTags = RichMatterWithBoldTags + "\S"
                RomePosString = RomePosString + CStr(romestart) + "," + CStr(Len(txtstory.Text)) + ":"
            End If

            ' Only the caret is put back; any selection length from before the call is dropped.
            txtstory.SelectionStart = selstart
            txtstory.SelectionLength = 0
            ' ZoomFactor rejects 0.
            If zmValue = 0 Then
                zmValue = 1

            End If
            txtstory.ZoomFactor = zmValue
            txtstory.Enabled = True
        Catch ex As Exception
            ' Re-enabling here keeps a failure from leaving the story box locked, but the
            ' selection and zoom are not restored on this path.
            txtstory.HideSelection = False
            txtstory.Enabled = True
            MsgBox("editor_BoldSave :" + ex.Message)
            getfunction.createLogFile("editor_BoldSave :" + ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Returns the plain story text with no formatting. It is declared without a type, so it
    ''' returns Object, and Nothing when an error is caught.
    ''' </summary>
    Private Function getstory()
        Try
            Dim catchstory As String = txtstory.Text
            Return catchstory

        Catch ex As Exception
            MsgBox("editor_getstory :" + ex.Message)
            getfunction.createLogFile("editor_getstory :" + ex.Message)
        End Try
    End Function


    ''' <summary>
    ''' Returns the top heading text, the same value as GetALLHeadings.
    ''' </summary>
    Private Function GetComments()
        Try
            Dim Catchheading As String = txttopheading.Text
            Return Catchheading

        Catch ex As Exception
            MsgBox("editor_GetComments :" + ex.Message)
            getfunction.createLogFile("editor_GetComments :" + ex.Message)
        End Try
    End Function


    Public Function GetALLHeadings()
        Try
            Dim Catchheading As String = txttopheading.Text
            Return Catchheading
        Catch ex As Exception
            MsgBox("editor_GetALLHeadings :" + ex.Message)
            getfunction.createLogFile("editor_GetALLHeadings :" + ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Looks only at direct children of SplitContainer2.Panel2 and matches the name without regard
    ''' to case. It returns the first match's text, or an empty string when no such control exists.
    ''' </summary>
    Private Function GetSubHead()
        Dim sub11 As String
        Try
            sub11 = ""
            For Each ctrl11 As Control In SplitContainer2.Panel2.Controls
                If ctrl11.Name.ToLower = "txtsubheading" Then
                    sub11 = ctrl11.Text
                    Return sub11
                End If
            Next
            Return sub11

        Catch ex As Exception
            MsgBox("editor_GetSubHead :" + ex.Message)
            getfunction.createLogFile("editor_GetSubHead :" + ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Uses the same lookup as GetSubHead, here for a control named txtintro.
    ''' </summary>
    Private Function GetIntro()
        Dim intr11 As String
        Try
            intr11 = ""
            For Each ctrl11 As Control In SplitContainer2.Panel2.Controls
                If ctrl11.Name.ToLower = "txtintro" Then
                    intr11 = ctrl11.Text
                    Return intr11
                End If
            Next
            Return intr11
        Catch ex As Exception
            MsgBox("editor_GetIntro :" + ex.Message)
            getfunction.createLogFile("editor_GetIntro :" + ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Uses the same lookup for a control named txtcomment; comments starts empty, so a missing
    ''' control yields an empty string.
    ''' </summary>
    Private Function Getcomment()
        Dim comments As String = ""
        Try
            For Each ctrl11 As Control In SplitContainer2.Panel2.Controls
                If ctrl11.Name.ToLower = "txtcomment" Then
                    comments = ctrl11.Text
                    Return comments
                End If
            Next
            Return comments

        Catch ex As Exception
            MsgBox("editor_Getcomment :" + ex.Message)
            getfunction.createLogFile("editor_Getcomment :" + ex.Message)
        End Try
    End Function


    ''' <summary>
    ''' Has no body, so any call returns Nothing.
    ''' </summary>
    Function createhaeding()

    End Function


    '********************************************************************************************
    '******************** CUT COPY PASTE STARTS HERE ********************************************

    Private Sub CutToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem1.Click
        Try
            ' Cut, Copy and Paste work between the clipboard and the story box's current
            ' selection.
            txtstory.Cut()
        Catch ex As Exception
            MsgBox("editor_CutToolStripMenuItem1_Click :" + ex.Message)
            getfunction.createLogFile("editor_CutToolStripMenuItem1_Click :" + ex.Message)
        End Try
    End Sub

    Private Sub CopyToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem1.Click
        Try
            txtstory.Copy()
        Catch ex As Exception
            MsgBox("editor_CopyToolStripMenuItem1_Click :" + ex.Message)
            getfunction.createLogFile("editor_CopyToolStripMenuItem1_Click :" + ex.Message)
        End Try
    End Sub

    Private Sub PasteToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem1.Click
        Try
            txtstory.Paste()
        Catch ex As Exception
            MsgBox("editor_PasteToolStripMenuItem1_Click :" + ex.Message)
            getfunction.createLogFile("editor_PasteToolStripMenuItem1_Click :" + ex.Message)
        End Try
    End Sub

    Private Sub UndoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem1.Click
        Try
            ' The CanUndo guard skips Undo when there is nothing to undo.
            If txtstory.CanUndo Then
                txtstory.Undo()
            End If
        Catch ex As Exception
            MsgBox("editor_UndoToolStripMenuItem1_Click :" + ex.Message)
            getfunction.createLogFile("editor_UndoToolStripMenuItem1_Click :" + ex.Message)
        End Try
    End Sub

    Private Sub ClearToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearToolStripMenuItem1.Click
        Try
            ' Setting Text to empty removes all content and formatting at once.
            txtstory.Text = ""
        Catch ex As Exception
            MsgBox("editor_ClearToolStripMenuItem1_Click :" + ex.Message)
            getfunction.createLogFile("editor_ClearToolStripMenuItem1_Click :" + ex.Message)
        End Try
    End Sub

    Private Sub SelectAllToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem1.Click
        Try
            txtstory.SelectAll()
        Catch ex As Exception
            MsgBox("editor_SelectAllToolStripMenuItem1_Click :" + ex.Message)
            getfunction.createLogFile("editor_SelectAllToolStripMenuItem1_Click :" + ex.Message)
        End Try
    End Sub

    '******************** CUT COPY PASTE ENDS HERE ********************************************
    '******************************************************************************************

    Private Sub btnhide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnhide.Click
        Try
            GroupBox1.Hide()
        Catch ex As Exception
            MsgBox("editor_btnhide_Click :" + ex.Message)
            getfunction.createLogFile("editor_btnhide_Click :" + ex.Message)
        End Try
    End Sub

    Private Sub backgrnd()
        Try
            ' The look follows the BlueShadeToolStripMenuItem check on Deskinchargeform. When it
            ' is checked, the background images are cleared and bg is used as the colour;
            ' otherwise col becomes the background image of MenuStrip1, ToolStrip1 and Panel1.
            If Deskinchargeform.BlueShadeToolStripMenuItem.Checked = True Then
                MenuStrip1.BackgroundImage = Nothing
                ToolStrip1.BackgroundImage = Nothing
                Panel1.BackgroundImage = Nothing
                MenuStrip1.BackColor = bg
                ToolStrip1.BackColor = bg
                Panel1.BackColor = bg
            Else
                MenuStrip1.BackgroundImage = col
                ToolStrip1.BackgroundImage = col
                Panel1.BackgroundImage = col
            End If
        Catch ex As Exception
            MsgBox("editor_backgrnd :" + ex.Message)
            getfunction.createLogFile("editor_backgrnd :" + ex.Message)
        End Try
    End Sub

    Private Sub ToolStripSplitButton1_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton1.ButtonClick
        Try
            ' Swaps the checked language: if Hindi is checked, English is checked, and otherwise,
            ' if English is checked, Hindi is. With neither checked nothing happens, and this code
            ' does not uncheck the current item.
            If HindiToolStripMenuItem.Checked = True Then
                EnglishToolStripMenuItem.Checked = True
            ElseIf EnglishToolStripMenuItem.Checked = True Then
                HindiToolStripMenuItem.Checked = True
            End If
        Catch ex As Exception
            MsgBox("editor_ToolStripSplitButton1_ButtonClick :" + ex.Message)
            getfunction.createLogFile("editor_ToolStripSplitButton1_ButtonClick :" + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Empty, and it has no Handles clause, so this declaration alone does not wire it to any
    ''' event.
    ''' </summary>
    Private Sub txttopheading_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub headingboxsize()
        Try
            ' Height grows by 25 pixels per line, from 65 at two lines to 115 at four. One line,
            ' or more than four, leaves the height unchanged.
            If txttopheading.Lines.Length = 2 Then
                txttopheading.Height = 65
            ElseIf txttopheading.Lines.Length = 3 Then
                txttopheading.Height = 90
            ElseIf txttopheading.Lines.Length = 4 Then
                txttopheading.Height = 115
            End If
        Catch ex As Exception
            MsgBox("editor_headingboxsize :" + ex.Message)
            getfunction.createLogFile("editor_headingboxsize :" + ex.Message)
        End Try
    End Sub

    Private Sub lblexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblexit.Click
        Try
            ' Closing the status panel also unchecks StatusBarToolStripMenuItem1, so the menu
            ' check keeps matching Panel1's visibility.
            lblexit.BorderStyle = BorderStyle.Fixed3D
            Panel1.Hide()
            StatusBarToolStripMenuItem1.Checked = False
        Catch ex As Exception
            MsgBox("editor_lblexit_Click :" + ex.Message)
            getfunction.createLogFile("editor_lblexit_Click :" + ex.Message)
        End Try
    End Sub

    Private Sub btfind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btfind.Click
        Try
            ' Whole word plus case match needs both Checkmatch and Checkword. Case match alone is
            ' read from CheckBox1, so Checkmatch has an effect only together with Checkword.
            If Checkmatch.Checked = True And Checkword.Checked = True Then
                txtstory.Find(txtfind.Text, RichTextBoxFinds.WholeWord Or RichTextBoxFinds.MatchCase)
            ElseIf Checkword.Checked = True Then
                txtstory.Find(txtfind.Text, RichTextBoxFinds.WholeWord)
            ElseIf CheckBox1.Checked = True Then
                txtstory.Find(txtfind.Text, RichTextBoxFinds.MatchCase)
            Else
                ' These Find overloads search the whole text from its start, so repeated clicks
                ' select the same first match. Focus then returns to the story so the selection is
                ' seen.
                txtstory.Find(txtfind.Text)
            End If
            txtstory.Focus()
        Catch ex As Exception
            MsgBox("editor_btfind_Click :" + ex.Message)
            getfunction.createLogFile("editor_btfind_Click :" + ex.Message)
        End Try
    End Sub

    Private Sub StatusBarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusBarToolStripMenuItem1.Click
        Try
            ' Reads Checked after the click and shows or hides Panel1 to match it.
            If StatusBarToolStripMenuItem1.Checked = True Then
                Panel1.Show()
            Else
                Panel1.Hide()
            End If
        Catch ex As Exception
            MsgBox("editor_StatusBarToolStripMenuItem1_Click :" + ex.Message)
            getfunction.createLogFile("editor_StatusBarToolStripMenuItem1_Click :" + ex.Message)
        End Try
    End Sub

    Private Sub lblexit_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblexit.MouseHover
        Try
            ' Hovering removes the 3D border that a click sets.
            lblexit.BorderStyle = BorderStyle.None
        Catch ex As Exception
            MsgBox("editor_lblexit_MouseHover :" + ex.Message)
            getfunction.createLogFile("editor_lblexit_MouseHover :" + ex.Message)
        End Try
    End Sub

    Private Sub lblexit_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblexit.MouseLeave
        Try
            ' Leaving restores the default colours that MouseMove replaced with dark blue and
            ' white.
            lblexit.BackColor = Color.Transparent
            lblexit.ForeColor = Color.Black
        Catch ex As Exception
            MsgBox("editor_lblexit_MouseLeave :" + ex.Message)
            getfunction.createLogFile("editor_lblexit_MouseLeave :" + ex.Message)
        End Try
    End Sub

    Private Sub lblexit_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblexit.MouseMove
        Try
            lblexit.BackColor = Color.DarkBlue
            lblexit.ForeColor = Color.White
        Catch ex As Exception
            MsgBox("editor_lblexit_MouseMove :" + ex.Message)
            getfunction.createLogFile("editor_lblexit_MouseMove :" + ex.Message)
        End Try
    End Sub
End Class
