' Backs an editor form for a story held in the rich text box txtstory. The spell check walks the
' text one token at a time, using a space or line feed as the boundary, and opens frmspellnew for
' each word the checker rejects; the dialog's answer comes back through the shared fields dchange
' and dchange1. Loading fills the stylesheet list and duration labels from database queries,
' applies indents and defaults, and starts the timers. The handlers that follow open and save
' files, run the edit menu, and on close offer to save, call delete_log and call
' Deskinchargeform.comgo_Click.
Imports System.IO
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Object
Imports System.Data.OleDb
Imports togetconvertcodeinvb
Imports System.Web

Partial Public Class editortv
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' edittv is set first so the form that opens next can reach this editor. When the story font
    ''' is regionalfont, the work goes to frmspellcheck and nothing else here runs. Otherwise the
    ''' caret moves from token to token; the selection marks the current token, and TREnd records
    ''' where the next one starts.
    ''' </summary>
    Private Sub TSspellCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSspellCheck.Click
        edittv = Me

        Select Case txtstory.Font.Name
            Case regionalfont
                frmspellcheck.Tag = Me
                frmspellcheck.Show()
                Exit Sub
        End Select

        ' The checker is created once and kept for later runs. setclosed is reset so that a stop
        ' from an earlier run does not end this run at its first word.
        If SpellChecker Is Nothing Then createspellchecker(GetProcessServiceManager, SpellChecker, ObjectLocale)
        setclosed = False

        ' The box is disabled during the walk so that typing cannot move the selection the walk
        ' depends on.
        txtstory.Enabled = False
        Dim currpos As Long = txtstory.SelectionStart
        txtstory.SelectionStart = 0
        ' currpos is read before the caret is set to 0, so the walk finishes with the caret where
        ' it was before the check.
        ' The ignore list is reset on every run to one empty entry (slot 0), which Ignore All
        ' adds after.
        ignorearr = New String() {""}
        ' InStrRev returns a 1-based position no greater than the text length, so the last step
        ' always lifts endpoint to at least TextLength, and the walk ends once TREnd reaches it.
        Dim endpoint As Long
        endpoint = InStrRev(txtstory.Text, vbLf)
        If InStrRev(txtstory.Text, " ") > endpoint Then
            endpoint = InStrRev(txtstory.Text, " ")
        End If
        If endpoint < txtstory.TextLength Then
            endpoint = txtstory.TextLength
        End If


        ' TREnd starts at 0 and TRStart at -1, so the no-progress test further down cannot match
        ' on the first pass.
        Dim TRStart, TREnd As Long

        TRStart = -1
        Do While TREnd < endpoint
            Dim ChrPos, SpacePos As Integer

            '//next space starting from the first character
            ChrPos = txtstory.SelectionStart ' text from this point
            ' InStr needs a start of at least 1, so a caret at 0 gets its own branch. A caret at c
            ' searches from 1-based c, which is the character just before the caret. That is the
            ' delimiter that ended the previous word. The nearer of the next newline and the next
            ' space wins, and the space is used when there is no newline.
            If ChrPos = 0 Then
                SpacePos = InStr(1, txtstory.Text, vbLf) 'find the next newline
                If (InStr(1, txtstory.Text, " ") < SpacePos And InStr(1, txtstory.Text, " ") > 0) Or SpacePos = 0 Then
                    SpacePos = InStr(1, txtstory.Text, " ") 'find the next space
                End If
            Else
                SpacePos = InStr(ChrPos, txtstory.Text, vbLf) 'find the next newline
                If (InStr(ChrPos, txtstory.Text, " ") < SpacePos And InStr(ChrPos, txtstory.Text, " ") > 0) Or SpacePos = 0 Then
                    SpacePos = InStr(ChrPos, txtstory.Text, " ") 'find the next space
                End If
            End If

            ' A boundary at or before the caret is the delimiter just left behind, so the search
            ' starts again one character further on. A line break is preferred when it comes
            ' before that space.
            If SpacePos <= ChrPos Then
                '//there are no further spaces
                If ChrPos = 0 Then ChrPos = 1
                If InStr(ChrPos + 1, txtstory.Text, " ") > InStr(ChrPos, txtstory.Text, vbLf) Then
                    If ChrPos < InStr(ChrPos, txtstory.Text, vbLf) Then
                        SpacePos = InStr(ChrPos, txtstory.Text, vbLf)
                    Else
                        If ChrPos = InStr(ChrPos, txtstory.Text, vbLf) Then
                            SpacePos = InStr(ChrPos + 1, txtstory.Text, " ")
                        Else
                            If ChrPos > InStr(ChrPos, txtstory.Text, vbLf) Then
                                SpacePos = InStr(ChrPos + 1, txtstory.Text, " ")
                            End If
                        End If
                    End If
                Else
                    SpacePos = InStr(ChrPos + 1, txtstory.Text, " ")
                End If
                If InStr(ChrPos + 1, txtstory.Text, vbLf) > 0 And (SpacePos <= ChrPos Or InStr(ChrPos + 1, txtstory.Text, vbLf) < SpacePos) Then SpacePos = InStr(ChrPos + 1, txtstory.Text, vbLf)
            End If

            ' With no boundary ahead, the token runs to the end. Example: in "cat dog" with the
            ' caret at 4, SpacePos becomes 8, and 8-1-4 selects "dog".
            If SpacePos <= 0 And InStr(ChrPos + 1, txtstory.Text, vbLf) = 0 Then
                ChrPos = txtstory.SelectionStart
                SpacePos = txtstory.TextLength + 1
            End If
            ' When no boundary follows the caret but a line break still does, the caret moves
            ' ahead by 2. Otherwise the last word runs to the end of the text.
            If SpacePos <= 0 Then
                TREnd = txtstory.SelectionStart + 2
                txtstory.SelectionStart = TREnd
            Else

                SpacePos = SpacePos - 1 '//**must point to last character of the word, so that text is selected properly
                ' SpacePos - 1 is the 0-based index of the delimiter, so this length excludes it.
                ' Example: "cat dog" from caret 0 finds the space at 4, and 3 - 0 selects "cat".
                txtstory.SelectionLength = SpacePos - ChrPos
                Dim word As String
                Dim letter As String
                Dim isValid As Boolean

                word = txtstory.SelectedText
                ' letter keeps the token as selected, punctuation included, for the later Replace.
                ' Only word has its punctuation trimmed.
                letter = word
                ' At most one leading and one trailing quote or !,;.? is removed, and only while
                ' more than one character is left. Example: a token of a double quote, Hello and a
                ' comma becomes Hello. Tokens of one character are never checked.
                If (word.Length > 1) Then
                    If InStr("'" & Chr(34) & "!,;.?", LeftVB(word, 1)) > 0 Then word = RightVB(word, word.Length - 1)
                    If (word.Length > 1) Then
                        If InStr("'" & Chr(34) & "!,;.?", RightVB(word, 1)) > 0 Then word = LeftVB(word, word.Length - 1)
                    End If
                    If (word.Length > 1) Then


                        'Code Start for Checking word is valid or not
                        isValid = SpellChecker.isValid(word, ObjectLocale, EmptyArgs)
                        If isValid = False Then
                            ' Both fields are cleared before the dialog opens, so a stale answer
                            ' from an earlier word cannot be applied to this one.
                            dchange = False
                            dchange1 = ""
                            ' Slot 0 of ignorearr is the empty entry set above, so the list is only
                            ' searched once it has grown past one slot. The match ignores case.
                            If UBound(ignorearr) > 0 Then
                                For count As Long = 0 To UBound(ignorearr)
                                    If word.ToLower = ignorearr(count).ToLower Then
                                        GoTo ex
                                    End If
                                Next
                            End If
                            ' The dialog shows the whole token, while the suggestions come from
                            ' the trimmed word.
                            frmspellnew.txtword.Text = txtstory.SelectedText
                            frmspellnew.lstSuggestion.Items.Clear()
                            ObjectReturn = SpellChecker.SPELL(word, ObjectLocale, EmptyArgs)
                            If Not IsDBNull(ObjectReturn) Then
                                AlternativesWord = ObjectReturn.GetAlternatives
                                For index As Integer = 0 To ObjectReturn.getAlternativesCount - 1
                                    frmspellnew.lstSuggestion.Items.Add(AlternativesWord(index))
                                Next index
                            End If
                            ' ShowDialog blocks until frmspellnew closes, and only then are
                            ' dchange and dchange1 read.
                            frmspellnew.ShowDialog()
                            frmspellnew.TopMost = True

                            If dchange = True Then
                                Dim replaceStart As Integer = txtstory.SelectionStart
                                ' Replace with start 1 and count 1 changes only the first match
                                ' inside the token. Example: "teh," with word "teh" and dchange1
                                ' "the" becomes "the,", and the new selection length is 4-3+3=4.
                                txtstory.SelectedText = Replace(letter, word, dchange1, 1, 1)
                                ' Only the word inside the token is replaced, so its punctuation is
                                ' kept. The token is selected where it was inserted, so the walk
                                ' resumes after the word just replaced.
                                txtstory.SelectionStart = replaceStart
                                txtstory.SelectionLength = letter.Length - word.Length + dchange1.Length
                            End If
                        End If
                        'code end for checking the word is valid or not
                    End If
                End If
