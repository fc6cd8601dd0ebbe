' Tests of the Writer, driven from a login through File > Open File of the main window. Each test
' wraps its work in a private Modals. The Modals timer ticks on the UI thread, so it also runs
' inside the nested message loop of any ShowDialog that a clicked button opens. There it records
' or answers the modal windows through one-shot callbacks that the test sets before the click.
' Handlers are reached through Press and Call_ by reflection. Each test disposes the Writer and
' the main window in a Finally, so the next test gets fresh default instances. Rows that a test
' writes to the database are deleted afterwards.
Imports System.IO
Imports System.Reflection
Imports System.Drawing

''' <summary>
''' The Writer (frmtestvb, File > Open File of the main window) with its parameter dialog
''' (frmSaveParam) and spell check (frmCheck).
''' </summary>
Public Class WriterTests

    ''' <summary>
    ''' This runs once, whichever test class runs first: it loads the settings the forms read and
    ''' starts the watchdog for unanswered message boxes.
    ''' </summary>
    Shared Sub New()
        Module1.LoadSettings()
        Watchdog.Start()
    End Sub

    ''' <summary>
    ''' Answers the modal windows a handler opens while it runs: a message box's text is kept and
    ''' the box closed; a program form shown modally goes to OnForm, a print or preview dialog to
    ''' OnPrint when set, else it is closed.
    ''' </summary>
    Private Class Modals
        Implements IDisposable
        ''' <summary>
        ''' This holds what was seen: message box texts, exception texts from callbacks, the titles
        ''' of print dialogs and the type names of modals that nothing handled. Assertions print it
        ''' as their failure message.
        ''' </summary>
        Public ReadOnly Texts As New List(Of String)
        Public OnForm As Action(Of Form)
        Public OnPrint As Action(Of Form)
        ''' <summary>
        ''' OnFile and OnForm are one-shot: each is cleared before it runs. A test that needs
        ''' another answer sets the callback again, either before its next click or from inside the
        ''' callback itself.
        ''' </summary>
        Public OnFile As Action
        ''' <summary>
        ''' This is when a file dialog was first seen. It is set once for each Modals and is not
        ''' cleared.
        ''' </summary>
        Private fileSeen As Date = Date.MinValue
        ''' <summary>
        ''' A Windows Forms Timer ticks on the message loop. That loop includes the one that
        ''' ShowDialog runs, so ticks keep coming while the handler under test is blocked in a
        ''' dialog.
        ''' </summary>
        Private ReadOnly t As New Timer With {.Interval = 30}

        ''' <summary>
        ''' The timer starts at once, so a dialog opened by the next click is answered. The Using
        ''' block around each test stops it through Dispose.
        ''' </summary>
        Public Sub New()
            AddHandler t.Tick, AddressOf Tick
            t.Start()
        End Sub

        Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
            ' The list is copied first because answering a form can close it and change OpenForms
            ' during the loop.
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                ' Only visible modal forms are handled. This leaves alone the main window, the
                ' Writer and any form shown without ShowDialog, such as SpcChar.
                If Not (f.Visible AndAlso f.Modal) Then Continue For
                ' Message boxes are tested first. They come from the same assembly as FileDialog,
                ' so the next branch would otherwise take them for the file dialog.
                If f.GetType().Name = "MessageBoxForm" Then
                    Texts.Add(MessageText(f))
                    f.DialogResult = DialogResult.OK
                ElseIf OnFile IsNot Nothing AndAlso f.GetType().Assembly Is GetType(FileDialog).Assembly Then
                    ' Mono's file dialog is answered once it has stood a while (see MediaTests).
                    If fileSeen = Date.MinValue Then fileSeen = Now
                    ' Returning early leaves the dialog open, and the check is made again 30 ms
                    ' later, until 1.5 s have passed since it was first seen.
                    If (Now - fileSeen).TotalMilliseconds < 1500 Then Continue For
                    Dim a As Action = OnFile
                    ' OnFile is cleared before it is called. The action pumps messages, and a tick
                    ' during that time would otherwise answer the same dialog twice.
                    OnFile = Nothing
                    a()
                ElseIf OnForm IsNot Nothing AndAlso f.GetType().Assembly Is GetType(frmtestvb).Assembly Then
                    Dim a As Action(Of Form) = OnForm
                    OnForm = Nothing
                    Try
                        a(f)
                    Catch ex As Exception
                        ' A failing callback would otherwise throw inside the timer tick, out of
                        ' the handler under test. Its text is kept so the test's assertion shows
                        ' it.
                        Texts.Add(ex.ToString())
                    End Try
                ElseIf OnPrint IsNot Nothing AndAlso (f.Text = "Print" OrElse TypeOf f Is PrintPreviewDialog) Then
                    Texts.Add(f.Text)
                    ' OnPrint stays set, so it runs for every print dialog or preview that the
                    ' test opens.
                    OnPrint(f)
                Else
                    Texts.Add(f.GetType().Name)
                    ' A modal that nothing handles is recorded by its type name and hidden. This
                    ' keeps the test from hanging, and an assertion on Texts shows what appeared.
                    f.Hide()
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            t.Stop()
            t.Dispose()
        End Sub
    End Class

    ' A click on a button of a dialog that has just opened (PerformClick needs a focusable button).
    Private Shared Sub Press(ByVal b As Button)
        ' OnClick is protected, so it is reached by reflection. It raises the button's Click
        ' handlers without PerformClick's checks on whether the button can take focus.
        GetType(Button).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(b, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' This runs a non-public instance method of o by name, with exactly the arguments given.
    ''' Unlike TestSupport.Invoke, it adds no sender or EventArgs.
    ''' </summary>
    Private Shared Sub Call_(ByVal o As Object, ByVal name As String, ByVal ParamArray args() As Object)
        o.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(o, args)
    End Sub

    ' The Writer as the user opens it: login, the main window, File > Open File.
    Private Shared Function OpenWriter() As frmtestvb
        ' Login logs in as admin, so the Writer works under that user's desk and employee code.
        Login()
        Dim main As Deskinchargeform = Galvevo.My.MyProject.Forms.Deskinchargeform
        main.Show()
        Application.DoEvents()
        ' The menu item must be available to the logged-in user; otherwise PerformClick would do
        ' nothing, and the Visible check would fail less clearly.
        Assert.True(main.OpenFIleToolStripMenuItem.Available)
        main.OpenFIleToolStripMenuItem.PerformClick()
        ' DoEvents lets the click finish showing the Writer before its default instance is read.
        Application.DoEvents()
        ' This is the same default instance that the menu item showed, so the test works on the
        ' window the user would see.
        Dim w As frmtestvb = Galvevo.My.MyProject.Forms.frmtestvb
        Assert.True(w.Visible)
        Return w
    End Function

    Private Shared Sub CloseWriter()
        ' Both forms are disposed rather than closed, since closing the main window ends the
        ' session and the process. Once disposed, a My.Forms default instance is built again on
        ' its next use, so each test opens a new Writer.
        Galvevo.My.MyProject.Forms.frmtestvb.Dispose()
        Galvevo.My.MyProject.Forms.Deskinchargeform.Dispose()
    End Sub

    <Fact>
    Public Sub Writer_opens_from_the_main_window_with_the_styles_of_SETUP_INI()
        Using m As New Modals
            Dim w As frmtestvb = OpenWriter()
            Try
                Dim items As List(Of String) = w.Combo1.Items.Cast(Of Object).Select(Function(o) o.ToString).ToList()
                ' These are the styles in order, starting with the plain entry that PlaceHeading
                ' selects before each style change.
                Assert.Equal(New String() {".bodylaser", "Heading", "Bold", "SubHead", "Shoulder", "Introbox", "Comments"}, items.ToArray())
                ' An empty Texts shows that no message box came up while the Writer opened.
                Assert.Empty(m.Texts)
            Finally
                CloseWriter()
            End Try
        End Using
    End Sub
    ' Story text typed, a line selected and "Heading" chosen in Combo1: the line becomes a heading box.
    Private Shared Sub PlaceHeading(ByVal w As frmtestvb, ByVal heading As String, ByVal story As String)
        ' Index 0 is chosen first so that choosing Heading afterwards is a real change and raises
        ' the combo's change event. Setting the same index again would raise nothing.
        w.Combo1.SelectedIndex = 0
        ' The story box starts disabled, as the New story test shows, so it is enabled before text
        ' goes in.
        w.text1.Enabled = True
        w.text1.Text = heading & vbLf & story
        ' The selection covers exactly the first line. Only the first line can become a heading
        ' box.
        w.text1.Select(0, heading.Length)
        w.Combo1.SelectedIndex = w.Combo1.Items.IndexOf("Heading")
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub Heading_box_is_placed_from_the_selection_and_needs_one()
        Using m As New Modals
            Dim w As frmtestvb = OpenWriter()
            Try
                w.text1.Enabled = True
                w.text1.Text = "no selection here"
                w.text1.Select(0, 0)
                ' With nothing selected, choosing Heading gives the message and places no box.
                w.Combo1.SelectedIndex = w.Combo1.Items.IndexOf("Heading")
                Application.DoEvents()
                Assert.Contains("Please select some text, to make your preference clear!", m.Texts)
                ' A selection on a later line gets no heading box.
                w.Combo1.SelectedIndex = 0
                w.text1.Text = "first line" & vbLf & "second line"
                ' "first line" is 10 characters plus vbLf, so index 11 is the start of line two;
                ' the 6 characters selected are "second".
                w.text1.Select(11, 6)
                w.Combo1.SelectedIndex = w.Combo1.Items.IndexOf("Heading")
                Assert.Contains("Heading cannot be placed here.", m.Texts)
                PlaceHeading(w, "Flood waters recede", "Relief camps close in three districts as the river falls.")
                ' The first placed box is RichHeading(1), so one heading gives a count of 2 and
                ' two headings give 3. The message lists Texts if the box was not placed.
                Assert.True(w.RichHeading.Count = 2, String.Join("|", m.Texts))
                Assert.Equal("Flood waters recede", Trim(Replace(w.RichHeading(1).Text, vbLf, "")))
                ' The heading text moves out of the story box into its own box.
                Assert.DoesNotContain("Flood waters recede", w.text1.Text)
                ' With a second heading below (placed back in the story), Backspace in the first
                ' restacks both boxes and their labels; removing the first moves the second's
                ' label up with it.
                Call_(w, "text1_Enter1", w.text1, EventArgs.Empty)
                PlaceHeading(w, "Camps close", "Schools reopen on Monday.")
                Assert.True(w.RichHeading.Count = 3, String.Join("|", m.Texts))
                ' Backspace is sent straight to the heading box's KeyDown handler; no key goes
                ' through the window.
                Call_(w, "RichHeading_KeyDown", w.RichHeading(1), New KeyEventArgs(Keys.Back))
                ' After the restack, each label matches its box's height and top.
                Assert.Equal(w.RichHeading(1).Height, w.lblHeading(1).Height)
                Assert.Equal(w.RichHeading(2).Top, w.lblHeading(2).Top)
                ' Two letters typed in the box, then Ctrl+D, leave it; Ctrl+E, then Ctrl+D, removes it.
                For Each k As Keys In New Keys() {Keys.A, Keys.B, Keys.ControlKey Or Keys.Control, Keys.D Or Keys.Control}
                    Call_(w, "RichHeading_KeyDown", w.RichHeading(1), New KeyEventArgs(k))
                Next
                Assert.True(w.RichHeading(1).Visible)
                ' Ctrl+E comes before Ctrl+D, and that order is what removes the box.
                For Each k As Keys In New Keys() {Keys.E Or Keys.Control, Keys.D Or Keys.Control}
                    Call_(w, "RichHeading_KeyDown", w.RichHeading(1), New KeyEventArgs(k))
                Next
                Assert.False(w.RichHeading(1).Visible)
                ' The second label follows its box up into the place of the removed one.
                Assert.Equal(w.RichHeading(2).Top, w.lblHeading(2).Top)
                ' Ctrl+K picks the Comments style for the selection.
                w.text1.Select(0, 6)
                ' Ctrl+K goes through the story box's KeyDown handler and sets the style combo.
                Call_(w, "Text1_KeyDown", w.text1, New KeyEventArgs(Keys.Control Or Keys.K))
                Assert.Equal("Comments", w.Combo1.Text)
            Finally
                CloseWriter()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Save_asks_the_parameters_then_writes_the_sty_file()
        Using m As New Modals
            Dim w As frmtestvb = OpenWriter()
            Try
                w.text1.Enabled = True
                ' An empty story makes Save stop with a message before any dialog opens.
                w.text1.Text = ""
                w.cmdsave1.PerformClick()
                Assert.Contains("You have to make a story", m.Texts)
                PlaceHeading(w, "Metro line opens", "The first trains ran on the new line this morning.")
                ' A selection of two fonts (one word bolded) is saved too.
                Dim b As Integer = w.text1.Text.IndexOf("morning")
                w.text1.Select(b, 7)
                ' Ctrl+B bolds the 7 letters of "morning".
                Call_(w, "Text1_KeyDown", w.text1, New KeyEventArgs(Keys.Control Or Keys.B))
                ' The selection starts 5 characters earlier, at "this ", and spans 12 characters:
                ' "this morning". It therefore covers a regular run and a bold run, and
                ' RichTextBox.SelectionFont is Nothing for a mixed selection like this one.
                w.text1.Select(b - 5, 12)
                Dim centre As String = ""
                ' This answers frmSaveParam. It records the centre the dialog selected by default,
                ' fills the fields Save needs, then saves.
                m.OnForm = Sub(dlg)
                               Dim p As frmSaveParam = DirectCast(dlg, frmSaveParam)
                               centre = CStr(p.lstCenters.SelectedItem)
                               p.lstCategory.SelectedItem = "City"
                               p.txtSlug.Text = "writer-test-metro"
                               p.txtKeywords.Text = "metro"
                               p.cmbPriority.Text = "High"
                               p.cmdSave.PerformClick()
                           End Sub
                ' PerformClick returns only after frmSaveParam closes, because the callback runs
                ' inside the dialog's own message loop.
                w.cmdsave1.PerformClick()
                Assert.Equal("Head Office", centre)
                Assert.Equal("City", w.CategoryVal)
                Assert.True(w.KeywordsVal = "metro", String.Join("|", m.Texts))
                ' The file goes to the user's folder, mapped through the changepath helpers, and
                ' is named after the slug.
                Dim f As String = Path.Combine(changepath.pathchnage(changepath.Add_ServerName(Module1.userfolder)), "writer-test-metro.sty")
                Assert.True(File.Exists(f), f)
                Dim sty As String = File.ReadAllText(f)
                Assert.Contains("Metro line opens", sty)
                Assert.Contains("The first trains ran", sty)
                ' The parameters from the dialog are written into the file as this run of
                ' back-slash tags, in this order.
                Assert.Contains("\KeyWords{metro}\Refrences{}\Priority{High}\Categories{City}", sty)
                File.Delete(f)
            Finally
                CloseWriter()
            End Try
        End Using
    End Sub
    <Fact>
    Public Sub Spell_check_on_request_stops_at_unknown_words()
        Using m As New Modals
            Dim w As frmtestvb = OpenWriter()
            Try
                w.text1.Enabled = True
                w.text1.Text = ""
                ' With an empty story, the check stops with a message before frmCheck opens.
                w.cmdOnRequest.PerformClick()
                Assert.Contains("There is no story in Editor", m.Texts)
                w.text1.Text = "the flod waters recede"
                Dim word As String = "", suggested As New List(Of String), usable As Boolean
                m.OnForm = Sub(dlg)
                               Dim c As frmCheck = DirectCast(dlg, frmCheck)
                               usable = c.cmdIgnore.Enabled And c.cmdClose.Enabled
                               ' frmCheck is shown with the unknown word selected in the story
                               ' box, so SelectedText is the word the check stopped at.
                               word = w.text1.SelectedText
                               c.txtWord.Text = word
                               suggested.AddRange(c.lstSuggestions.Items.Cast(Of Object).Select(Function(o) o.ToString))
                               ' The press is posted with BeginInvoke so that it runs after this
                               ' callback returns, inside the dialog's running loop. The tick
                               ' itself is not kept busy.
                               c.BeginInvoke(New Action(Sub() Press(c.cmdIgnore)))
                           End Sub
                w.cmdOnRequest.PerformClick()
                ' "the", "waters" and "recede" pass, so the only stop is "flod". The message shows
                ' Texts if something else came up.
                Assert.True(word = "flod", word & "|" & String.Join("|", m.Texts))
                Assert.True(usable)
                Assert.Contains("flood", suggested)
                Assert.Contains("Spell check complete", m.Texts)
                ' No message beginning with "Err" may appear anywhere during the check.
                Assert.DoesNotContain(m.Texts, Function(t) t.StartsWith("Err"))
                ' The Writer is usable again after the check ends.
                Assert.True(w.Enabled)
                ' Past the 32767th character a word is still checked on its own.
                word = ""
                m.OnForm = Sub(dlg)
                               word = w.text1.SelectedText
                               dlg.BeginInvoke(New Action(Sub() Press(DirectCast(dlg, frmCheck).cmdClose)))
                           End Sub
                ' 8200 copies of "the " make 32800 characters, so "flod" starts past 32767 and is
                ' still found and selected.
                w.text1.Text = String.Concat(Enumerable.Repeat("the ", 8200)) & "flod"
                w.cmdOnRequest.PerformClick()
                ' On failure, the length of whatever was selected is shown.
                Assert.True(word = "flod", word.Length & "|" & String.Join("|", m.Texts))
            Finally
                CloseWriter()
            End Try
        End Using
    End Sub
    <Fact>
    Public Sub Spell_check_ignore_all_skips_the_word_and_stops_at_the_next()
        Using m As New Modals
            Dim w As frmtestvb = OpenWriter()
            Try
                w.text1.Enabled = True
                ' "rivr" comes twice, so Ignore All is seen to skip its second appearance.
                w.text1.Text = "the rivr rivr ews citty"
                Dim words As New List(Of String)
                m.OnForm = Sub(dlg)
                               Dim c As frmCheck = DirectCast(dlg, frmCheck)
                               ' This is the word at the first stop. The next entry is the
                               ' selection after Ignore All, read before Close ends the check.
                               words.Add(w.text1.SelectedText)
                               c.BeginInvoke(New Action(Sub()
                                                            Press(c.cmdIgnoreAll)
                                                            words.Add(w.text1.SelectedText)
                                                            Press(c.cmdClose)
                                                        End Sub))
                           End Sub
                w.cmdOnRequest.PerformClick()
                ' "ews", only the tail of the dictionary's "news", is unknown.
                Assert.True(words.SequenceEqual({"rivr", "ews"}), String.Join("|", words) & "|" & String.Join("|", m.Texts))
                ' Change All puts the replacement, as typed, where the word comes again.
                w.text1.Text = "the Flod waters Flod recede"
                ' The callback sets the word and its replacement; the replacement is typed with a
                ' capital letter, as in the story.
                m.OnForm = Sub(dlg)
                               Dim c As frmCheck = DirectCast(dlg, frmCheck)
                               c.txtWord.Text = w.text1.SelectedText
                               c.txtChangeTo.Text = "Flood"
                               ' Its Click, as .NET runs it before the button's Cancel closes the
                               ' dialog (Mono closes it first, and the close clears the selection).
                               c.BeginInvoke(New Action(Sub() Call_(c, "Command1_Click", c.Command1, EventArgs.Empty)))
                           End Sub
                w.cmdOnRequest.PerformClick()
                Assert.Equal("the Flood waters Flood recede", w.text1.Text)
            Finally
                ' Change All leaves its pair in Module1. Each array is reset to a single empty
                ' element (upper bound 0) so that later tests do not get the replacement.
                Module1.Replacearr = New String(0) {}
                Module1.Replacewitharr = New String(0) {}
                CloseWriter()
            End Try
        End Using
    End Sub
    <Fact>
    Public Sub Spell_check_add_puts_the_word_after_those_already_in_its_file()
        Using m As New Modals
            Dim w As frmtestvb = OpenWriter()
            ' This is the dictionary file that Add writes to, in the settings folder. It is
            ' deleted after the test.
            Dim file As String = Module1.inipath & "dictdtof.txt"
            Try
                ' One word is put in first, so the test shows that Add appends after the existing
                ' words instead of replacing them.
                IO.File.WriteAllText(file, "dam" & vbCrLf)
                w.text1.Enabled = True
                w.text1.Text = "the flod waters flod recede"
                m.OnForm = Sub(dlg)
                               Dim c As frmCheck = DirectCast(dlg, frmCheck)
                               c.txtWord.Text = w.text1.SelectedText
                               c.BeginInvoke(New Action(Sub()
                                                            Press(c.cmdAdd)
                                                            ' When Add ends the check, the dialog has already
                                                            ' closed, so Close is pressed only if it is still
                                                            ' showing.
                                                            If c.Visible Then Press(c.cmdClose)
                                                        End Sub))
                           End Sub
                w.cmdOnRequest.PerformClick()
                ' The added word is not flagged again later in the text.
                Assert.Contains("Spell check complete", m.Texts)
                ' Empty lines, such as the one after the trailing line break, are dropped before
                ' the comparison.
                Assert.Equal({"dam", "flod"}, IO.File.ReadAllLines(file).Where(Function(l) l <> "").ToArray())
            Finally
                CloseWriter()
                IO.File.Delete(file)
            End Try
        End Using
    End Sub
    <Fact>
    Public Sub New_story_clears_and_opens_the_story_box()
        Using m As New Modals
            Dim w As frmtestvb = OpenWriter()
            Try
                ' The story box is disabled until a story is started or opened.
                Assert.False(w.text1.Enabled)
                w.text1.Text = "old story"
                ' New asks through frmpathpow, and OK is pressed once that dialog's loop is
                ' running.
                m.OnForm = Sub(dlg) dlg.BeginInvoke(New Action(Sub() Press(DirectCast(dlg, frmpathpow).cmdOk)))
                w.cmdNew.PerformClick()
                Assert.Equal("", w.text1.Text)
                Assert.True(w.text1.Enabled)
            Finally
                CloseWriter()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Submit_sends_the_story_to_the_desk_with_its_parameters()
        Using m As New Modals
            Dim w As frmtestvb = OpenWriter()
            Try
                PlaceHeading(w, "Ring road tender", "The tender for the ring road closes next week.")
                Dim subs As New List(Of String)
                m.OnForm = Sub(dlg)
                               Dim p As frmSaveParam = DirectCast(dlg, frmSaveParam)
                               p.lstCategory.SelectedItem = "City"
                               ' The list is read after City is chosen, so it holds City's
                               ' sub-categories.
                               subs.AddRange(p.lstSubCategory.Items.Cast(Of Object).Select(Function(x) x.ToString))
                               p.lstSubCategory.SelectedItem = "Civic"
                               p.txtSlug.Text = "writer-test-ringroad"
                               p.txtKeywords.Text = "roads"
                               p.cmdSave.PerformClick()
                           End Sub
                ' Submit asks for the parameters through the same frmSaveParam as Save.
                w.cmdsave2.PerformClick()
                Assert.Contains("Story Submitted Successfully", m.Texts)
                ' The story is found by its slug, which no other test uses.
                Dim t As DataTable = conn.getqueryresult("select storycode,version,status,heading,slug,keywords,category,author,story,styfile from storyinfo where slug=@p0", "writer-test-ringroad").Tables(0)
                Assert.Equal(1, t.Rows.Count)
                Dim code As String = t.Rows(0)("storycode").ToString
                Try
                    ' The story starts at version 1 with status Submit, and its author is the
                    ' admin's employee code, E001.
                    Assert.Equal(New Object() {1, "Submit", "Ring road tender", "writer-test-ringroad", "roads", "City", "E001"},
                                 New Object() {CInt(t.Rows(0)("version")), t.Rows(0)("status"), Trim(Replace(t.Rows(0)("heading").ToString, vbLf, "")), t.Rows(0)("slug"), t.Rows(0)("keywords"), t.Rows(0)("category"), t.Rows(0)("author")})
                    Assert.Contains("closes next week", t.Rows(0)("story").ToString)
                    Assert.Contains("Ring road tender", t.Rows(0)("styfile").ToString)
                    ' Category City offers its sub-category Civic.
                    Assert.Equal(New String() {"Civic"}, subs.ToArray)
                    ' The category and the sub-category are each kept in their own table, keyed by
                    ' the story code.
                    Assert.Equal("2", conn.getqueryresult("select category from storycategories where storycode=@p0", code).Tables(0).Rows(0)(0).ToString)
                    Assert.Equal("1", conn.getqueryresult("select subcategory from storysubcategories where storycode=@p0", code).Tables(0).Rows(0)(0).ToString)
                    ' Submitted again: the next version of the same story, without asking again.
                    m.Texts.Clear()
                    ' The parameters dialog has given the Writer back (Mono enables it only on a close).
                    Assert.True(w.Enabled)
                    ' OnForm was cleared after the first submit. If the dialog opened again, it
                    ' would be hidden and its type name added to Texts, so the exact match shows
                    ' that no dialog opened.
                    w.cmdsave2.PerformClick()
                    Assert.Equal(New String() {"Story Submitted Successfully"}, m.Texts.ToArray)
                    ' The second submit adds version 2 under the same story code.
                    Assert.Equal("2", conn.getqueryresult("select max(version) from storyinfo where storycode=@p0", code).Tables(0).Rows(0)(0).ToString)
                Finally
                    ' The rows are deleted from every table that Submit writes to, so repeated
                    ' runs find one story per slug.
                    For Each tbl As String In {"storyinfo", "storycategories", "storysubcategories", "wordcount", "storylog"}
                        conn.getqueryresult("delete from " & tbl & " where storycode=@p0", code)
                    Next
                End Try
            Finally
                CloseWriter()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Submit_cancelled_in_the_parameters_sends_nothing()
        Using m As New Modals
            Dim w As frmtestvb = OpenWriter()
            Try
                PlaceHeading(w, "Cancelled story", "This story is never sent to the desk.")
                ' Cancel is pressed at once, and Submit stops with nothing sent.
                m.OnForm = Sub(dlg) Press(DirectCast(dlg, frmSaveParam).cmdCancel)
                w.cmdsave2.PerformClick()
                Assert.DoesNotContain("Story Submitted Successfully", m.Texts)
                ' The heading text is matched with LIKE, since the stored heading can carry line
                ' ends around it.
                Assert.Equal(0, conn.getqueryresult("select count(*) from storyinfo where heading like @p0", "%Cancelled story%").Tables(0).Rows(0)(0))
            Finally
                CloseWriter()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Save_Txt_writes_the_headings_and_the_story_to_the_chosen_file()
        ' The target file is deleted first, so File.Exists shows what this run wrote.
        Dim f As String = Path.Combine(Path.GetTempPath(), "writer-test-story.txt")
        File.Delete(f)
        Using m As New Modals
            Dim w As frmtestvb = OpenWriter()
            Try
                w.text1.Enabled = True
                w.text1.Text = ""
                ' Save Txt refuses an empty story with the same message as Save.
                w.cmdPic.PerformClick()
                Assert.Contains("You have to make a story", m.Texts)
                PlaceHeading(w, "Dam gates opened", "Water was released downstream at noon.")
                ' The save dialog is answered with the full path once it has been open for 1.5 s.
                m.OnFile = Sub() AnswerFile(w.CdlgSave, f)
                w.cmdPic.PerformClick()
                Assert.True(File.Exists(f), String.Join("|", m.Texts))
                ' Carriage returns are removed, doubled line ends are collapsed and the text is
                ' trimmed, leaving the heading line and then the story.
                Assert.Equal("Dam gates opened" & vbLf & "Water was released downstream at noon.", File.ReadAllText(f).Replace(vbCr, "").Replace(vbLf & vbLf, vbLf).Trim())
            Finally
                File.Delete(f)
                CloseWriter()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Print_preview_shows_the_headings_and_story_over_the_pages()
        Using m As New Modals
            Dim w As frmtestvb = OpenWriter()
            Try
                w.text1.Enabled = True
                w.text1.Text = ""
                w.cmdPrintPrev.PerformClick()
                ' The empty story gives exactly one message and no preview.
                Assert.Equal(New String() {"There is no story in Editor"}, m.Texts.ToArray)
                m.Texts.Clear()
                ' 120 copies of the line make the story long enough to run over several pages.
                PlaceHeading(w, "Budget session", String.Join(vbLf, Enumerable.Repeat("The house meets for the budget session on Monday.", 120)))
                Dim pages As New List(Of Printing.PreviewPageInfo())
                m.OnPrint = Sub(d As Form)
                                ' The pages the preview shows, once painted (Mono's preview has a Print button that prints nothing).
                                Dim c As PrintPreviewControl = DirectCast(d, PrintPreviewDialog).PrintPreviewControl
                                ' Refresh makes the control lay out its pages before they are
                                ' read.
                                c.Refresh()
                                ' page_infos is a private field of Mono's PrintPreviewControl and
                                ' holds one entry for each page shown.
                                pages.Add(CType(GetType(PrintPreviewControl).GetField("page_infos", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(c), Printing.PreviewPageInfo()))
                                d.Close()
                            End Sub
                w.cmdPrintPrev.PerformClick()
                ' Ctrl+P (Quark Print Preview) opens the same preview.
                Call_(w, "Text1_KeyDown", w.text1, New KeyEventArgs(Keys.Control Or Keys.P))
                Assert.Equal(2, pages.Count)
                ' The long story fills at least 2 pages, and the upper bound keeps a runaway page
                ' count from passing.
                Assert.InRange(pages(0).Length, 2, 49)
                ' Both ways of opening the preview lay out the same number of pages.
                Assert.Equal(pages(0).Length, pages(1).Length)
            Finally
                CloseWriter()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Print_prints_the_roman_pane()
        Using m As New Modals
            Dim w As frmtestvb = OpenWriter()
            Try
                w.copypaste(1, "The Roman pane holds the English copy of the budget story for the agency desk and the web team.")
                ' OK is given on the print dialog, so the job really goes to the printer.
                m.OnPrint = Sub(d As Form) d.DialogResult = DialogResult.OK
                ' The time is taken before printing so that Printed looks only at PDFs written
                ' after it.
                Dim since As Date = Now
                w.cmdEPrint.PerformClick()
                ' The print dialog was the only window that came up.
                Assert.Equal(New String() {"Print"}, m.Texts.ToArray)
                Assert.Contains("The Roman pane holds the English copy of the budget story for the agency desk and the web team.", Printed(since, "The Roman pane"))
            Finally
                CloseWriter()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Ctrl_T_types_a_special_character_and_Ctrl_F_finds_in_the_story()
        Using m As New Modals
            Dim w As frmtestvb = OpenWriter()
            Try
                w.text1.Enabled = True
                w.text1.Text = "Price "
                ' The caret goes at index 6, the end of "Price ".
                w.text1.Select(6, 0)
                Call_(w, "Text1_KeyDown", w.text1, New KeyEventArgs(Keys.Control Or Keys.T))
                Application.DoEvents()
                ' SpcChar is shown without ShowDialog, so Tick leaves it alone and the test
                ' presses its button directly.
                Dim sc As SpcChar = Galvevo.My.MyProject.Forms.SpcChar
                Assert.True(sc.Visible)
                Press(sc.pnlChars.Controls.Cast(Of Button)().First(Function(b) b.Text = "₹"))
                sc.Close()
                Assert.Equal("Price ₹", w.text1.Text)

                w.text1.Text = "The river rose. The river fell."
                ' The caret is put at the start so that the search runs forward from the
                ' beginning.
                w.text1.Select(0, 0)
                Dim found As New List(Of String)
                m.OnForm = Sub(dlg)
                               Dim f As frmSearch = DirectCast(dlg, frmSearch)
                               f.txtFind.Text = "river"
                               Press(f.cmdFindNext)
                               ' The first "river" starts at 4, after "The ". The second starts at
                               ' 20: "The river rose. " is 16 characters, plus 4 for "The ".
                               found.Add(w.text1.SelectionStart & ":" & w.text1.SelectedText)
                               Press(f.cmdFindNext)
                               found.Add(w.text1.SelectionStart & ":" & w.text1.SelectedText)
                               f.txtFind.Text = "flood"
                               ' The failing search is posted so that it runs inside the dialog's
                               ' loop; its "Cannot find" message box is then answered by Tick.
                               f.BeginInvoke(New Action(Sub()
                                                            Press(f.cmdFindNext)
                                                            Press(f.cmdClose)
                                                        End Sub))
                           End Sub
                ' Ctrl+F opens frmSearch modally, and the callback above drives it.
                Call_(w, "Text1_KeyDown", w.text1, New KeyEventArgs(Keys.Control Or Keys.F))
                Assert.Equal(New String() {"4:river", "20:river"}, found.ToArray)
                Assert.Contains("Cannot find ""flood""", m.Texts)
            Finally
                CloseWriter()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub F4_counts_words_and_columns_follow_Combo3()
        Using m As New Modals
            Dim w As frmtestvb = OpenWriter()
            Try
                w.text1.Enabled = True
                ' The double space and the line end each separate words: four words, and 14 + 1 +
                ' 4 = 19 characters.
                w.text1.Text = "one two  three" & vbLf & "four"
                ' The first 7 characters are "one two", the two selected words.
                w.text1.Select(0, 7)
                Call_(w, "Text1_KeyDown", w.text1, New KeyEventArgs(Keys.F4))
                Assert.Equal(1, m.Texts.Count)
                ' StartsWith is used because the message goes on past the selected-word count.
                Assert.StartsWith("Total Word :4" & vbNewLine & "Total Character :19" & vbNewLine & "Total Selected Word :2", m.Texts(0))
                ' Columns: Combo3 sets txtCols, and the end column follows it.
                w.Combo3.SelectedItem = "4"
                Assert.Equal("4", w.txtCols.Text)
                Assert.Equal("4", w.txtColEnd.Text)
                ' A start column of 4 does not hold with 4 columns; the box comes back as 1.
                w.txtColStart.Text = "4"
                Assert.Equal("1", w.txtColStart.Text)
            Finally
                CloseWriter()
            End Try
        End Using
    End Sub
    <Fact>
    Public Sub Font_size_menu_sizes_the_story_and_leaves_the_caret_where_it_was()
        Using m As New Modals
            Dim w As frmtestvb = OpenWriter()
            Try
                w.text1.Enabled = True
                w.text1.Text = "one two three"
                ' The caret sits at 4 with no selection, and the menu must leave it there.
                w.text1.Select(4, 0)
                w.mnu14.PerformClick()
                Assert.Equal({4, 0}, {w.text1.SelectionStart, w.text1.SelectionLength})
                w.text1.Select(0, w.text1.TextLength)
                ' The font size is a Single, so the literal 14.0! is used to compare like with
                ' like.
                Assert.Equal(14.0!, w.text1.SelectionFont.Size)
                Assert.Empty(m.Texts)
            Finally
                CloseWriter()
            End Try
        End Using
    End Sub
    <Fact>
    Public Sub Local_Open_puts_a_rich_text_story_file_into_the_story_box()
        Dim f As String = Path.Combine(Path.GetTempPath(), "writer-test-local.rtf")
        ' The file is saved by a RichTextBox, so it is real rich text that the open has to read.
        Using r As New RichTextBox
            r.Text = "Ferry service resumes after the storm."
            r.SaveFile(f, RichTextBoxStreamType.RichText)
        End Using
        Using m As New Modals
            Dim w As frmtestvb = OpenWriter()
            Try
                Assert.False(w.text1.Enabled)
                ' The open dialog belongs to galvevorich's default instance, not to the Writer.
                m.OnFile = Sub() AnswerFile(Galvevo.My.MyProject.Forms.galvevorich.ofd, f)
                w.cmdLocalOpen.PerformClick()
                Assert.Equal("Ferry service resumes after the storm.", w.text1.Text.Trim())
                Assert.True(w.text1.Enabled)
            Finally
                File.Delete(f)
                CloseWriter()
            End Try
        End Using
    End Sub
    <Fact>
    Public Sub Pages_assigned_in_the_parameters_are_placed_by_Submit()
        Using m As New Modals
            Dim w As frmtestvb = OpenWriter()
            Try
                PlaceHeading(w, "Ward elections", "Polling for the ward elections ends at five.")
                Dim seen As New List(Of String)
                m.OnForm = Sub(dlg)
                               Dim p As frmSaveParam = DirectCast(dlg, frmSaveParam)
                               ' The first entry records whether Frame1 shows, then the number of
                               ' editions, then the number of pages, before anything is chosen.
                               seen.Add(p.Frame1.Visible & " " & p.ListView2.Items.Count & " " & p.ListView1.Items.Count)
                               ' The edition, double-clicked, lists its pages; page 3 is checked there.
                               Dim ed As ListViewItem = p.ListView2.Items(0)
                               seen.Add(ed.Text & "|" & ed.SubItems(1).Text)
                               ' The edition is marked focused, as a real double-click would leave
                               ' it, before the handler runs.
                               ed.Focused = True
                               Call_(p, "ListView2_DoubleClick", p.ListView2, EventArgs.Empty)
                               ' The third row of the edition's page list is page 3.
                               Dim pg As ListViewItem = p.ListView5.Items(2)
                               seen.Add(String.Join("|", pg.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(x) x.Text)))
                               pg.Checked = True
                               ' Checking the page in ListView5 also checks it in ListView1, which
                               ' is read here.
                               seen.Add(String.Join(",", p.ListView1.CheckedItems.Cast(Of ListViewItem).Select(Function(x) x.Text)))
                               p.lstCategory.SelectedItem = "City"
                               p.txtSlug.Text = "writer-test-wards"
                               ' A click on the checked page in the page list asks its priority (frmPage).
                               p.Option2.Checked = True
                               Dim row As ListViewItem = p.ListView1.CheckedItems(0)
                               ' The parameters dialog stays open under it: only frmPage is answered.
                               Dim answer As Action(Of Form) = Nothing
                               answer = Sub(f)
                                            If TypeOf f Is frmPage Then
                                                f.BeginInvoke(New Action(Sub() Press(DirectCast(f, frmPage).cmdHigh)))
                                            Else
                                                m.OnForm = answer
                                            End If
                                        End Sub
                               m.OnForm = answer
                               ' The item click is posted so that it runs inside the parameters
                               ' dialog's loop, after this callback has returned.
                               p.BeginInvoke(New Action(Sub()
                                                            Call_(p, "ListView1_ItemClick", row)
                                                            ' The page row's third column now shows the priority
                                                            ' chosen in frmPage.
                                                            seen.Add(row.SubItems(2).Text)
                                                            p.cmdSave.PerformClick()
                                                        End Sub))
                           End Sub
                w.cmdsave2.PerformClick()
                ' In order, the entries are: the state before any choice, the edition row, the
                ' page row, the checked page, and the priority after frmPage.
                Assert.Equal(New String() {"True 1 12", "City Edition|Low", "3|3|City Edition|Page3|Low", "3", "High"}, seen.ToArray)
                Dim code As String = conn.getqueryresult("select storycode from storyinfo where slug=@p0", "writer-test-wards").Tables(0).Rows(0)(0).ToString
                Try
                    Dim t As DataTable = conn.getqueryresult("select edsupcode,pageno,priority,versioncode from storypageassignmentdetails where storycode=@p0", code).Tables(0)
                    Assert.Equal(1, t.Rows.Count)
                    ' One assignment is expected: edition code "1", page "3", priority High, for
                    ' version 1 of the story.
                    Assert.Equal(New Object() {"1", "3", "High", 1}, t.Rows(0).ItemArray)
                Finally
                    ' Besides the tables Submit writes to, the page assignment rows are deleted
                    ' too.
                    For Each tbl As String In {"storyinfo", "storycategories", "storysubcategories", "storypageassignmentdetails", "wordcount", "storylog"}
                        conn.getqueryresult("delete from " & tbl & " where storycode=@p0", code)
                    Next
                End Try
            Finally
                CloseWriter()
            End Try
        End Using
    End Sub
End Class
