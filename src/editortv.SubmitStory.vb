' Converts the editor's rich text into its stored form, hands the story to the submit window, and
' supplies small helpers for the editor's fields, its context menu and its toolbar background.
' Submitting saves first, then passes the story with its heading, and the form caption without
' "Editor-", to Submittv and shows that window on top. BoldSave reads txtstory one character at a
' time through its selection. It records bold, italic, Arial/Times New Roman and coloured runs as
' "start,end:" pairs in shared fields and builds RichMatterWithBoldTags with inline markers. It
' also cuts coloured runs out of news_text, gathering the DarkBlue ones into voiceovertext.
' Methods with a Try block show any exception in a message box and write the same text to the log,
' prefixed with "editor_" and the method name.
Imports RichTextBoxPrintCtrl
Imports System.Media
Imports ExportRichTextBox
Imports IconComboBox
Imports System.Type
Imports System.Drawing.Text
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System.Drawing
Imports System.Data.SqlClient

Partial Public Class editortv
    Inherits System.Windows.Forms.Form

#Region "newly added* all voiceovers are written in voiceovertext variable"

#End Region


    ''' <summary>
    ''' Runs cmdsave_Click before reading the story, so the submit window gets what was just saved;
    ''' an exception escaping the save skips the rest, and Submittv is not shown.
    ''' </summary>
    Private Sub cmdsubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsubmit.Click
        Try
            cmdsave_Click(sender, e)
            Dim storywithheading As String = getstorywithheading()

            Submittv.txthedden.Text = ""
            ' The heading-prefixed story travels to Submittv on the Tag of its Chlocalsave control
            ' rather than in a visible field.
            Submittv.Chlocalsave.Tag = storywithheading
            ' Text is this form's caption; Replace removes every "Editor-", so a caption of
            ' "Editor-Flood" leaves "Flood" in Submittv's hidden textbox.
            Submittv.txthedden.Text = Replace(Text, "Editor-", "")
            txtheading = txttopheading.Text


            Submittv.Show()
            ' TopMost is set after Show, keeping the submit window above the editor once it opens.
            Submittv.TopMost = True

        Catch ex As Exception
            MsgBox("editor_cmdsubmit_Click :" & ex.Message)
            getfunction.createLogFile("editor_cmdsubmit_Click :" & ex.Message)
        End Try
    End Sub

#Region "save function for bold"
    ''' <summary>
    ''' Resets every position string, RichMatterWithBoldTags and voiceovertext before rebuilding
    ''' them, so repeated calls don't accumulate. Bold, italic and Roman pairs are 0-based starts
    ''' with exclusive ends. Colour pairs are 1-based, because each colour test reads the character
    ''' selected on the previous pass.
    ''' </summary>
    Sub BoldSave()
        Try
            Dim bo, ob, ri As Boolean
            Dim oi, os As Boolean
            Dim c1, c2, c3 As Boolean
            Dim d, e, r, g As Boolean
            Dim pos_bold, pos_ifbold As Long
            Dim pos_rome_start, pos_rome_end As Integer
            voiceovertext = ""
            ' change counts the characters already cut from news_text, so each later position,
            ' recorded against the unedited text, is shifted back by it before Remove.
            Dim change As Integer
            Dim pos_ref As Long
            change = 0


            bo = False : e = False : r = False : g = False
            RichMatterWithBoldTags = ""
            BoldPosString = ""
            subPosString = ""
            supPosString = ""
            italicPosString = ""
            CG_PosString = ""
            VO_PosString = ""
            COM_PosString = ""
            MED_PosString = ""
            Dim Iscap As Boolean = False
            Dim IsVerdana As Boolean = False
            RomePosString = ""
            ob = False
            oi = False
            os = False
            c1 = False

            ' Caret and zoom are saved here and restored after the scan.
            Dim firstSelectionStart As Integer = txtstory.SelectionStart
            Dim ZoomFactor As Single = txtstory.ZoomFactor


            Dim count As Integer
            Dim icolor As Color

            ' InStr is 1-based and returns 0 when the word is absent, hence the fallback to 1;
            ' otherwise the "\b" search starts at "\deflang1033".
            count = InStr(txtstory.Rtf, "\deflang1033", CompareMethod.Binary)

            If InStr(txtstory.Rtf, "\colortbl") > 0 Then
                c2 = True
            End If

            ' news_text starts as the plain text and loses each coloured run as the scan closes
            ' it; its indexes are 0-based.
            news_text = txtstory.Text

            If count = 0 Then
                count = 1
            End If
            ' c1 is set as soon as any "\b" appears from count onward, or any "\i" below.
            While InStr(count, txtstory.Rtf, "\b", CompareMethod.Binary) > 0

                If (InStr(count, txtstory.Rtf, "\b", CompareMethod.Binary) - 1) = InStr(count, txtstory.Rtf, "\b", CompareMethod.Binary) Then
                    count = InStr(count, txtstory.Rtf, "\b", CompareMethod.Binary) + 2
                Else
                    c1 = True
                    GoTo sss
                End If
            End While