ex:
                ' The label ex is also the target of an Ignore All match, so such a word still
                ' moves the walk forward. A stop flagged through setclosed is checked once per
                ' token.
                If setclosed = True Then GoTo ExitSub

                ' An empty selection with no change moves 2 ahead so that an empty token cannot
                ' hold the walk in place. Otherwise the step of 1 passes the delimiter. Example:
                ' "cat" at 0 with length 3 gives TREnd 4, the start of "dog".
                If txtstory.SelectionLength = 0 And dchange = False Then
                    TREnd = txtstory.SelectionStart + txtstory.SelectionLength + 2
                Else
                    TREnd = txtstory.SelectionStart + txtstory.SelectionLength + 1
                End If
                ' If the new start equals the last one and nothing was replaced, the walk has
                ' stalled and stops instead of looping forever.
                If TREnd = TRStart And dchange = False Then GoTo ExitSub
                dchange = False
                TRStart = TREnd
                frmspellnew.txtword.Text = txtstory.SelectedText
                txtstory.SelectionStart = TREnd
                txtstory.SelectionLength = 0
            End If
EXITCODE:
        Loop

ExitSub:

        ' The caret is restored from currpos on every way out of the walk, and the box is enabled
        ' again.
        txtstory.SelectionStart = currpos
        txtstory.Enabled = True

    End Sub
 

