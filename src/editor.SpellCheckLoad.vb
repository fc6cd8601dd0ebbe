' Runs the story editor window. On load it reads the user's permissions, the story length limit
' and three dictionary files into shared fields, sets up the rich text boxes, and then shows the
' form maximized. The spell check walks txtstory one word at a time by moving its selection and
' asks the spell-check service about each word. For a misspelling it opens frmspellnew modally,
' then reads the shared dchange, dchange1 and setclosed fields to decide whether to replace the
' word or stop. File commands load text or STY files into the editor and save the story with its
' heading. When the last MDI child is disposed, control goes back to Deskinchargeform.
Imports System.IO
Imports System.Web

Imports Microsoft.Win32
Imports System.Data.SqlClient

Imports System.Windows.Forms.RichTextBox
Imports System.Drawing.Printing

Imports System.Text
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Imports togetconvertcodeinvb

Partial Public Class editor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' There are two paths. With the regional font, the separate frmspellcheck form does the work;
    ''' otherwise the check runs here. During the loop the box is disabled, and afterwards the caret
    ''' is restored and the box re-enabled.
    ''' </summary>
    Private Sub TSspellCheck_Click(sender As Object, e As System.EventArgs) Handles TSspellCheck.Click
        edit = Me
        Dim txtfnt As String = txtstory.Font.Name
        If Trim(txtstory.Text) = "" Then
            MsgBox("No Story on Editor", MsgBoxStyle.Information, "GalveVo")
        ElseIf txtfnt = regionalfont Then
            frmspellcheck.Show()
        Else

            ' The checker is created only while SpellChecker is Nothing, so later runs reuse it.
            If SpellChecker Is Nothing Then createspellchecker(GetProcessServiceManager, SpellChecker, ObjectLocale)
            setclosed = False
            txtstory.Enabled = False
            Dim oldstart As Long = txtstory.SelectionStart
            txtstory.SelectionStart = 0
            Dim st As Long
            ' oldstart is read before the caret is set to 0, so the caret returns to where it was
            ' before the check.
            ' The ignore list is reset on every run to one empty entry (slot 0), which Ignore All
            ' adds after. While it holds only that entry, the lookup below is skipped.
            ignorearr = New String() {""}
            Dim rt As Long
            Dim mychar As String
            Dim prevstart As Long
            ' rt starts at the 1-based position of the last line break or space. That can never
            ' exceed TextLength, so the test at the next step always lifts rt to TextLength, and
            ' every run scans to the end of the text.
            rt = InStrRev(txtstory.Text, vbLf)
            If InStrRev(txtstory.Text, " ") > rt Then
                rt = InStrRev(txtstory.Text, " ")
            End If
            If rt < txtstory.TextLength Then
                rt = txtstory.TextLength
            End If


            Dim ct As Integer
            Dim n As Integer
            Dim aa As String

            Dim Valid As Boolean
            Dim ct1 As Integer

            ' Starting at -1 means the first stall check can never match.
            prevstart = -1
            Do While st < rt

                ct = txtstory.SelectionStart
                ' InStr rejects a start of 0, so the first word is searched from position 1. The
                ' space wins when it comes before the first line break or when there is no line
                ' break at all.
                If ct = 0 Then
                    n = InStr(1, txtstory.Text, vbLf)
                    If (InStr(1, txtstory.Text, " ") < n And InStr(1, txtstory.Text, " ") > 0) Or n = 0 Then
                        n = InStr(1, txtstory.Text, " ")
                    End If
                Else
                    n = InStr(ct, txtstory.Text, vbLf)
                    If InStr(ct, txtstory.Text, " ") < n Or n = 0 Then
                        n = InStr(ct, txtstory.Text, " ")
                    End If
                End If
                ' ct is a 0-based caret index but InStr is 1-based, so InStr(ct, ...) begins at
                ' the character just before the caret. It can therefore return the separator that
                ' ended the previous word, and n <= ct catches that. For "cat dog" with the caret
                ' at 4, InStr(4, text, " ") gives 4; the search from 5 finds nothing, so n becomes
                ' 8 further down.
                If n <= ct Then
                    If InStr(ct + 1, txtstory.Text, " ") > InStr(ct, txtstory.Text, vbLf) Then


                        If ct < InStr(ct, txtstory.Text, vbLf) Then
                            n = InStr(ct, txtstory.Text, vbLf)
                        ElseIf ct = InStr(ct, txtstory.Text, vbLf) Then
                            n = InStr(ct + 1, txtstory.Text, " ")
                        ElseIf ct > InStr(ct, txtstory.Text, vbLf) Then
                            'on last line
                            n = InStr(ct + 1, txtstory.Text, " ")
                        End If
                    Else
                        n = InStr(ct + 1, txtstory.Text, " ")
                    End If
                End If



                If InStr(ct + 1, txtstory.Text, vbLf) > 0 And (n <= ct Or InStr(ct + 1, txtstory.Text, vbLf) < n) Then n = InStr(ct + 1, txtstory.Text, vbLf)
                If n <= 0 And InStr(ct + 1, txtstory.Text, vbLf) = 0 Then
                    n = txtstory.TextLength + 1
                End If
                ' A line break after the caret ends the word when no nearer separator follows, and
                ' with neither left the last word runs to the end of the text.
                If n <= 0 Then
                    ' When no separator is found, the caret jumps two characters ahead and the
                    ' loop tries again without checking a word.
                    st = txtstory.SelectionStart + 2
                    txtstory.SelectionStart = st
                Else
                    ' n is the 1-based position of the separator, so n - 1 is its 0-based index
                    ' and n - ct is the word length. For "cat dog" at ct 0, the space is at 4,
                    ' giving a 3-character selection, "cat".
                    n = n - 1
                    txtstory.SelectionLength = n - ct
                    mychar = txtstory.SelectedText
                    aa = mychar
                    ' At most one leading and one trailing mark from the set are stripped, so
                    ' "word," becomes "word". Tokens of one character, before or after stripping,
                    ' are never sent to the checker.
                    If mychar.Length > 1 Then
                        If InStr("'""!,;.?", LeftVB(mychar, 1)) > 0 Then
                            mychar = RightVB(mychar, mychar.Length - 1)
                        End If
                        If mychar.Length > 1 Then
                            If InStr("'""!,;.?", RightVB(mychar, 1)) > 0 Then
                                mychar = LeftVB(mychar, mychar.Length - 1)
                            End If
                        End If
                        If mychar.Length > 1 Then
                            Valid = CBool(SpellChecker.isValid(mychar, ObjectLocale, EmptyArgs))
                            If Valid = False Then
                                dchange = False
                                dchange1 = ""
                                ' Matching lowercases both sides. A hit jumps to the advance step,
                                ' leaving the word and dchange untouched.
                                If UBound(ignorearr) > 0 Then
                                    Dim ii As Long
                                    For ii = 0 To UBound(ignorearr)
                                        If mychar.ToLower = ignorearr(ii).ToLower Then
                                            GoTo exitcurrentword
                                        End If
                                    Next
                                End If
                                ' The dialog shows the raw token with its punctuation, while the
                                ' suggestions are fetched for the stripped word.
                                frmspellnew.txtword.Text = txtstory.SelectedText
                                frmspellnew.lstSuggestion.Items.Clear()
                                ObjectReturn = SpellChecker.SPELL(mychar, ObjectLocale, EmptyArgs)

                                ' Suggestions are added only when the service returns something
                                ' other than DBNull, using its own alternatives count.
                                If IsDBNull(ObjectReturn) = False Then
                                    AlternativesWord = ObjectReturn.GetAlternatives
                                    Dim I As Integer
                                    For I = 0 To ObjectReturn.getAlternativesCount - 1
                                        frmspellnew.lstSuggestion.Items.Add(AlternativesWord(I))
                                    Next
                                End If

                                ' ShowDialog blocks until the dialog closes. dchange and dchange1,
                                ' reset just before, then tell whether a replacement was chosen.
                                frmspellnew.ShowDialog()
                                frmspellnew.TopMost = True


                                If dchange = True Then

                                    ' The selection still holds the raw token with its
                                    ' punctuation, so only the word inside it is replaced and
                                    ' the punctuation is kept.
                                    txtstory.SelectedText = Replace(aa, mychar, dchange1, 1, 1)
                                    ' The selection is put back over the new token so the advance
                                    ' step measures from its end. For "teh," replaced by "the",
                                    ' the length is 4 - 3 + 3 = 4.
                                    txtstory.SelectionStart = ct
                                    txtstory.SelectionLength = aa.Length - mychar.Length + dchange1.Length
                                End If
                            End If
                        End If
                    End If
exitcurrentword:

                    ' setclosed is set False before the loop and never inside it, so only code run
                    ' while the dialog is open can end the run here. Exit Do still reaches the
                    ' caret restore and re-enable below.
                    If setclosed = True Then
                        Exit Do
                    End If
                    ' Normally st skips the token plus one separator: "cat" at 0 with length 3
                    ' gives 4. An empty selection with no change, as between two adjacent
                    ' separators, moves two places instead.
                    If txtstory.SelectionLength = 0 And dchange = False Then

                        st = txtstory.SelectionStart + txtstory.SelectionLength + 2

                    Else
                        st = txtstory.SelectionStart + txtstory.SelectionLength + 1
                    End If
                    ' If the next start repeats the previous one and nothing was replaced, the
                    ' loop stops rather than spin without progress.
                    If st = prevstart And dchange = False Then
                        Exit Do
                    End If
                    dchange = False
                    prevstart = st
                    frmspellnew.txtword.Text = txtstory.SelectedText
                    txtstory.SelectionStart = st
                    txtstory.SelectionLength = 0

                End If
            Loop
            txtstory.SelectionStart = oldstart
            txtstory.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Convert.ToInt32 rounds a fractional product to the nearest integer, with halves going to
    ''' even, instead of truncating it.
    ''' </summary>
    Private Function HundredthInchToTwips(ByVal n As Integer) As Integer
        Return Convert.ToInt32(n * AnInch)
    End Function
    Public Sub FormatRangeDone()

        Dim lparam As New IntPtr(0)
        ' A zero lParam with EM_FORMATRANGE tells the rich edit control to free the formatting
        ' data it cached during range formatting.
        SendMessage(txtstory.Handle, EM_FORMATRANGE, Nothing, lparam)
    End Sub
    ''' <summary>
    ''' Once the MDI parent has no children left, it is closed and Deskinchargeform's go action
    ''' runs.
    ''' </summary>
    Private Sub editor_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Dim existFrm As System.Windows.Forms.Form() = MDIEDITOR.MdiChildren
        Dim intI As Integer
        Dim intcnt As Integer
        intcnt = existFrm.Length
        If intcnt < 1 Then
            MDIEDITOR.Close()

            Deskinchargeform.comgo_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The window stays minimized while setup runs and is maximized near the end. If anything
    ''' fails, the rest of the setup is skipped.
    ''' </summary>
    Private Sub editor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            txtstory.AcceptsTab = True
            Dim bb As String = ""
            Dim ds0 As DataSet
            ' A trimmed "Y" for the publication turns on dual-font handling in both the story and
            ' heading boxes.
            bb = IsScriptingFont(publicationcode)
            If Trim(bb) = "Y" Then
                txtstory.LanguageOption = RichTextBoxLanguageOptions.DualFont
                txttopheading.LanguageOption = RichTextBoxLanguageOptions.DualFont
            End If
            txtstory.ContextMenuStrip = ContextMenuStrip2
            txtRomanStory.ContextMenuStrip = ContextMenuStrip3
            Dim intI As Integer
            Me.WindowState = FormWindowState.Minimized
            Me.KeyPreview = True

            ' Single quotes in Empcode are doubled so it stays one SQL literal. Any matching 'Ft'
            ' row enables the four buttons; no row disables them.
            Dim qur As String = "Select * from userpermissions where employeecode='" & Replace(Empcode, "'", "''") & "' and permissioncode='Ft'"
            ds0 = conn.getqueryresult(qur)
            If ds0.Tables(0).Rows.Count > 0 Then
                Me.ToolStripButton4.Enabled = True
                Me.ToolStripButton6.Enabled = True
                Me.ToolStripButton11.Enabled = True
                Me.ToolStripButton12.Enabled = True
            Else
                Me.ToolStripButton4.Enabled = False
                Me.ToolStripButton6.Enabled = False
                Me.ToolStripButton11.Enabled = False
                Me.ToolStripButton12.Enabled = False
            End If

            ds0 = Nothing

            backgrnd()
            txtstory.AllowDrop = True
            txtstory.EnableAutoDragDrop = True
            txtstory.SelectionRightIndent = 20
            txtstory.SelectionIndent = 30
            txtstory.SelectionHangingIndent = -20
            Dim dicrd As StreamReader
            ' Each dictionary file is read whole, has its LF characters removed and is split on
            ' CR, so a CRLF file gives one entry per line. A missing or unreadable file is skipped
            ' silently, and its array keeps whatever it held before.
            Try
                dicrd = New StreamReader(dictpath)
                dictinfo = dicrd.ReadToEnd()

                dicrd.Close()
                dicrd.Dispose()
                dictinfo = Replace(dictinfo, vbLf, "")
                dictinfoarr = dictinfo.Split(vbCr)

            Catch oe As System.Exception
            End Try
            Try
                dicrd = New StreamReader(dictrefpath)
                dictref = dicrd.ReadToEnd()

                dicrd.Close()
                dicrd.Dispose()
                dictref = Replace(dictref, vbLf, "")
                ' An empty file gets the fixed two-entry array split from the literal on "~"
                ' instead of a single empty entry. dictinfoarr gets no such handling.
                If dictref = "" Then
                    Dim strr As String = "!!!~@@@@"
                    dictrefarr = strr.Split("~"c)
                Else
                    dictrefarr = dictref.Split(vbCr)
                End If

            Catch oe As System.Exception
            End Try

            Try
                dicrd = New StreamReader(dictautocorrect)
                dictauto = dicrd.ReadToEnd()

                dicrd.Close()
                dicrd.Dispose()
                dictauto = Replace(dictauto, vbLf, "")
                If dictauto = "" Then
                    Dim strr As String = "!!!~@@@@"
                    dictautocorrectarr = strr.Split("~"c)
                Else
                    dictautocorrectarr = dictauto.Split(vbCr)
                End If

            Catch oe As System.Exception
            End Try
            dicttyping = configurationAppSettings.GetValue("dicttyping", GetType(System.String))
            dictopening = configurationAppSettings.GetValue("dictopening", GetType(System.String))

            GroupBox1.Hide()
            comcolumnsize.Width = 50
            splitStoryBothLang.Panel1Collapsed = True

            If Sel_story_font = regionalfont Then
                HindiToolStripMenuItem.Checked = True
            ElseIf Sel_story_font = regionalfont Then
                HindiUniToolStripMenuItem.Checked = True
                txtstory.Font = New Font(Sel_story_font, 18, FontStyle.Regular)
                txtstory.SelectionFont = New Font(Sel_story_font, 18, FontStyle.Regular)
            Else
                EnglishToolStripMenuItem.Checked = True
            End If


            Me.Text = "Editor" & "-" & storycode

            ' The column combo offers 1 to 8, and stycol falls back to "2" when empty.
            comcolumnsize.Items.Add("1")
            comcolumnsize.Items.Add("2")
            comcolumnsize.Items.Add("3")
            comcolumnsize.Items.Add("4")
            comcolumnsize.Items.Add("5")
            comcolumnsize.Items.Add("6")
            comcolumnsize.Items.Add("7")
            comcolumnsize.Items.Add("8")


            ' The title set above is "Editor-" plus storycode, so removing the prefix turns
            ' "Editor-ABC" into "ABC".
            If editorstorycode = "" Then
                editorstorycode = Replace(Text, "Editor-", "")
            End If
            Dim ds1 As DataSet
            ' The story's stored length from the first row becomes the limit. With no row, the
            ' limit is 50000.
            Dim q As String = "Select StoryLenght from StoryLenght where storycode='" & Replace(storycode, "'", "''") & "'"
            ds1 = conn.getqueryresult(q)
            If ds1.Tables(0).Rows.Count > 0 Then
                story_limit_count = ds1.Tables(0).Rows(0).Item(0)
            Else
                story_limit_count = 50000
            End If


            TSCmbFntSize.Text = deffntsize
            ToolStripComboBox1.Text = defkeybord
            If stycol = "" Then
                stycol = "2"
            End If
            comcolumnsize.Text = stycol
            setkeybord(ToolStripComboBox1)

            ' The character, paragraph and word counters start from whatever the box holds at
            ' load.
            chartool.Text = "Total Char{" & txtstory.TextLength & "}"
            linestool.Text = "Total Paragraph{" & txtstory.Lines.Length & "}"
            words()

            ' Work is recorded for this story and employee before the form is maximized and both
            ' timers start.
            employeeworkenrty(storycode, Empcode)
            Me.WindowState = FormWindowState.Maximized
            Timer2.Enabled = True
            Timer1.Enabled = True

            If OpratingSystem = "Window" Then
            End If
            txtstory.Focus()
            Me.splitStoryBothLang.Panel1Collapsed = True

        Catch ex As Exception
            MsgBox("editor_Load :" & ex.Message)
            Galvevo.createLogFile("editor_Load :" & ex.Message)
        End Try
    End Sub

    Private Sub editor_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        Try
            ' The backup is appended once and then cleared, so later activations don't add it
            ' again.
            If stybackup <> "" Then
                txtstory.AppendText(stybackup)
                stybackup = ""
            End If

        Catch ex As Exception
            MsgBox("editor_Activated :" & ex.Message)
            Galvevo.createLogFile("editor_Activated :" & ex.Message)
        End Try

    End Sub
    Private Sub editor_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub RichTextBox1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtstory.SelectionChanged
        Try
            ' Cut and Copy are usable only while some text is selected.
            If txtstory.SelectedText = "" Then
                CutToolStripMenuItem.Enabled = False
                CopyToolStripMenuItem.Enabled = False
            Else
                CutToolStripMenuItem.Enabled = True
                CopyToolStripMenuItem.Enabled = True
            End If

        Catch ex As Exception
            MsgBox("editor_RichTextBox1_SelectionChanged :" & ex.Message)
            Galvevo.createLogFile("editor_RichTextBox1_SelectionChanged :" & ex.Message)

        End Try
    End Sub
    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            txtstory.Clear()
            txtstory.Focus()
        Catch ex As Exception
            MsgBox("editor_NewToolStripMenuItem_Click :" & ex.Message)
            Galvevo.createLogFile("editor_NewToolStripMenuItem_Click :" & ex.Message)

        End Try
    End Sub

    Private Sub OpenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem1.Click
        Try
            ofd.Filter = "Text Files(*.txt)|*.txt" & "|" & "STY Files(*.sty)|*.sty"
            ofd.Title = "Open File"
            ofd.DefaultExt = "*.txt"
            Dim fi As FileInfo
            Dim sr As System.IO.StreamReader
            If ofd.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Else
                filepath = ofd.FileName
                Dim Stream As System.IO.Stream
                fi = New FileInfo(filepath)
                ' Opening with FileShare.ReadWrite and closing at once makes a missing or locked
                ' file raise here and reach the Catch before the reader is opened.
                fi.Open(FileMode.Open, FileAccess.Read, FileShare.ReadWrite).Close()
                sr = fi.OpenText()
                ' The ".sty" test ignores case and matches anywhere in the path.
                If InStr(1, LCase(filepath), ".sty") Then
                    ' The whole STY file goes to OpenSTYFile with fixed arguments: Empcode in two
                    ' places, "Center" alignment and zero numbers.
                    OpenSTYFile(sr.ReadToEnd(), "", "", "", Empcode, "", "Center", Empcode, "", "", "", "", 0, 0)
                Else
                    ' Any other file replaces the box's contents as plain text, dropping existing
                    ' formatting.
                    txtstory.Text = sr.ReadToEnd()
                End If
                sr.Close()
            End If

        Catch ex As Exception
            MsgBox("editor_OpenToolStripMenuItem1_Click :" & ex.Message)
            Galvevo.createLogFile("editor_OpenToolStripMenuItem1_Click :" & ex.Message)
        End Try
    End Sub
    Private Sub sf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles sf.Click
        Try
            ' The caret and the full RTF are captured before savefile so they can be put back
            ' afterwards.
            Dim selst As Long = txtstory.SelectionStart
            Dim savertf As String = txtstory.Rtf
            savefile()
            Dim bb As String = ""
            bb = IsScriptingFont(publicationcode)
            ' For scripting-font publications, the plain text is rewritten by appending and then
            ' removing a fixed script sample, and the RTF captured earlier is restored. The
            ' heading gets the same round trip without a restore.
            If Trim(bb) = "Y" Then
                txtstory.Text = txtstory.Text & "ક્કक"
                txtstory.Text = txtstory.Text.Replace("ક્કक", "")
                txtstory.Rtf = savertf

                txttopheading.Text = txttopheading.Text & "ક્કक"
                txttopheading.Text = txttopheading.Text.Replace("ક્કक", "")
            End If
            txtstory.SelectionStart = selst
            txtstory.SelectionLength = 0
            txtstory.Focus()
        Catch ex As Exception
            MsgBox("editor_sf_Click :" & ex.Message)
            Galvevo.createLogFile("editor_sf_Click :" & ex.Message)
        End Try
    End Sub
    Private Sub saveasfile()
        Dim fc As convertor = New convertor

        Try
            sfd.Filter = "RichText Files(*.rtf)|*.rtf" & "|" & "Text Files(*.txt)|*.txt"
            sfd.Title = "Save File"
            sfd.DefaultExt = "*.rtf"

            If sfd.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Else
                Dim fssave As System.IO.FileStream
                Dim fs As System.IO.StreamWriter
                Dim StorwithHead As String
                ' FileMode.Create overwrites an existing file, and a StreamWriter using
                ' Encoding.UTF8 writes a byte-order mark first.
                fssave = New System.IO.FileStream(sfd.FileName, System.IO.FileMode.Create)
                fs = New StreamWriter(fssave, System.Text.Encoding.UTF8)

                ' A ".sty" name writes save_as_matter and then clears it, so that text is written
                ' only once. Every other name, ".rtf" or not, writes getstorywithheading(), and
                ' WriteLine adds a trailing line break.
                If InStr(LCase(sfd.FileName), ".sty") > 0 Then
                    StorwithHead = save_as_matter
                    save_as_matter = ""
                ElseIf InStr(LCase(sfd.FileName), ".rtf") > 0 Then
                    StorwithHead = getstorywithheading()
                Else
                    StorwithHead = getstorywithheading()
                End If
                StorwithHead = StorwithHead
                fs.WriteLine(StorwithHead)
                fs.Flush()
                fs.Close()
                fssave.Close()
                ' The success message appears only after the writer and the stream have been
                ' flushed and closed.
                MsgBox("File Successfully Saved.", MsgBoxStyle.Information, "Galvevo")
                fc = Nothing
            End If
        Catch ex As Exception
            MsgBox("editor_saveasfile :" & ex.Message)

            Galvevo.createLogFile("editor_saveasfile :" & ex.Message)
        End Try
    End Sub

    Private Sub SaveAsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem1.Click
        Try
            saveasfile()
        Catch ex As Exception
            MsgBox("editor_SaveAsToolStripMenuItem1_Click:" & ex.Message)
            Galvevo.createLogFile("editor_SaveAsToolStripMenuItem1_Click :" & ex.Message)

        End Try
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Try
            Me.Close()
            ' The form is closed first, then this story's log is deleted and Deskinchargeform's go
            ' action runs.
            Module1.delete_log(editorstorycode)
            Deskinchargeform.comgo_Click(sender, e)
        Catch ex As Exception
            MsgBox("editor_ExitToolStripMenuItem_Click :" & ex.Message)
            Galvevo.createLogFile("editor_ExitToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub
End Class