sss:


            If InStr(txtstory.Rtf, "Arial") > 0 Or InStr(txtstory.Rtf, "Times New Roman") > 0 Then
                c3 = True

            End If

            If InStr(txtstory.Rtf, "\i") > 0 Then
                c1 = True
            End If

            ' Disabling the box and hiding the selection keep the one-character selections made by
            ' the scan from being edited or shown while it runs.
            txtstory.Enabled = False
            txtstory.HideSelection = True
            ri = False
            txtstory.SelectionStart = 0
            txtstory.SelectionLength = Len(txtstory.Text)
            If Not IsDBNull(txtstory.SelectionCharOffset) Then
                ' in order to save bold, italics, cap and color 
                If ri = False And c1 = False And c2 = False Then GoTo a1
                ' Without a "\b" or "\i" in the RTF the scan is skipped and only the plain text is
                ' stored, leaving every position string empty.
                If c1 = False Then GoTo a1
            End If

            subPosString = ""
            supPosString = ""

            Dim index As Long
            txtstory.SelectionStart = 0

            ' The pass at index = Len reads the colour of the last character, because every colour
            ' test runs one pass behind the font tests.
            For index = 0 To Len(txtstory.Text)

                icolor = txtstory.SelectionColor
                ' Matching is by substring of the colour name, so any name containing "Red", such
                ' as DarkRed, opens a CG run; the other colour checks below match the same way.
                ' On the first pass no character has been read yet (Mono gives the colour of the
                ' first one for the whole story), so no run starts there.
                If index > 0 And InStr(icolor.Name, "Red") > 0 Then
                    ' Each colour flag (e, r, g, d) holds the run's start fixed until the first
                    ' character without that colour closes it.
                    If e = False Then CG_start = index
                    e = True
                Else
                    If e = True Then
                        CG_end = index
                        e = False

                        CG_PosString = CG_PosString & CG_start & "," & CG_end & ":"
                        ' For example, a red run recorded as "5,9:" removes 4 characters starting
                        ' at 4 - change, the characters OpenSTYFile colours from it.
                        news_text = news_text.Remove(CG_start - 1 - change, CG_end - CG_start)
                        ' Later pairs are still recorded against the unedited text, so adding the
                        ' removed length here keeps their Remove calls aimed at the right
                        ' characters.
                        change = CG_end - CG_start + change

                    End If
                End If


                '''''''''''''''''''''' collecting voiceover postion '''''''''''''''''''''''
                icolor = txtstory.SelectionColor
                If index > 0 And InStr(icolor.Name, "DarkBlue") > 0 Then
                    If r = False Then VO_start = index
                    r = True
                Else
                    If r = True Then
                        VO_end = index
                        r = False

                        VO_PosString = VO_PosString & VO_start & "," & VO_end & ":"
                        ' The DarkBlue text is copied before it is removed, and each run is
                        ' preceded by vbCrLf, so a non-empty voiceovertext begins with a line
                        ' break. For example, with "Hello world", "world" in DarkBlue and nothing
                        ' removed yet, the pair is 7,12 and Substring(6, 5) yields "world".
                        voiceovertext = voiceovertext & vbCrLf & news_text.Substring(VO_start - 1 - change, VO_end - VO_start)
                        news_text = news_text.Remove(VO_start - 1 - change, VO_end - VO_start)

                        change = VO_end - VO_start + change

                    End If
                End If

                '''''''''''''''''''''' collecting com postion ''''''''''''''''''''''''''''''
                icolor = txtstory.SelectionColor
                If index > 0 And InStr(icolor.Name, "Green") > 0 Then
                    If g = False Then COM_start = index
                    g = True
                Else
                    If g = True Then
                        COM_end = index
                        g = False
                        COM_PosString = COM_PosString & COM_start & "," & COM_end & ":"
                        news_text = news_text.Remove(COM_start - 1 - change, COM_end - COM_start)
                        change = COM_end - COM_start + change
                    End If
                End If

                '''''''''''''''''''''' collecting med postion ''''''''''''''''''
                icolor = txtstory.SelectionColor
                If index > 0 And InStr(icolor.Name, "Olive") > 0 Then
                    If d = False Then MED_start = index
                    d = True
                Else
                    If d = True Then
                        MED_end = index
                        d = False
                        MED_PosString = MED_PosString & MED_start & "," & MED_end & ":"

                        news_text = news_text.Remove(MED_start - 1 - change, MED_end - MED_start)
                        change = MED_end - MED_start + change
                    End If
                End If

                ' Mono has no end mark to select past the last character (SelectionFont fails there after
                ' an empty last line): that pass only closes colour runs, and runs open at the end close below.
                If index = Len(txtstory.Text) Then Exit For
                ''''''''''' collecting italic postion ''''''''''''''''
                txtstory.SelectionStart = index
                txtstory.SelectionLength = 1
                ' Italic, bold and Roman runs share one pattern. The first matching character
                ' appends the opening marker before its text and remembers index. The first
                ' non-matching one appends the closing marker and the pair. For example, bold on
                ' characters 2 to 4 sets pos_bold to 2, closes at index 5 and appends "2,5:".
                If txtstory.SelectionFont.Italic = True Then
                    If ri = False Then
                        pos_ifbold = index
                        RichMatterWithBoldTags = RichMatterWithBoldTags & "\I"

                    End If
                    ri = True
                    oi = True

                Else
                    If ri = True Then
                        pos_ref = index
                        ri = False

                        italicPosString = italicPosString & pos_ifbold & "," & pos_ref & ":"

                        RichMatterWithBoldTags = RichMatterWithBoldTags & "\I"

                    End If
                End If


                ''''''''''''''' collecting bold postion '''''''''
                If txtstory.SelectionFont.Bold = True Then
                    If bo = False Then
                        pos_bold = index
                        RichMatterWithBoldTags = RichMatterWithBoldTags & "\B"
                    End If
                    bo = True
                    ob = True

                Else
                    If bo = True Then
                        pos_ref = index
                        bo = False

                        BoldPosString = BoldPosString & pos_bold & "," & pos_ref & ":"


                        RichMatterWithBoldTags = RichMatterWithBoldTags & "\B"
                    End If
                End If

                ' Either font opens a run tagged \R and closed with \S; a change straight from
                ' Arial to Times New Roman does not split the run.
                If txtstory.SelectionFont.Name = "Arial" Or txtstory.SelectionFont.Name = "Times New Roman" Then
                    If IsVerdana = False Then
                        pos_rome_start = index
                        RichMatterWithBoldTags = RichMatterWithBoldTags & "\R"

                    End If
                    os = True
                    IsVerdana = True
                Else
                    If IsVerdana = True Then
                        pos_rome_end = index
                        IsVerdana = False
                        RomePosString = RomePosString & pos_rome_start & "," & pos_rome_end & ":"
                        RichMatterWithBoldTags = RichMatterWithBoldTags & "\S"
                    End If
                End If

                ' An empty selection appends a line break; raising index here also skips the next
                ' position.
                If txtstory.SelectedText = "" Then
                    RichMatterWithBoldTags = RichMatterWithBoldTags & vbCrLf
                    index = index + 1
                ElseIf txtstory.SelectedText = " " Then
                    RichMatterWithBoldTags = RichMatterWithBoldTags + txtstory.SelectedText
                Else
                    ' The control's own font, not the selected character's, picks this branch. For
                    ' Bhaskar the character is padded with a space, its straight quotes are
                    ' replaced by Chr(147) and Chr(145), and the result is trimmed back. For other
                    ' fonts each backslash is doubled, which keeps it distinct from the \B, \I, \R
                    ' and \S markers.
                    If LCase(txtstory.Font.Name) = "bhaskar" Then
                        RichMatterWithBoldTags = RichMatterWithBoldTags & Trim(Replace(Replace(" " & txtstory.SelectedText, """", Chr(147)), "'", Chr(145)))
                    Else
                        RichMatterWithBoldTags = RichMatterWithBoldTags & Replace(txtstory.SelectedText, "\", "\\")
                    End If
                End If
            Next
            ' Colour runs still open after the loop close at Len + 1, matching their 1-based,
            ' end-exclusive pairs; news_text keeps the text of these tail runs.
            If e Then CG_PosString = CG_PosString & CG_start & "," & Len(txtstory.Text) + 1 & ":"
            If g Then COM_PosString = COM_PosString & COM_start & "," & Len(txtstory.Text) + 1 & ":"
            If d Then MED_PosString = MED_PosString & MED_start & "," & Len(txtstory.Text) + 1 & ":"

            GoTo ab1
a1:

            ' On this path bo, ri and IsVerdana are still False, so the closing block below adds
            ' nothing and the stored text is exactly the plain text.
            RichMatterWithBoldTags = txtstory.Text

ab1:

            ' A bold, italic or Roman run still open after the last character is closed here, and
            ' its position pair ends at the text length.
            If bo = True Then
                RichMatterWithBoldTags = RichMatterWithBoldTags & "\B"
                BoldPosString = BoldPosString & pos_bold & "," & Len(txtstory.Text) & ":"
            End If

            If ri = True Then
                RichMatterWithBoldTags = RichMatterWithBoldTags & "\I"
                italicPosString = italicPosString & pos_ifbold & "," & Len(txtstory.Text) & ":"
            End If

            If IsVerdana = True Then
                RichMatterWithBoldTags = RichMatterWithBoldTags & "\S"
                RomePosString = RomePosString & pos_rome_start & "," & Len(txtstory.Text) & ":"
            End If


            txtstory.SelectionStart = firstSelectionStart
            txtstory.SelectionLength = 0
            txtstory.ZoomFactor = ZoomFactor

            txtstory.HideSelection = False
            txtstory.Enabled = True

        Catch ex As Exception
            ' The catch path re-enables the box but leaves the caret where the scan stopped, and
            ' the saved zoom is not reapplied.
            txtstory.HideSelection = False
            txtstory.Enabled = True
            MsgBox("editor_BoldSave :" & ex.Message)
            getfunction.createLogFile("editor_BoldSave :" & ex.Message)
        End Try
    End Sub
#End Region

#Region "get story function"
    ''' <summary>
    ''' Returns the plain story text as Object; after a logged exception it falls through and
    ''' returns Nothing.
    ''' </summary>
    Private Function getstory()
        Try
            Dim story As String = txtstory.Text
            Return story
        Catch ex As Exception
            MsgBox("editor_getstory :" & ex.Message)
            getfunction.createLogFile("editor_getstory :" & ex.Message)
        End Try
    End Function
#End Region

#Region "get comments function"
    ''' <summary>
    ''' Returns txttopheading's text, the same value GetALLHeadings gives; a caught exception yields
    ''' Nothing.
    ''' </summary>
    Private Function GetComments()
        Try
            Dim comment As String = txttopheading.Text
            Return comment
        Catch ex As Exception
            MsgBox("editor_GetComments :" & ex.Message)
            getfunction.createLogFile("editor_GetComments :" & ex.Message)
        End Try
    End Function
#End Region

#Region "Get every headings name"
    Public Function GetALLHeadings()
        Try
            Dim headname As String = txttopheading.Text
            Return headname
        Catch ex As Exception
            MsgBox("editor_GetALLHeadings :" & ex.Message)
            getfunction.createLogFile("editor_GetALLHeadings :" & ex.Message)
        End Try
    End Function

#End Region

#Region "get subhead"
    ''' <summary>
    ''' Only direct children of SplitContainer2.Panel2 are searched, matching the name
    ''' case-insensitively. The first match wins, and no match yields an empty string.
    ''' </summary>
    Private Function GetSubHead()
        Try
            Dim subhead As String = ""
            For Each c As Control In SplitContainer2.Panel2.Controls
                If c.Name.ToLower = "txtsubheading" Then
                    subhead = c.Text
                    Return subhead
                End If
            Next
            Return subhead
        Catch ex As Exception
            MsgBox("editor_GetSubHead :" & ex.Message)
            getfunction.createLogFile("editor_GetSubHead :" & ex.Message)
        End Try
    End Function
#End Region

#Region "get Intro"
    ''' <summary>
    ''' Same lookup as GetSubHead, for the control named txtintro.
    ''' </summary>
    Private Function GetIntro()
        Try
            Dim intro As String = ""
            For Each c As Control In SplitContainer2.Panel2.Controls
                If c.Name.ToLower = "txtintro" Then
                    intro = c.Text
                    Return intro
                End If
            Next
            Return intro
        Catch ex As Exception
            MsgBox("editor_GetIntro :" & ex.Message)
            getfunction.createLogFile("editor_GetIntro :" & ex.Message)
        End Try
    End Function