#Region " RICHTEXTBOX PRINT SECTION BEGINNING "
    ' to print selected text
    Private Function HundredthInchToTwips(ByVal n As Int32) As Int32
        ' The result is n scaled by AnInch and converted to Int32.
        Return Convert.ToInt32(n * AnInch)
        'One inch = 1440 twips
    End Function

    ' This function must be called to release the buffer used by the 
    ' EM_FORMATRANGE message.
    Public Sub FormatRangeDone()
        ' For EM_FORMATRANGE, a zero lParam asks for the cached formatting data to be freed. It is
        ' sent to Me.Handle.
        Dim lParam As New IntPtr(0)
        SendMessage(Me.Handle, EM_FORMATRANGE, 0, lParam)
    End Sub

#End Region

    ''' <summary>
    ''' Any exception is shown and logged and the rest of the setup is skipped, but the form still
    ''' opens.
    ''' </summary>
    Private Sub editor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Dim strtmp As String
            strtmp = "select stylesheet from galvevostylesheet where activeflag='Y' and publicationcode=" & publicationcode & " order by priority"
            Dim dstmp As New DataSet
            Dim dr As DataRow

            dstmp = conn.getqueryresult(strtmp)
            ' The stylesheet list is replaced only when the query returns rows, in priority order
            ' for the current publicationcode. With no rows, the combo keeps its items.
            If dstmp.Tables(0).Rows.Count > 0 Then
                ToolStripComboBox2.Items.Clear()
                For Each dr In dstmp.Tables(0).Rows
                    ToolStripComboBox2.Items.Add(dr(0))
                Next
            End If


            Me.txtstory.ContextMenuStrip = Me.ContextMenuStrip2
            Me.txtRomanStory.ContextMenuStrip = Me.ContextMenuStrip3
            ' The form stays minimized during setup and is maximized near the end.
            MyBase.WindowState = FormWindowState.Minimized
            MyBase.KeyPreview = True

            backgrnd()

            txtstory.AllowDrop = True
            txtstory.EnableAutoDragDrop = True
            ' These Selection indents apply at the caret, which is at the start of the text at
            ' load time.
            txtstory.SelectionHangingIndent = textindent
            txtstory.SelectionRightIndent = 20
            txtstory.SelectionIndent = 10


            lblstduration.Text = ""
            lblhdduration.Text = ""
            GroupBox1.Hide()
            comcolumnsize.Width = 50

            splitStoryBothLang.Panel1Collapsed = True
            If Sel_story_font = regionalfont Then
                HindiToolStripMenuItem.Checked = True
            ElseIf Sel_story_font = regionalfont Then
                HindiUniToolStripMenuItem.Checked = True
            Else
                EnglishToolStripMenuItem.Checked = True

            End If


            Me.Text = "Editor" & "-" & storycode

            comcolumnsize.Items.Add("1")
            comcolumnsize.Items.Add("2")
            comcolumnsize.Items.Add("3")
            comcolumnsize.Items.Add("4")
            comcolumnsize.Items.Add("5")
            comcolumnsize.Items.Add("6")
            comcolumnsize.Items.Add("7")
            comcolumnsize.Items.Add("8")

            ' With no story code set, it is taken from the title just built. Example: "Editor-42"
            ' gives "42".
            If editorstorycode = "" Then
                editorstorycode = Replace(Text, "Editor-", "")
            End If


            TSCmbFntSize.Text = deffntsize
            ToolStripComboBox1.Text = defkeybord
            ' Column size defaults to "2" when stycol is empty.
            If stycol = "" Then stycol = "2"

            comcolumnsize.Text = stycol


            setkeybord(ToolStripComboBox1)

            Dim str As String
            ' Single quotes are doubled so the story code stays a valid SQL string literal.
            str = "select headingduration,storyduration from durationcount where storycode='" & Replace(editorstorycode, "'", "''") & "'"
            Dim ds As New DataSet
            ds = conn.getqueryresult(str)
            ' Only the first durationcount row is used. With no row, both labels stay empty.
            If ds.Tables(0).Rows.Count > 0 Then
                lblhdduration.Text = "Voice Over: " & ds.Tables(0).Rows(0).Item(0).ToString & " }"
                lblstduration.Text = "Story: " & ds.Tables(0).Rows(0).Item(1).ToString
            End If

            ' The counters are filled once here from the text as it is at load time.
            chartool.Text = "Charactor{" & txtstory.TextLength & "}"
            linestool.Text = "Total Paragraph{" & txtstory.Lines.Length & "}"
            words()

            MyBase.WindowState = FormWindowState.Maximized

            ' Both timers start only after setup is finished. FormClosed turns Timer1 off again.
            Timer2.Enabled = True

            Timer1.Enabled = True

            If OpratingSystem = "Window" Then
            End If

            txtstory.Focus()
            splitStoryBothLang.Panel1Collapsed = True
        Catch ex As Exception
            MsgBox("editor_Load :" & ex.Message)
            getfunction.createLogFile("editor_Load :" & ex.Message)
        End Try
    End Sub
    Private Sub editor_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            ' stybackup is appended once and then cleared, so a later activation does not add it a
            ' second time.
            If stybackup <> "" Then
                txtstory.AppendText(stybackup)
                stybackup = ""
            End If
        Catch ex As Exception
            MsgBox("editor_Activated :" & ex.Message)
            getfunction.createLogFile("editor_Activated :" & ex.Message)
        End Try
    End Sub

    Private Sub editor_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            Timer1.Enabled = False
            ' The save prompt appears only while savecheck is False. delete_log and comgo_Click
            ' run whatever the answer.
            If savecheck = False Then
                Dim i As String
                i = MsgBox("Do you want to save file?", MsgBoxStyle.YesNo, "Galvevo")
                If i = vbYes Then
                    savefile()


                Else

                End If

            End If

            delete_log(editorstorycode)
            Deskinchargeform.comgo_Click(sender, e)
        Catch ex As Exception
            MsgBox("editor_FormClosed :" & ex.Message)
            getfunction.createLogFile("editor_FormClosed :" & ex.Message)
        End Try

    End Sub

    Private Sub RichTextBox1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtstory.SelectionChanged
        Try
            ' Cut and Copy are enabled only while some text is selected.
            If txtstory.SelectedText = "" Then
                CutToolStripMenuItem.Enabled = False
                CopyToolStripMenuItem.Enabled = False
            Else
                CutToolStripMenuItem.Enabled = True
                CopyToolStripMenuItem.Enabled = True
            End If
        Catch ex As Exception
            MsgBox("editor_RichTextBox1_SelectionChanged :" & ex.Message)
            getfunction.createLogFile("editor_RichTextBox1_SelectionChanged :" & ex.Message)
        End Try


    End Sub
    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            txtstory.Clear()
            txtstory.Focus()
        Catch ex As Exception
            MsgBox("editor_NewToolStripMenuItem_Click :" & ex.Message)
            getfunction.createLogFile("editor_NewToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub OpenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem1.Click
        Try
            ofd.Filter = "Text Files(*.txt)|*.txt|STY Files(*.sty)|*.sty"
            ofd.Title = "Open File"
            ofd.DefaultExt = "*.txt"
            If ofd.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
            filepath = ofd.FileName
            Dim fl3 As FileInfo
            fl3 = New FileInfo(filepath)
            ' Opening and closing the file with read access and ReadWrite sharing makes an
            ' unreadable file fail into the Catch before any text is replaced.
            fl3.Open(FileMode.Open, FileAccess.Read, FileShare.ReadWrite).Close()
            Dim sr As StreamReader
            sr = fl3.OpenText
            ' Any path containing ".sty" in any case, even in a folder name, is parsed as a story
            ' file. Other files load as plain text.
            If InStr(1, LCase(filepath), ".sty") Then
                OpenSTYFile(sr.ReadToEnd, "", "", "", Empcode, "", "Center", Empcode, "", "", "", "", 0, 0)
            Else
                txtstory.Text = sr.ReadToEnd
            End If
            sr.Close()
        Catch ex As Exception
            MsgBox("editor_OpenToolStripMenuItem1_Click :" & ex.Message)
            getfunction.createLogFile("editor_OpenToolStripMenuItem1_Click :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' savefile may move the caret, so its position is saved first and then restored with an empty
    ''' selection.
    ''' </summary>
    Private Sub sf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sf.Click
        Try
            Dim startindex As Long
            startindex = txtstory.SelectionStart
            savefile()
            txtstory.SelectionStart = startindex
            txtstory.SelectionLength = 0
            txtstory.Focus()
        Catch ex As Exception
            MsgBox("editor_sf_Click :" & ex.Message)
            getfunction.createLogFile("editor_sf_Click :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' A file name containing ".sty" gets save_as_matter, which is then cleared. Every other name,
    ''' including .rtf, gets getstorywithheading(). WriteLine adds a newline after the text, and a
    ''' StreamWriter built from a path writes UTF-8.
    ''' </summary>
    Private Sub saveasfile()
        Dim conv As convertor = New convertor
        Try
            sfd.Filter = "RichText Files(*.rtf)|*.rtf|Text Files(*.txt)|*.txt"
            sfd.Title = "Save File"
            sfd.DefaultExt = "*.rtf"
            If sfd.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
            Dim tr As StreamWriter
            Dim savestory As String

            tr = New StreamWriter(sfd.FileName)
            If InStr(LCase(sfd.FileName), ".sty") > 0 Then
                savestory = save_as_matter
                save_as_matter = ""
            ElseIf InStr(LCase(sfd.FileName), ".rtf") > 0 Then
                savestory = getstorywithheading()
            Else
                savestory = getstorywithheading()
            End If


            savestory = savestory
            tr.WriteLine(savestory)
            tr.Flush()
            tr.Close()
            MsgBox("File Successfully Saved.", MsgBoxStyle.Information, "Galvevo")
            conv = Nothing
        Catch ex As Exception
            MsgBox("editor_saveasfile :" & ex.Message)
            getfunction.createLogFile("editor_saveasfile :" & ex.Message)
        End Try
    End Sub

    Private Sub SaveAsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem1.Click
        Try
            saveasfile()
        Catch ex As Exception
            MsgBox("editor_SaveAsToolStripMenuItem1_Click:" & ex.Message)
            getfunction.createLogFile("editor_SaveAsToolStripMenuItem1_Click :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Close runs first, and then delete_log and comgo_Click are called here as well.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Try
            Close()

            delete_log(editorstorycode)
            Deskinchargeform.comgo_Click(sender, e)
        Catch ex As Exception
            MsgBox("editor_ExitToolStripMenuItem_Click :" & ex.Message)
            getfunction.createLogFile("editor_ExitToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click
        Try
            ' Undo is called only when the box reports it has something to undo.
            If txtstory.CanUndo Then txtstory.Undo()

        Catch ex As Exception
            MsgBox("editor_UndoToolStripMenuItem_Click :" & ex.Message)
            getfunction.createLogFile("editor_UndoToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub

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
            txtstory.Copy()
        Catch ex As Exception
            MsgBox("editor_CopyToolStripMenuItem_Click :" & ex.Message)
            getfunction.createLogFile("editor_CopyToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        Try

            ' Paste acts only when the story box has focus, and it requests the clipboard's
            ' plain-text format.
            If txtstory.Focused Then
                txtstory.Paste(DataFormats.GetFormat("Text"))
            End If
        Catch ex As Exception
            MsgBox("editor_PasteToolStripMenuItem_Click :" & ex.Message)
            getfunction.createLogFile("editor_PasteToolStripMenuItem_Click :" & ex.Message)
        End Try

    End Sub

    Private Sub ClearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearToolStripMenuItem.Click
        Try

            txtstory.Clear()
        Catch ex As Exception
            MsgBox("editor_ClearToolStripMenuItem_Click :" & ex.Message)
            getfunction.createLogFile("editor_ClearToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub FindToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindToolStripMenuItem.Click
        Try
            ' The Tag and edittv are set before Show so that frmReplace can reach this editor when
            ' it opens.
            frmReplace.Tag = "S"
            edittv = Me
            frmReplace.Show()
        Catch ex As Exception
            MsgBox("editor_FindToolStripMenuItem_Click :" & ex.Message)
            getfunction.createLogFile("editor_FindToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub
End Class
