' Tests the story editor end to end on seeded stories. Each test first puts its story back with
' Reset, then logs in and opens the story by double-clicking its heading in the main window's
' grid, waiting until Timer2 has loaded it. It then drives toolbar and menu items and checks the
' editor's controls, the storyinfo columns read back with Latest, and the files written. Modals
' answers the message boxes and dialogs that appear and records their texts for assertions. Each
' test ends in Finally with CloseAll and another Reset, so locks in employeework and added
' versions never reach the next test.
Imports System.IO
Imports System.Reflection
Imports System.Drawing

''' <summary>
''' The story editor on its own seeded stories (db/seed.sql): opened the way the story grid
''' opens it (a double-click on the heading), then each job through the handler the user triggers.
''' </summary>
Public Class EditorTests

    ''' <summary>
    ''' Runs once, before the first test: settings are loaded before any form reads them, and
    ''' Watchdog is started alongside.
    ''' </summary>
    Shared Sub New()
        Module1.LoadSettings()
        Watchdog.Start()
    End Sub

    Private Shared Function Count(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        ' Returns the first column of the first row as an Integer; it is used for count(*) and for
        ' single values such as wordcount.
        Return CInt(Module1.conn.getqueryresult(sql, values).Tables(0).Rows(0)(0))
    End Function

    ' Back to the seeded state: the seeded versions only, not assigned, nobody working on it.
    Private Shared Sub Reset(ByVal code As String, ByVal versions As Integer, ByVal assigned As String)
        ' Example: Reset("C-1-8801", 1, "N") deletes every version above 1, sets assigned to N and
        ' removes every lock row. The story is then unassigned and free, as in the seed.
        Module1.conn.getqueryresult("delete from storyinfo where storycode=@p0 and version>@p1", code, versions)
        Module1.conn.getqueryresult("update storyinfo set assigned=@p1 where storycode=@p0", code, assigned)
        Module1.conn.getqueryresult("delete from employeework where storycode=@p0", code)
    End Sub

    ' The main window on the basket (tab caption), as after the login.
    Private Shared Function MainWindow(ByVal basket As String) As Deskinchargeform
        Dim f As Deskinchargeform = Galvevo.My.MyProject.Forms.Deskinchargeform
        f.Show()
        Application.DoEvents()
        ' Select_CustTabStory gives the index of the tab captioned basket. The index is applied
        ' only when that tab is not already selected, and the DoEvents after it lets the grid fill
        ' for the basket.
        Dim i As Integer = Module1.Select_CustTabStory(f.CustTabStory, basket)
        If f.CustTabStory.SelectedIndex <> i Then f.CustTabStory.SelectedIndex = i
        Application.DoEvents()
        Return f
    End Function

    ' Double-clicks the story's heading cell in the grid of the main window.
    Private Shared Sub DoubleClickHeading(ByVal f As Deskinchargeform, ByVal code As String)
        ' First throws when the story is not in the basket's grid, so a wrong basket fails here,
        ' at the lookup.
        Dim row As DataGridViewRow = f.DataGridViewStory.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("StoryCode").Value) = code)
        ' CurrentCell is set first, so a handler that reads the current row sees this story.
        f.DataGridViewStory.CurrentCell = row.Cells("Heading")
        ' The grid's double-click handler is called through Invoke with the heading cell's column
        ' and row, the same arguments a real double-click would pass.
        Invoke(f, "DataGridViewStory_CellDoubleClick", f.DataGridViewStory, New DataGridViewCellEventArgs(row.Cells("Heading").ColumnIndex, row.Index))
    End Sub

    ' The editor the double-click opened, once its first Timer2 tick has loaded the story.
    Private Shared Function Loaded() As editor
        Dim ed As editor = Module1.edit
        Dim until As Date = Now.AddSeconds(10)
        ' Pumps messages until Timer2 has turned itself off, giving up after 10 seconds, so a
        ' stuck load ends in failed assertions instead of a hang.
        Do While ed.Timer2.Enabled And Now < until
            Application.DoEvents()
        Loop
        Return ed
    End Function

    ' Logs in as admin and opens the story from the basket of the main window.
    Private Shared Function OpenStory(ByVal code As String, ByVal basket As String) As editor
        Login()
        ' Cleared first, so the NotNull check proves that this double-click opened an editor and
        ' not one left from before.
        Module1.edit = Nothing
        ' The main window's own messages (picture preview of the selected row) are answered too.
        Using m As New Modals
            DoubleClickHeading(MainWindow(basket), code)
            Assert.NotNull(Module1.edit)
            ' Returning inside the Using block still disposes Modals after Loaded has run, so
            ' boxes shown while the story loads are answered too.
            Return Loaded()
        End Using
    End Function

    ' Closes every editor without saving, then the main window (disposed: closing it ends the session).
    Private Shared Sub CloseAll()
        ' Closing MDIEDITOR closes its editors, and each of them may ask whether to save; No is
        ' the answer given.
        Using m As New Modals(DialogResult.No)
            Galvevo.My.MyProject.Forms.MDIEDITOR.Close()
        End Using
        ' Disposed rather than closed; the next MainWindow call then gets a fresh default
        ' instance.
        Galvevo.My.MyProject.Forms.Deskinchargeform.Dispose()
    End Sub

    <Fact>
    Public Sub Double_click_on_a_white_heading_in_the_Story_Assigner_opens_the_story_and_locks_it()
        ' Reset runs before and after the test, so a lock or an extra version left by an earlier
        ' failure cannot change what this test sees.
        Reset("C-1-8801", 1, "N")
        Try
            Dim ed As editor = OpenStory("C-1-8801", "Story Assigner")
            ' The editor's caption is "Editor-" followed by the story code, and the editor is a
            ' child of MDIEDITOR.
            Assert.Equal("Editor-C-1-8801", ed.Text)
            Assert.Same(Galvevo.My.MyProject.Forms.MDIEDITOR, ed.MdiParent)
            Assert.Equal("Bus fares to go up from next month", ed.txttopheading.Text)
            Assert.Contains("Monthly passes", ed.txtstory.Text)
            Assert.Contains("Total Left Words {", ed.lblleftword.Text)
            ' Opening the story writes one employeework row for E001; that row is the lock another
            ' test sees as "being used by" someone.
            Assert.Equal(1, Count("select count(*) from employeework where storycode='C-1-8801' and empcode='E001'"))
        Finally
            CloseAll()
            Reset("C-1-8801", 1, "N")
        End Try
    End Sub

    <Fact>
    Public Sub Double_click_on_a_coloured_heading_in_the_Story_Assigner_is_refused()
        Login()
        Module1.edit = Nothing
        Using m As New Modals
            Dim f As Deskinchargeform = MainWindow("Story Assigner")
            Try
                ' C-1-5263 is submitted (yellow): the desk opens it from another basket.
                DoubleClickHeading(f, "C-1-5263")
                ' Texts keeps every text shown, so the refusal is checked as the last one, after
                ' any message from the main window.
                Assert.Equal("You can not edit this story in the Story Assigner", m.Texts.Last())
                ' The refusal leaves Module1.edit empty, meaning no editor was created.
                Assert.Null(Module1.edit)
            Finally
                f.Dispose()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub A_story_open_by_another_user_is_not_opened()
        Reset("C-1-8803", 1, "Y")
        ' A lock row for E002 makes the story look open elsewhere; the refusal message that
        ' follows names that employee.
        Module1.conn.getqueryresult("insert into employeework (storycode,empcode) values ('C-1-8803','E002')")
        Login()
        Module1.edit = Nothing
        Using m As New Modals
            Dim f As Deskinchargeform = MainWindow("My Basket")
            Try
                DoubleClickHeading(f, "C-1-8803")
                Assert.StartsWith("This story is already being used by Priya", m.Texts.Last())
                Assert.Null(Module1.edit)
            Finally
                f.Dispose()
                ' Reset removes the inserted lock, along with any added versions.
                Reset("C-1-8803", 1, "Y")
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Save_writes_a_TempSave_version_with_the_edited_text()
        Reset("C-1-8801", 1, "N")
        ' A non-zero depth is set, so the test can check that the save copies it into the new
        ' version instead of resetting it.
        Module1.conn.getqueryresult("update storyinfo set depth='5' where storycode='C-1-8801'")
        Try
            Dim ed As editor = OpenStory("C-1-8801", "Story Assigner")
            ed.txtstory.AppendText(vbLf & "Students get half fare.")
            ed.cmdsave.PerformClick()
            ' The save adds a storyinfo version with status TempSave, the appended sentence and
            ' assigned Y.
            Assert.Equal("TempSave", Latest("C-1-8801", "status"))
            Assert.Contains("Students get half fare.", Latest("C-1-8801", "story"))
            Assert.Equal("Y", Latest("C-1-8801", "assigned"))
            ' The seeded text has 20 words and the appended sentence 4, so wordcount holds 24.
            Assert.Equal(24, Count("select wordcount from wordcount where storycode='C-1-8801'"))
            ' The story's depth is kept.
            Assert.Equal("5", Latest("C-1-8801", "depth"))
        Finally
            CloseAll()
            Module1.conn.getqueryresult("update storyinfo set depth='0' where storycode='C-1-8801'")
            Reset("C-1-8801", 1, "N")
        End Try
    End Sub

    <Fact>
    Public Sub Save_in_place_keeps_an_apostrophe_in_the_story()
        Reset("C-1-8803", 1, "Y")
        Try
            Dim ed As editor = OpenStory("C-1-8803", "My Basket")
            ' Apostrophes are put into both the story and the heading; they are characters that
            ' SQL text has to escape.
            ed.txtstory.Text = "The mayor's office moved on Tuesday. Visitors' passes are issued at the gate."
            ed.txttopheading.Text = "Mayor's office moves"
            Using m As New Modals
                ed.cmdsave.PerformClick()
                ' An empty Texts means the save raised no message box.
                Assert.Empty(m.Texts)
            End Using
            ' In My Basket the save changes the one existing version instead of adding another, so
            ' the count stays at 1.
            Assert.Equal(1, Count("select count(*) from storyinfo where storycode='C-1-8803'"))
            Assert.Contains("Visitors' passes", Latest("C-1-8803", "story"))
            Assert.Equal("Mayor's office moves", Latest("C-1-8803", "heading"))
        Finally
            CloseAll()
            ' The seeded heading and story are written back with their quotes doubled, as SQL text
            ' needs, and the layout is emptied.
            Module1.conn.getqueryresult("update storyinfo set heading='Mayor''s office moves to the new civic centre', story='The mayor''s office moved to the new civic centre on Tuesday.', styfile='' where storycode='C-1-8803'")
            Reset("C-1-8803", 1, "Y")
        End Try
    End Sub

    <Fact>
    Public Sub Save_refuses_an_empty_story_an_empty_heading_and_a_banned_word()
        Reset("C-1-8801", 1, "N")
        Try
            Dim ed As editor = OpenStory("C-1-8801", "Story Assigner")
            Dim versions As Integer = Count("select count(*) from storyinfo where storycode='C-1-8801'")
            Dim story As String = ed.txtstory.Text
            Using m As New Modals
                ' Three saves, each of which must be refused: with no story, then with no heading,
                ' then with a banned word. Texts shows the checks are made in that order and that
                ' each one stops the save.
                ed.txtstory.Text = ""
                ed.cmdsave.PerformClick()
                ed.txtstory.Text = story
                ed.txttopheading.Text = ""
                ed.cmdsave.PerformClick()
                ed.txttopheading.Text = "Bus fares to go up"
                ed.txtstory.Text = story & vbLf & "A bloody row broke out at the depot."
                ed.cmdsave.PerformClick()
                Assert.Equal({"Please make story", "Plaeas make heading to save story", "The word bloody is a banned word.Please remove it."}, m.Texts)
            End Using
            ' None of the refused saves added a version.
            Assert.Equal(versions, Count("select count(*) from storyinfo where storycode='C-1-8801'"))
        Finally
            CloseAll()
            Reset("C-1-8801", 1, "N")
        End Try
    End Sub

    <Fact>
    Public Sub Closing_asks_to_save_and_unlocks_the_story_Cancel_keeps_it_open()
        Reset("C-1-8801", 1, "N")
        Try
            Dim ed As editor = OpenStory("C-1-8801", "Story Assigner")
            ' The first save leaves the story saved; the key press after it marks the story
            ' unsaved again.
            ed.cmdsave.PerformClick()
            ' A key typed after the save makes the story unsaved again.
            Invoke(ed, "txtstory_KeyPress", ed.txtstory, New KeyPressEventArgs("."c))
            ed.txtstory.AppendText(" Fares rise.")
            ' Cancel on the save question must keep the editor open and unsaved.
            Using m As New Modals(DialogResult.Cancel)
                ed.Close()
                Assert.Equal({"Do you want to save file?"}, m.Texts)
            End Using
            Assert.False(ed.IsDisposed)
            Using m As New Modals(DialogResult.Yes)
                ' The Exit item asks the same question; Yes saves the text and closes the editor.
                Invoke(ed, "ExitToolStripMenuItem_Click", ed, EventArgs.Empty)
            End Using
            Assert.True(ed.IsDisposed)
            ' The last editor closes the MDI window.
            Assert.False(Galvevo.My.MyProject.Forms.MDIEDITOR.Visible)
            Assert.Contains("Fares rise.", Latest("C-1-8801", "story"))
            ' Closing removes the lock row.
            Assert.Equal(0, Count("select count(*) from employeework where storycode='C-1-8801'"))
        Finally
            CloseAll()
            Reset("C-1-8801", 1, "N")
        End Try
    End Sub

    <Fact>
    Public Sub Submit_from_the_editor_adds_a_Submit_version()
        Reset("C-1-8803", 1, "Y")
        Try
            Dim ed As editor = OpenStory("C-1-8803", "My Basket")
            ' Submit shows the Submit default instance with the story's code, and Chlocalsave's
            ' Tag holds the story text.
            ed.cmdsubmit.PerformClick()
            Dim s As Submit = Galvevo.My.MyProject.Forms.Submit
            Assert.Equal("C-1-8803", s.txthedden.Text)
            Assert.Equal("Story: C-1-8803", s.lblstory.Text)
            Assert.Contains("civic centre on Tuesday", CStr(s.Chlocalsave.Tag))
            ' SubmitStory is called directly instead of through a button; it returns True and the
            ' newest version has status Submit.
            Assert.True(s.SubmitStory())
            s.Close()
            Assert.Equal("Submit", Latest("C-1-8803", "status"))
        Finally
            CloseAll()
            Reset("C-1-8803", 1, "Y")
        End Try
    End Sub

    <Fact>
    Public Sub English_spell_check_offers_suggestions_and_changes_the_word()
        Reset("C-1-8801", 1, "N")
        Try
            Dim ed As editor = OpenStory("C-1-8801", "Story Assigner")
            ed.txtstory.Text = "The city councl met on Monday."
            Dim asked As New List(Of String)
            Using m As New Modals
                ' OnForm runs for each dialog Modals meets, here the spelling form. It records the
                ' word being asked about, puts the first suggestion in Change To and clicks
                ' Change.
                m.OnForm = Sub(f As Form)
                               Dim s As frmspellnew = DirectCast(f, frmspellnew)
                               asked.Add(s.txtword.Text)
                               s.txtChangeTo.Text = s.lstSuggestion.Items(0).ToString
                               s.btnchange.PerformClick()
                           End Sub
                ed.TSspellCheck.PerformClick()
            End Using
            ' Only the misspelt word is asked about; the rest of the sentence passes the check.
            Assert.Equal({"councl"}, asked)
            Assert.Equal("The city council met on Monday.", ed.txtstory.Text)
            ' The story box is enabled again once the check is over.
            Assert.True(ed.txtstory.Enabled)
        Finally
            CloseAll()
            Reset("C-1-8801", 1, "N")
        End Try
    End Sub

    <Fact>
    Public Sub English_spell_check_ignore_all_skips_the_word_and_stops_at_the_next()
        Reset("C-1-8801", 1, "N")
        Try
            Dim ed As editor = OpenStory("C-1-8801", "Story Assigner")
            ed.txtstory.Text = "The councl met and the councl agreed with the mayr today."
            Dim asked As New List(Of String)
            Using m As New Modals
                m.OnForm = Sub(f As Form)
                               Dim s As frmspellnew = DirectCast(f, frmspellnew)
                               asked.Add(s.txtword.Text)
                               ' Ignore All also skips the second occurrence of the same word, so
                               ' the next stop is the other misspelling.
                               s.btnIgnoreAll.PerformClick()
                           End Sub
                ed.TSspellCheck.PerformClick()
            End Using
            Assert.Equal({"councl", "mayr"}, asked)
            Assert.True(ed.txtstory.Enabled)
        Finally
            CloseAll()
            Reset("C-1-8801", 1, "N")
        End Try
    End Sub

    <Fact>
    Public Sub Spell_check_of_an_empty_story_gives_a_message()
        Reset("C-1-8801", 1, "N")
        Try
            Dim ed As editor = OpenStory("C-1-8801", "Story Assigner")
            ed.txtstory.Text = ""
            Using m As New Modals
                ed.TSspellCheck.PerformClick()
                ' Only the message appears; no spelling form opens for an empty story.
                Assert.Equal({"No Story on Editor"}, m.Texts)
            End Using
        Finally
            CloseAll()
            Reset("C-1-8801", 1, "N")
        End Try
    End Sub

    <Fact>
    Public Sub Hindi_spell_check_stops_on_the_first_word_missing_from_the_dictionary()
        Reset("C-1-8802", 2, "Y")
        Dim dict As String = Path.Combine(Application.StartupPath, "dicthindi1.txt")
        ' The existing dictionary file is kept and written back in Finally, because other tests
        ' and the editor read the same file.
        Dim had As Boolean = File.Exists(dict)
        Dim old As String = If(had, File.ReadAllText(dict), "")
        Try
            ' The dictionary that Admin > Add Words > Generate writes: one word a line.
            File.WriteAllText(dict, vbCrLf & String.Join(vbCrLf, {"बाढ़", "की", "छुट्टियों", "के", "बाद", "सभी", "स्कूल"}) & vbCrLf)
            Dim ed As editor = OpenStory("C-1-8802", "My Basket")
            ' This story opens in the regional font, which is what makes the Hindi checker open
            ' instead of the English one.
            Assert.Equal(Module1.regionalfont, ed.txtstory.Font.Name)
            ed.TSspellCheck.PerformClick()
            Dim s As frmspellcheck = Galvevo.My.MyProject.Forms.frmspellcheck
            ' The first word of the story that is not in the seven-word list is shown in the
            ' checker and selected in the story.
            Assert.Equal("सरकारी", s.TxtWordto.Text)
            Assert.Equal("सरकारी", ed.txtstory.SelectedText)
            s.Close()
        Finally
            If had Then File.WriteAllText(dict, old) Else File.Delete(dict)
            CloseAll()
            Reset("C-1-8802", 2, "Y")
        End Try
    End Sub

    <Fact>
    Public Sub Roman_button_shows_the_English_first_version_beside_the_story()
        Reset("C-1-8802", 2, "Y")
        Try
            Dim ed As editor = OpenStory("C-1-8802", "My Basket")
            ' The panel for the English version starts collapsed, and the Roman button toggles it.
            Assert.True(ed.splitStoryBothLang.Panel1Collapsed)
            ed.ToolStripbtnRoman.PerformClick()
            Assert.False(ed.splitStoryBothLang.Panel1Collapsed)
            ' The English text is that of version 1, the first of the two seeded versions.
            Assert.Equal("All government schools will reopen on Monday after the flood holidays.", ed.txtRomanStory.Text)
            ed.ToolStripbtnRoman.PerformClick()
            Assert.True(ed.splitStoryBothLang.Panel1Collapsed)
        Finally
            CloseAll()
            Reset("C-1-8802", 2, "Y")
        End Try
    End Sub

    <Fact>
    Public Sub Print_prints_the_headings_and_the_hindi_story()
        Reset("C-1-8802", 2, "Y")
        Try
            Dim ed As editor = OpenStory("C-1-8802", "My Basket")
            ' since is taken just before the click and handed to Printed, so only output newer
            ' than this print is read.
            Dim since As Date = Now
            ' PrintOK answers the print dialog with OK; the dialog is recorded as "Print".
            Using m As New Modals With {.PrintOK = True}
                ed.ToolStripPrint.PerformClick()
                Assert.Equal({"Print"}, m.Texts)
            End Using
            ' pdftotext reads the plain Devanagari syllables back, not every conjunct.
            Assert.Matches("Print By Anil Mehta Heading .*सोमवार से.* Story .*की .*के बाद ", Printed(since, " के बाद "))
        Finally
            CloseAll()
            Reset("C-1-8802", 2, "Y")
        End Try
    End Sub

    <Fact>
    Public Sub Typing_updates_the_counts_and_the_words_left()
        Reset("C-1-8801", 1, "N")
        Try
            Dim ed As editor = OpenStory("C-1-8801", "Story Assigner")
            ' A word counts once the space after it is typed.
            ed.txtstory.Text = "one two three "
            ' Three words from a limit of 100 leave 97. The 14 characters are "one", "two" and
            ' "three" plus three spaces.
            Assert.Equal("Total Left Words {97}", ed.lblleftword.Text.Trim)
            Assert.Contains("Total Char {14}", ed.chartool.Text)
        Finally
            CloseAll()
            Reset("C-1-8801", 1, "N")
        End Try
    End Sub

    <Fact>
    Public Sub Referred_words_are_taken_from_the_editor_whose_menu_was_used()
        Reset("C-1-8801", 1, "N")
        Reset("C-1-8803", 1, "Y")
        Try
            Dim first As editor = OpenStory("C-1-8801", "Story Assigner")
            Dim second As editor = OpenStory("C-1-8803", "My Basket")
            ' Opening the second story made it Module1.edit. The handler of the first editor's
            ' item must make the first editor current again, which the Same check proves, and its
            ' word is the three letters selected there.
            first.txtstory.Select(0, 3)
            Invoke(first, "ReferredWordToolStripMenuItem_Click", first, EventArgs.Empty)
            Dim r As Frmrefrence = Galvevo.My.MyProject.Forms.Frmrefrence
            Assert.Same(first, Module1.edit)
            Assert.Equal("The", r.txtword.Text)
            r.Close()
        Finally
            CloseAll()
            Reset("C-1-8801", 1, "N")
            Reset("C-1-8803", 1, "Y")
        End Try
    End Sub

    <Fact>
    Public Sub Sharing_needs_a_selection_and_Twitter_at_most_140_characters()
        Reset("C-1-8801", 1, "N")
        Try
            Dim ed As editor = OpenStory("C-1-8801", "Story Assigner")
            ' The share button is enabled once the story is open.
            Assert.True(ed.ToolStripButton6.Enabled)
            Using m As New Modals
                ' An empty selection gives the first message. Doubling the story and selecting all
                ' of it goes past 140 characters and gives the second.
                ed.txtstory.Select(0, 0)
                ed.ToolStripButton6.PerformClick()
                ed.txtstory.Text = ed.txtstory.Text & " " & ed.txtstory.Text
                ed.txtstory.SelectAll()
                ed.ToolStripButton6.PerformClick()
                Assert.Equal({"Please select matter", "You can select only 140 character"}, m.Texts)
            End Using
        Finally
            CloseAll()
            Reset("C-1-8801", 1, "N")
        End Try
    End Sub

    <Fact>
    Public Sub Bold_italic_and_centre_apply_to_the_selection()
        Reset("C-1-8801", 1, "N")
        Try
            Dim ed As editor = OpenStory("C-1-8801", "Story Assigner")
            ' Selects five characters from index 4, the way a mouse drag would.
            DragSelect(ed.txtstory, 4, 5)
            ed.Bold.PerformClick()
            ed.Itelic.PerformClick()
            ' The same range is selected again, so SelectionFont reports the formatted text.
            ed.txtstory.Select(4, 5)
            Assert.True(ed.txtstory.SelectionFont.Bold And ed.txtstory.SelectionFont.Italic)
            ed.CenterAllignmentToolStripMenuItem.PerformClick()
            Assert.Equal(HorizontalAlignment.Center, ed.txtstory.SelectionAlignment)
            ' The first three characters stay plain, so the formatting reached only the selection.
            ed.txtstory.Select(0, 3)
            Assert.False(ed.txtstory.SelectionFont.Bold)
            ' A colour picked and then cancelled leaves the selection's colour.
            Dim before As Color = ed.txtstory.SelectionColor
            ' cd is the colour dialog. Red is put in it, but Modals cancels the dialog, so the red
            ' must not be applied.
            ed.cd.Color = Color.Red
            Using m As New Modals
                ed.ToolStripButton5.PerformClick()
            End Using
            ed.txtstory.Select(0, 3)
            Assert.Equal(before.ToArgb, ed.txtstory.SelectionColor.ToArgb)
            ' A bold run that reaches the end of the story is bold again when the saved story is
            ' opened.
            ed.txtstory.Select(ed.txtstory.TextLength - 6, 6)
            ed.Bold.PerformClick()
            ' After this save the story is assigned (see the TempSave test), which is why it is
            ' reopened from My Basket and not the Story Assigner.
            ed.cmdsave.PerformClick()
            CloseAll()
            ed = OpenStory("C-1-8801", "My Basket")
            ed.txtstory.Select(ed.txtstory.TextLength - 6, 6)
            Assert.True(ed.txtstory.SelectionFont IsNot Nothing AndAlso ed.txtstory.SelectionFont.Bold, ed.txtstory.Text)
        Finally
            CloseAll()
            Reset("C-1-8801", 1, "N")
        End Try
    End Sub

    <Fact>
    Public Sub Format_font_sets_the_font_of_the_story_that_had_the_focus()
        Reset("C-1-8801", 1, "N")
        Try
            Dim ed As editor = OpenStory("C-1-8801", "Story Assigner")
            ed.txtstory.Focus()
            ed.txtstory.Select(0, 0)
            ' Fnd is the font dialog; size 20 is preset, so answering OK applies that size to the
            ' story.
            ed.Fnd.Font = New Font(ed.txtstory.Font.Name, 20)
            ' The font dialog is answered OK (Modals would cancel it).
            Using t As New Timer With {.Interval = 50, .Enabled = True}
                ' The timer sets DialogResult OK on any modal form, which ends the font dialog's
                ' ShowDialog with OK.
                AddHandler t.Tick, Sub() Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList().ForEach(Sub(x) x.DialogResult = DialogResult.OK)
                ed.FontToolStripMenuItem1.PerformClick()
            End Using
            Assert.Equal(20.0!, ed.txtstory.Font.Size)
            ' A new choice in the dialog's next use frees the dialog's font; the story's stays drawable.
            GetType(FontDialog).GetMethod("UpdateExamplePanel", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ed.Fnd, Nothing)
            ' MeasureString must still work with the story's font after the dialog's example panel
            ' has been refreshed; a positive width shows that it does.
            Assert.True(ed.txtstory.CreateGraphics().MeasureString("x", ed.txtstory.Font).Width > 0)
        Finally
            CloseAll()
            Reset("C-1-8801", 1, "N")
        End Try
    End Sub

    <Fact>
    Public Sub Collapse_narrows_the_story_and_Expand_gives_its_width_back()
        Reset("C-1-8801", 1, "N")
        Try
            Dim ed As editor = OpenStory("C-1-8801", "Story Assigner")
            Dim width As Integer = ed.txtstory.Width
            ed.btnexpend.PerformClick()
            Assert.Equal("Expand", ed.btnexpend.Text)
            ' Collapse sets a width near 500 and renames the button Expand; Expand restores the
            ' exact width measured before.
            Assert.InRange(ed.txtstory.Width, 490, 510)
            ed.btnexpend.PerformClick()
            Assert.Equal("Collapse", ed.btnexpend.Text)
            Assert.Equal(width, ed.txtstory.Width)
        Finally
            CloseAll()
            Reset("C-1-8801", 1, "N")
        End Try
    End Sub

    <Fact>
    Public Sub Replace_all_changes_every_match_in_the_story_of_the_editor_it_came_from()
        Reset("C-1-8801", 1, "N")
        Reset("C-1-8803", 1, "Y")
        Try
            Dim first As editor = OpenStory("C-1-8801", "Story Assigner")
            Dim second As editor = OpenStory("C-1-8803", "My Basket")
            ' Only the first editor has this text; the second editor's story must not change.
            first.txtstory.Text = "Bus fares rise. Bus passes stay."
            ' Replace opens the frmReplace default instance with Replace All visible, unlike Find,
            ' where it is hidden.
            first.ReplaceToolStripMenuItem.PerformClick()
            Dim r As frmReplace = Galvevo.My.MyProject.Forms.frmReplace
            Assert.True(r.btnReplaceAll.Visible)
            r.txtFind.Text = "Bus"
            r.txtReplace.Text = "Metro"
            Using m As New Modals
                r.btnReplaceAll.PerformClick()
                ' Both matches are replaced, and the message gives their count.
                Assert.Equal({"2 occurrence(s) replaced"}, m.Texts)
            End Using
            r.Close()
            Assert.Equal("Metro fares rise. Metro passes stay.", first.txtstory.Text)
            Assert.DoesNotContain("Metro", second.txtstory.Text)
        Finally
            CloseAll()
            Reset("C-1-8801", 1, "N")
            Reset("C-1-8803", 1, "Y")
        End Try
    End Sub

    <Fact>
    Public Sub A_selection_moves_into_a_sub_heading_box_whose_size_is_saved()
        Reset("C-1-8801", 1, "N")
        Try
            Dim ed As editor = OpenStory("C-1-8801", "Story Assigner")
            Using m As New Modals
                ed.txtstory.Select(0, 0)
                ' Setting SelectedItem raises the style box's change handler, which refuses to
                ' work without selected text.
                ed.ToolStripComboBox2.SelectedItem = "Sub Heading"
                Assert.Equal({"Please select some text"}, m.Texts)
            End Using
            ' The user clicks into the story to select the text, which clears the style box.
            Invoke(ed, "txtstory_Click", ed.txtstory, EventArgs.Empty)
            ' Selects the first sentence, up to and including its first full stop.
            ed.txtstory.Select(0, ed.txtstory.Text.IndexOf("."c) + 1)
            ed.ToolStripComboBox2.SelectedItem = "Sub Heading"
            ' Single fails unless exactly one box named txtsubheading was created; the sentence
            ' moved into it and left the story.
            Dim box As Control = ed.Controls.Find("txtsubheading", True).Single()
            Assert.StartsWith("The transport corporation", box.Text)
            Assert.StartsWith("Monthly passes", ed.txtstory.Text.TrimStart())
            ' This item's text is a font size. It goes into the label and, after the save, into
            ' sub_head_fsize.
            ed.ToolStripMenuItem28.PerformClick()
            Assert.Equal("Sub Heading-" & ed.ToolStripMenuItem28.Text, ed.Controls.Find("Lbl_Sub Heading", True).Single().Text)
            ed.cmdsave.PerformClick()
            Assert.Equal(ed.ToolStripMenuItem28.Text, Module1.sub_head_fsize)
            ' The layout saved in styfile holds the sub heading's text.
            Assert.Contains("The transport corporation", Latest("C-1-8801", "styfile"))
        Finally
            CloseAll()
            Reset("C-1-8801", 1, "N")
        End Try
    End Sub

    <Fact>
    Public Sub Hindi_menu_sets_the_regional_font_and_Ctrl_T_swaps_the_keyboard()
        Reset("C-1-8801", 1, "N")
        Try
            Dim ed As editor = OpenStory("C-1-8801", "Story Assigner")
            Assert.True(ed.EnglishToolStripMenuItem.Checked)
            ' Checking the Hindi Unicode item applies the regional font to the story.
            ed.HindiUniToolStripMenuItem.Checked = True
            Assert.Equal(Module1.regionalfont, ed.txtstory.Font.Name)
            ed.ToolStripComboBox1.Text = "Remington"
            ' Ctrl+T turns the Remington keyboard into Roman.
            Invoke(ed, "editor_KeyDown", ed, New KeyEventArgs(Keys.Control Or Keys.T))
            Assert.Equal("Roman", ed.ToolStripComboBox1.Text)
            ' Roman writes in the English font.
            Assert.Equal(Module1.englishfont, ed.txtstory.SelectionFont.Name)
        Finally
            CloseAll()
            Reset("C-1-8801", 1, "N")
        End Try
    End Sub

    <Fact>
    Public Sub The_Remington_keyboard_types_Hindi_where_the_story_is_in_the_regional_font()
        Reset("C-1-8801", 1, "N")
        Try
            Dim ed As editor = OpenStory("C-1-8801", "Story Assigner")
            ' While the story is in the English font, the Remington keyboard leaves the typed word
            ' in English.
            ed.ToolStripComboBox1.SelectedItem = "Remington"
            ed.txtstory.Select(ed.txtstory.TextLength, 0)
            ' The English story types English.
            TypeKeys(ed.txtstory, " Undo")
            ' After HindiToolStripMenuItem is used, the same keyboard types Devanagari.
            ed.HindiToolStripMenuItem.PerformClick()
            ' f (ि) is typed before its letter, U is a half letter, /k a whole one and Z the reph.
            TypeKeys(ed.txtstory, " fgUnh /keZ")
            Assert.EndsWith(" Undo हिन्दी धर्म", ed.txtstory.Text)
        Finally
            CloseAll()
            Reset("C-1-8801", 1, "N")
        End Try
    End Sub

    <Fact>
    Public Sub Words_missing_from_the_dictionary_are_marked_as_they_are_typed()
        Reset("C-1-8802", 2, "Y")
        Dim dict As String = Path.Combine(Application.StartupPath, "dicthindi1.txt")
        Dim had As Boolean = File.Exists(dict)
        Dim old As String = If(had, File.ReadAllText(dict), "")
        Try
            ' Like the Hindi spell-check test, it writes its own seven-word dictionary, with an
            ' empty entry at each end, and puts the old file back in Finally.
            File.WriteAllText(dict, vbCrLf & String.Join(vbCrLf, {"बाढ़", "की", "छुट्टियों", "के", "बाद", "सभी", "स्कूल"}) & vbCrLf)
            Dim ed As editor = OpenStory("C-1-8802", "My Basket")
            ' Space is checked on KeyDown, before it is put in the text.
            ed.txtstory.Text = "स्कूल गलतशब्द"
            ed.txtstory.Select(ed.txtstory.TextLength, 0)
            ' getspellword is called with a Space key, as KeyDown would call it. The last word,
            ' which is not in the list, is coloured light sky blue.
            ed.getspellword(ed.txtstory, New KeyEventArgs(Keys.Space))
            ' Index 6 is the first letter of the second word: the first word is five UTF-16
            ' characters, and then comes the space.
            ed.txtstory.Select(6, 1)
            Assert.Equal(Color.LightSkyBlue.ToArgb(), ed.txtstory.SelectionColor.ToArgb())
            ' The known first word keeps its colour.
            ed.txtstory.Select(0, 1)
            Assert.NotEqual(Color.LightSkyBlue.ToArgb(), ed.txtstory.SelectionColor.ToArgb())
        Finally
            If had Then File.WriteAllText(dict, old) Else File.Delete(dict)
            CloseAll()
            Reset("C-1-8802", 2, "Y")
        End Try
    End Sub

    <Fact>
    Public Sub Backup_copies_are_listed_and_restored_into_the_editor()
        Reset("C-1-8801", 1, "N")
        ' The folder is stybackup, then the date as ddMMyy, then E001, under the startup path.
        ' Before 4 a.m. the previous day's date is used, so a run just after midnight looks in the
        ' folder of the day before.
        Dim folder As String = Path.Combine(Application.StartupPath, "stybackup", If(Now.Hour < 4, Today.AddDays(-1), Today).ToString("ddMMyy"), "E001")
        Try
            Dim ed As editor = OpenStory("C-1-8801", "Story Assigner")
            ' Emptied first, so the only copy found is the one this tick writes.
            If Directory.Exists(folder) Then Directory.Delete(folder, True)
            ' Timer1_Tick writes the copy, named with the story code and ~01.
            Invoke(ed, "Timer1_Tick", ed, EventArgs.Empty)
            Dim copy As String = Path.Combine(folder, "C-1-8801~01.rtf")
            Assert.True(File.Exists(copy))
            Assert.StartsWith("Bus fares to go up from next month", File.ReadAllText(copy))
            ed.txtstory.Text = "lost"
            ' Any BackUp window left open is closed, so Single finds the one the button opens.
            For Each other As BackUp In Application.OpenForms.OfType(Of BackUp)().ToList()
                other.Close()
            Next
            ed.TSBtnBackup.PerformClick()
            Dim b As BackUp = Application.OpenForms.OfType(Of BackUp)().Single()
            Assert.Equal({"C-1-8801~01.rtf"}, b.listbackup.Items.Cast(Of Object).Select(Function(o) o.ToString()))
            b.listbackup.SelectedIndex = 0
            b.btncopy.PerformClick()
            ed.Activate()
            Application.DoEvents()
            ' Counts the occurrences of the phrase. Restoring must replace the story rather than
            ' append to it, so the phrase appears once and the text starts with the heading line.
            Assert.Equal(1, (ed.txtstory.Text.Length - ed.txtstory.Text.Replace("Monthly passes", "").Length) \ "Monthly passes".Length)
            Assert.StartsWith("Bus fares", ed.txtstory.Text)
        Finally
            CloseAll()
            If Directory.Exists(folder) Then Directory.Delete(folder, True)
            Reset("C-1-8801", 1, "N")
        End Try
    End Sub

    <Fact>
    Public Sub Undo_after_Clear_leaves_the_cleared_story_without_an_error()
        Reset("C-1-8801", 1, "N")
        Try
            Dim ed As editor = OpenStory("C-1-8801", "Story Assigner")
            Using m As New Modals
                ed.txtstory.Select(ed.txtstory.TextLength, 0)
                ed.txtstory.SelectedText = vbLf & "Second paragraph"
                ed.txtstory.SelectedText = " typed"
                ' Clear and then Undo must show no message box and leave the story empty.
                ed.ClearToolStripMenuItem.PerformClick()
                ed.UndoToolStripMenuItem.PerformClick()
                Assert.Empty(m.Texts)
            End Using
            Assert.Equal("", ed.txtstory.Text)
        Finally
            CloseAll()
            Reset("C-1-8801", 1, "N")
        End Try
    End Sub

    <Fact>
    Public Sub Remove_double_spaces_and_insert_the_date()
        Reset("C-1-8801", 1, "N")
        Try
            Dim ed As editor = OpenStory("C-1-8801", "Story Assigner")
            ed.txtstory.Text = "Bus  fares    rise."
            ' localSave collapses each run of spaces to a single space.
            ed.localSave.PerformClick()
            Assert.Equal("Bus fares rise.", ed.txtstory.Text.TrimEnd())
            ed.txtstory.Select(0, 0)
            ' With the caret at the start, the date goes there; only the first two characters of
            ' today's short date are compared.
            ed.DateTimeToolStripMenuItem.PerformClick()
            Assert.StartsWith(Now.ToString("d").Substring(0, 2), ed.txtstory.Text)
        Finally
            CloseAll()
            Reset("C-1-8801", 1, "N")
        End Try
    End Sub

    <Fact>
    Public Sub Attach_picture_lists_the_pictures_of_the_story()
        Reset("C-1-8801", 1, "N")
        ' A picture row is added for this story. The window lists only the file name from the
        ' processed path.
        Module1.conn.getqueryresult("insert into storypictures (path, storycode, processimagepath, scan, deskcode, caption, col, currentdate, format, no, parentdeskcode, version) values ('x','C-1-8801','GALVEVO\CENTERSTORIES\BUS_DEPOT_01.JPG','1','1','Bus depot','2',now(),'JPG',1,'',1)")
        Try
            Dim ed As editor = OpenStory("C-1-8801", "Story Assigner")
            ed.ToolStripButton13.PerformClick()
            Dim a As Attachpicture = Galvevo.My.MyProject.Forms.Attachpicture
            ' The button sets storycode to the story of the editor.
            Assert.Equal("C-1-8801", Module1.storycode)
            Assert.True(a.Visible)
            Assert.Equal({"BUS_DEPOT_01.JPG"}, a.lstPicname.Items.Cast(Of Object).Select(Function(o) o.ToString()))
            a.Close()
        Finally
            Module1.conn.getqueryresult("delete from storypictures where storycode='C-1-8801'")
            CloseAll()
            Reset("C-1-8801", 1, "N")
        End Try
    End Sub
    <Fact>
    Public Sub A_story_saved_with_a_sub_heading_reopens_from_its_layout()
        Reset("C-1-8803", 1, "Y")
        Try
            Dim ed As editor = OpenStory("C-1-8803", "My Basket")
            ed.txtstory.Text = "Civic centre opens. The mayor's office moved on Tuesday."
            Invoke(ed, "txtstory_Click", ed.txtstory, EventArgs.Empty)
            ed.txtstory.Select(0, ed.txtstory.Text.IndexOf("."c) + 1)
            ed.ToolStripComboBox2.SelectedItem = "Sub Heading"
            ed.cmdsave.PerformClick()
            CloseAll()
            ' On reopening, the heading, the sub heading and the body all come from the layout
            ' saved in styfile.
            ed = OpenStory("C-1-8803", "My Basket")
            Assert.Equal("Mayor's office moves to the new civic centre", ed.txttopheading.Text)
            Assert.Equal("Civic centre opens.", ed.Controls.Find("txtsubheading", True).Single().Text)
            Assert.Equal("The mayor's office moved on Tuesday.", ed.txtstory.Text.Trim())
        Finally
            CloseAll()
            ' The seeded heading and story are written back, and the layout is emptied.
            Module1.conn.getqueryresult("update storyinfo set heading='Mayor''s office moves to the new civic centre', story='The mayor''s office moved to the new civic centre on Tuesday.', styfile='' where storycode='C-1-8803'")
            Reset("C-1-8803", 1, "Y")
        End Try
    End Sub

    <Fact>
    Public Sub A_new_story_typed_and_saved_shows_its_text_when_reopened()
        Login()
        Module1.edit = Nothing
        Dim code As String = ""
        Try
            Using m As New Modals
                Dim f As Deskinchargeform = MainWindow("My Basket")
                ' The default FrmNewStory is cleared, so the form used is a new one created by the
                ' button.
                Galvevo.My.MyProject.Forms.FrmNewStory = Nothing
                Invoke(f, "btnnewstory_Click", f, EventArgs.Empty)
                Dim n As FrmNewStory = Galvevo.My.MyProject.Forms.FrmNewStory
                n.txtheading.Text = "Night buses from Friday"
                Invoke(n, "btncreate_Click", n, EventArgs.Empty)
                ' The create handler sets storycode, so the new story's code is read from there.
                code = Module1.storycode
            End Using
            ' Create opens the editor; Loaded waits for Timer2 to finish loading it.
            Dim ed As editor = Loaded()
            ed.txtstory.Text = "Night buses start on Friday."
            ed.cmdsave.PerformClick()
            ' The save wrote a layout starting with %StoryInfo, which is what the reopen reads.
            Assert.StartsWith("%StoryInfo", Latest(code, "styfile"))
            CloseAll()
            ed = OpenStory(code, "My Basket")
            Assert.Equal("Night buses from Friday", ed.txttopheading.Text)
            Assert.Equal("Night buses start on Friday.", ed.txtstory.Text.Trim())
        Finally
            CloseAll()
            ' The new story is removed from these six tables, so no rows of it remain.
            For Each t As String In {"storyinfo", "storycategories", "wordcount", "storyassignmentdetails", "storylog", "employeework"}
                Module1.conn.getqueryresult("delete from " & t & " where storycode=@p0", code)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub The_word_count_counts_every_word_shown_and_saved()
        Reset("C-1-8801", 1, "N")
        Try
            Dim ed As editor = OpenStory("C-1-8801", "Story Assigner")
            ed.txtstory.Text = "Bus fares rise" & vbLf & "from Monday"
            ' Words on separate lines count separately: 3 plus 2 is 5, which leaves 95 of 100, and
            ' the saved wordcount is 5.
            Assert.Equal("Total Left Words {95}", ed.lblleftword.Text.Trim)
            ed.cmdsave.PerformClick()
            Assert.Equal(5, Count("select wordcount from wordcount where storycode='C-1-8801'"))
        Finally
            CloseAll()
            Reset("C-1-8801", 1, "N")
        End Try
    End Sub

    <Fact>
    Public Sub Each_language_item_stays_checked_when_chosen()
        Reset("C-1-8801", 1, "N")
        Try
            Dim ed As editor = OpenStory("C-1-8801", "Story Assigner")
            Dim items() As ToolStripMenuItem = {ed.HindiToolStripMenuItem, ed.EnglishToolStripMenuItem, ed.HindiUniToolStripMenuItem}
            ' Gives the check marks as 1 or 0, in the order Hindi, English, Hindi Unicode.
            Dim state As Func(Of String) = Function() String.Join(",", items.Select(Function(i) If(i.Checked, "1", "0")))
            Assert.Equal("0,1,0", state())
            ed.HindiUniToolStripMenuItem.PerformClick()
            Assert.Equal("0,0,1", state())
            ' The find box takes the regional font as well.
            Assert.Equal(Module1.regionalfont, ed.txtfind.Font.Name)
            ed.EnglishToolStripMenuItem.PerformClick()
            Assert.Equal("0,1,0", state())
            ed.HindiToolStripMenuItem.PerformClick()
            Assert.Equal("1,0,0", state())
            ed.HindiUniToolStripMenuItem.PerformClick()
            Assert.Equal("0,0,1", state())
            Assert.Equal(Module1.regionalfont, ed.txtfind.Font.Name)
            ' The Language button itself swaps Hindi and English.
            ed.HindiToolStripMenuItem.PerformClick()
            ' PerformButtonClick clicks the button part of the split button, not its drop-down;
            ' from Hindi it goes to English.
            ed.ToolStripSplitButton1.PerformButtonClick()
            Assert.Equal("0,1,0", state())
        Finally
            CloseAll()
            Reset("C-1-8801", 1, "N")
        End Try
    End Sub

    <Fact>
    Public Sub Save_as_writes_a_local_text_file_and_Open_reads_one_into_the_story()
        Reset("C-1-8801", 1, "N")
        ' A folder with a unique name keeps this run's files apart from others; it is deleted in
        ' Finally.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "galvevo-editor-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            Dim ed As editor = OpenStory("C-1-8801", "Story Assigner")
            Dim saved As String = Path.Combine(dir, "fares.txt")
            ' Modals answers sfd with the chosen path; the dialog is recorded by its type name,
            ' followed by the success message.
            Using m As New Modals With {.FileDialog = ed.sfd, .FileName = saved}
                ed.SaveAsToolStripMenuItem1.PerformClick()
                Assert.Equal({"SaveFileDialog", "File Successfully Saved."}, m.Texts)
            End Using
            Dim text As String = File.ReadAllText(saved)
            ' A .txt save writes the heading, then CRLF, then the story.
            Assert.StartsWith("Bus fares to go up from next month" & vbCrLf, text)
            Assert.Contains("Monthly passes", text)
            Dim local As String = Path.Combine(dir, "local.txt")
            File.WriteAllText(local, "A story written at home.")
            Using m As New Modals With {.FileDialog = ed.ofd, .FileName = local}
                ed.OpenToolStripMenuItem1.PerformClick()
                Assert.Equal({"OpenFileDialog"}, m.Texts)
            End Using
            ' Open from a .txt file puts its whole text into the story.
            Assert.Equal("A story written at home.", ed.txtstory.Text)
        Finally
            CloseAll()
            Directory.Delete(dir, True)
            Reset("C-1-8801", 1, "N")
        End Try
    End Sub

    <Fact>
    Public Sub Save_as_sty_keeps_the_saved_layout_and_Open_fills_the_boxes_from_it()
        Reset("C-1-8803", 1, "Y")
        Dim dir As String = Path.Combine(Path.GetTempPath(), "galvevo-editor-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            Dim ed As editor = OpenStory("C-1-8803", "My Basket")
            ' Saved first, so the story has a layout; a .sty Save As writes that layout, which
            ' starts with %StoryInfo.
            ed.cmdsave.PerformClick()
            Dim saved As String = Path.Combine(dir, "mayor.sty")
            Using m As New Modals With {.FileDialog = ed.sfd, .FileName = saved}
                ed.SaveAsToolStripMenuItem1.PerformClick()
            End Using
            Assert.StartsWith("%StoryInfo", File.ReadAllText(saved))
            ' Both boxes are emptied, so the values filled in can only come from the file.
            ed.txttopheading.Text = ""
            ed.txtstory.Text = ""
            Using m As New Modals With {.FileDialog = ed.ofd, .FileName = saved}
                ed.OpenToolStripMenuItem1.PerformClick()
            End Using
            Assert.Equal("Mayor's office moves to the new civic centre", ed.txttopheading.Text)
            Assert.Equal("The mayor's office moved to the new civic centre on Tuesday.", ed.txtstory.Text.Trim())
        Finally
            CloseAll()
            Directory.Delete(dir, True)
            ' The layout and the version are put back as seeded.
            Module1.conn.getqueryresult("update storyinfo set styfile='' where storycode='C-1-8803'")
            Reset("C-1-8803", 1, "Y")
        End Try
    End Sub

    <Fact>
    Public Sub Preview_saves_the_story_and_makes_a_PDF_with_the_body_in_columns()
        Reset("C-1-8803", 1, "Y")
        Dim pdf As String = Path.Combine(Application.StartupPath, "preview.pdf")
        Try
            Dim ed As editor = OpenStory("C-1-8803", "My Basket")
            ' Three columns are chosen before the preview; the preview saves the story with cols
            ' set to 3 and \columns{3} in its layout.
            ed.comcolumnsize.Text = "3"
            If File.Exists(pdf) Then File.Delete(pdf)
            ed.btnstorypreview.PerformClick()
            Dim p As frmstorypreview = Galvevo.My.MyProject.Forms.frmstorypreview
            Assert.Equal("3", Latest("C-1-8803", "cols"))
            Assert.Contains("\columns{3}", Latest("C-1-8803", "styfile"))
            ' The HTML the preview builds sets column-count to 3 and puts the body in a div with
            ' class wide.
            Dim html As String = File.ReadAllText(Path.Combine(Application.StartupPath, "PreviewStory", "samples", "preview.html"))
            Assert.Contains("column-count:3", html)
            Assert.Contains("<div class=""wide"">The mayor's office moved", html)
            Assert.True(File.Exists(pdf))
            ' The viewer shows preview.pdf from the startup folder.
            Assert.Equal(Application.StartupPath + "\preview.pdf", p.PdfViewer1.FileName)
            p.Close()
        Finally
            CloseAll()
            Module1.conn.getqueryresult("update storyinfo set styfile='', cols='2' where storycode='C-1-8803'")
            Reset("C-1-8803", 1, "Y")
        End Try
    End Sub

    <Fact>
    Public Sub Find_selects_the_next_match_and_names_a_missing_word()
        Reset("C-1-8801", 1, "N")
        Try
            Dim ed As editor = OpenStory("C-1-8801", "Story Assigner")
            ed.txtstory.Text = "Bus fares rise. Monthly passes stay."
            ed.txtstory.Select(0, 0)
            ed.FindToolStripMenuItem.PerformClick()
            Dim r As frmReplace = Galvevo.My.MyProject.Forms.frmReplace
            ' Opened from Find, the window hides Replace All.
            Assert.False(r.btnReplaceAll.Visible)
            r.txtFind.Text = "passes"
            r.btnFindNext.PerformClick()
            Assert.Equal("passes", ed.txtstory.SelectedText)
            Using m As New Modals
                r.txtFind.Text = "trams"
                r.btnFindNext.PerformClick()
                ' A word that is not found is named in quotes.
                Assert.Equal({"Cannot find ""trams"""}, m.Texts)
            End Using
            r.Close()
        Finally
            CloseAll()
            Reset("C-1-8801", 1, "N")
        End Try
    End Sub

    <Fact>
    Public Sub Agency_print_prints_the_roman_version()
        Reset("C-1-8802", 2, "Y")
        Try
            Dim ed As editor = OpenStory("C-1-8802", "My Basket")
            ' The Roman panel is shown first, so the agency print takes the English version.
            ed.ToolStripbtnRoman.PerformClick()
            Dim since As Date = Now
            Using m As New Modals With {.PrintOK = True}
                ed.PrintToolStripMenuItem.PerformClick()
                Assert.Equal({"Print"}, m.Texts)
            End Using
            Dim text As String = Printed(since, "after the flood holidays.")
            Assert.Contains("Print By:- Anil Mehta", text)
            Assert.Contains("Story All government schools will reopen on Monday after the flood holidays.", text)
        Finally
            CloseAll()
            Reset("C-1-8802", 2, "Y")
        End Try
    End Sub

    <Fact>
    Public Sub The_status_bar_closes_from_its_label_and_returns_from_the_menu()
        Reset("C-1-8801", 1, "N")
        Try
            Dim ed As editor = OpenStory("C-1-8801", "Story Assigner")
            Assert.True(ed.Panel1.Visible)
            ' lblexit hides Panel1 and unchecks the status bar item; clicking the item shows the
            ' panel again.
            Invoke(ed, "lblexit_Click", ed.lblexit, EventArgs.Empty)
            Assert.False(ed.Panel1.Visible)
            Assert.False(ed.StatusBarToolStripMenuItem1.Checked)
            ed.StatusBarToolStripMenuItem1.PerformClick()
            Assert.True(ed.Panel1.Visible)
        Finally
            CloseAll()
            Reset("C-1-8801", 1, "N")
        End Try
    End Sub

    <Fact>
    Public Sub The_desk_in_charge_sees_ST_and_the_stories_filed_since_the_last_tick()
        Reset("C-1-8801", 1, "N")
        Try
            Dim ed As editor = OpenStory("C-1-8801", "Story Assigner")
            Assert.True(ed.Timer4.Enabled)
            ' The first tick sets the starting point. NewStoryCode then adds one story, so the
            ' second tick shows ST 1.
            Invoke(ed, "Timer4_Tick")
            Module1.NewStoryCode()
            Invoke(ed, "Timer4_Tick")
            Assert.Equal("ST 1", ed.Label2.Text)
        Finally
            CloseAll()
            Reset("C-1-8801", 1, "N")
        End Try
    End Sub

    <Fact>
    Public Sub Upload_video_opens_the_upload_window()
        Reset("C-1-8801", 1, "N")
        Try
            Dim ed As editor = OpenStory("C-1-8801", "Story Assigner")
            ' The upload button shows the window and sets storycode to this story.
            ed.ToolStripButton14.PerformClick()
            Dim u As uplodevedio = Galvevo.My.MyProject.Forms.uplodevedio
            Assert.True(u.Visible)
            Assert.Equal("C-1-8801", Module1.storycode)
            u.Close()
        Finally
            CloseAll()
            Reset("C-1-8801", 1, "N")
        End Try
    End Sub
End Class