#End Region

#Region "get comment"
    ''' <summary>
    ''' Same lookup for txtcomment; comment is declared before Try, yet a caught exception still
    ''' returns Nothing, because the Catch has no Return.
    ''' </summary>
    Private Function Getcomment()
        Dim comment As String = ""
        Try
            For Each c As Control In SplitContainer2.Panel2.Controls
                If c.Name.ToLower = "txtcomment" Then
                    comment = c.Text
                    Return comment
                End If
            Next
            Return comment
        Catch ex As Exception
            MsgBox("editor_Getcomment :" & ex.Message)
            getfunction.createLogFile("editor_Getcomment :" & ex.Message)
        End Try
    End Function
#End Region
    Function createhaeding()

    End Function

#Region "toolstipMenu..........."
    Private Sub CutToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem1.Click
        Try
            txtstory.Cut()

        Catch ex As Exception
            MsgBox("editor_CutToolStripMenuItem1_Click :" & ex.Message)
            getfunction.createLogFile("editor_CutToolStripMenuItem1_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub CopyToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem1.Click
        Try
            txtstory.Copy()

        Catch ex As Exception
            MsgBox("editor_CopyToolStripMenuItem1_Click :" & ex.Message)
            getfunction.createLogFile("editor_CopyToolStripMenuItem1_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub PasteToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem1.Click
        Try
            txtstory.Paste()

        Catch ex As Exception
            MsgBox("editor_PasteToolStripMenuItem1_Click :" & ex.Message)
            getfunction.createLogFile("editor_PasteToolStripMenuItem1_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub UndoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem1.Click
        Try
            ' Undo runs only when the box reports something to undo, so an empty history does
            ' nothing.
            If txtstory.CanUndo Then
                txtstory.Undo()
            End If

        Catch ex As Exception
            MsgBox("editor_UndoToolStripMenuItem1_Click :" & ex.Message)
            getfunction.createLogFile("editor_UndoToolStripMenuItem1_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub ClearToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearToolStripMenuItem1.Click
        Try
            txtstory.Text = ""

        Catch ex As Exception
            MsgBox("editor_ClearToolStripMenuItem1_Click :" & ex.Message)
            getfunction.createLogFile("editor_ClearToolStripMenuItem1_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub SelectAllToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem1.Click
        Try
            txtstory.SelectAll()

        Catch ex As Exception
            MsgBox("editor_SelectAllToolStripMenuItem1_Click :" & ex.Message)
            getfunction.createLogFile("editor_SelectAllToolStripMenuItem1_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub btnhide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnhide.Click
        Try
            GroupBox1.Hide()
        Catch ex As Exception
            MsgBox("editor_btnhide_Click :" & ex.Message)
            getfunction.createLogFile("editor_btnhide_Click :" & ex.Message)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' The Blue Shade choice on Deskinchargeform picks the flat colour bg over the image col for
    ''' the menu strip, the tool strip and Panel1. The image branch leaves BackColor as it was, so
    ''' any colour set earlier stays underneath.
    ''' </summary>
    Private Sub backgrnd()
        Try
            If Deskinchargeform.BlueShadeToolStripMenuItem.Checked Then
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
            MsgBox("editor_backgrnd :" & ex.Message)
            getfunction.createLogFile("editor_backgrnd :" & ex.Message)
        End Try
    End Sub
End Class
