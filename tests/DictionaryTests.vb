' Drives the dictionary tools of the desk application through their own buttons and menu items,
' then checks the message boxes they raise, the values in their controls, the database rows they
' write and the text files they generate. Each test logs in, shows a form and clicks with
' PerformClick, and the Rows helper reads the tables back with @p0 parameters. A Boxes instance is
' opened before any click that can raise a message box, so the modal loop returns and its text can
' be asserted. Tests that add rows or files remove them in Finally blocks, so later tests see the
' seeded data they expect.
Imports System.IO
Imports System.Reflection

''' <summary>
''' The dictionary tools: the Admin Dictionary menu of the main window (words, referred words,
''' autocorrect pairs, users' questions), the editor's dictionary menu items, and the files the
''' tools generate for the editor.
''' </summary>
Public Class DictionaryTests

    ''' <summary>
    ''' Runs once, before the first test of the class touches a form, so settings are loaded before
    ''' any form's Load reads them; Watchdog is started alongside.
    ''' </summary>
    Shared Sub New()
        Module1.LoadSettings()
        Watchdog.Start()
    End Sub

    ''' <summary>
    ''' Answers the message boxes the code under test shows: a timer running inside the box's modal
    ''' loop closes each box and keeps its text.
    ''' </summary>
    Private Class Boxes
        Implements IDisposable
        ''' <summary>
        ''' Holds the text of every closed box in the order the boxes appeared. Tests read Last for
        ''' the newest one, and can Clear the list so that a repeated message is known to come from
        ''' the latest click.
        ''' </summary>
        Public ReadOnly Texts As New List(Of String)
        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread, so it also fires inside the message loop a
        ''' modal box runs. That lets a box be closed while PerformClick is still waiting for it.
        ''' WithEvents wires the Tick event to tmr_Tick through its Handles clause.
        ''' </summary>
        Private WithEvents tmr As New Timer With {.Interval = 20}

        Public Sub New()
            ' Started in the constructor, so boxes are answered from the moment the Using block
            ' opens until Dispose.
            tmr.Start()
        End Sub

        Private Sub tmr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmr.Tick
            ' ToList copies OpenForms first, because Close removes the form from that collection,
            ' and changing a collection while enumerating it throws.
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                If f.GetType().Name = "MessageBoxForm" Then
                    ' The text is read before Close, so it is kept after the box is gone.
                    Texts.Add(MessageText(f))
                    f.Close()
                End If
            Next
        End Sub

        Public ReadOnly Property Last As String
            Get
                ' Returns an empty string when no box appeared, so an assertion against an
                ' expected message fails with a readable difference instead of an index error.
                If Texts.Count = 0 Then Return ""
                Return Texts(Texts.Count - 1)
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Stopped before it is disposed, so no tick closes forms after the test has left its
            ' Using block.
            tmr.Stop()
            tmr.Dispose()
        End Sub
    End Class

    ' The main window after the admin's login; its Load gives the Admin menu and the dictionary right.
    Private Shared Function MainWindow() As Deskinchargeform
        ' Login runs before the form is shown, so the Load handler sees the admin's session.
        ' DoEvents lets Load and the first paint finish before the caller uses the menus.
        Login()
        ' This is the default instance from My.Forms, the same one the rest of the program
        ' reaches. A test that calls this disposes it when it ends, and the next read of the
        ' default instance creates a fresh form.
        Dim f As Deskinchargeform = Galvevo.My.MyProject.Forms.Deskinchargeform
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ' The lines of a generated file as the editor splits them (LF dropped, split on CR).
    Private Shared Function EditorEntries(ByVal name As String) As String()
        ' The generate buttons write into Application.StartupPath, so the file is looked for
        ' there; the assertion names the path when the file is missing.
        Dim p As String = Path.Combine(Application.StartupPath, name)
        Assert.True(File.Exists(p), p)
        ' Worked example: "a" CR LF "b" CR LF becomes "a" CR "b" CR once LF is removed, which
        ' splits into {"a", "b", ""}. A trailing line break therefore gives an empty last entry,
        ' and a leading one gives an empty first entry.
        Return Replace(File.ReadAllText(p), vbLf, "").Split(vbCr)
    End Function

    <Fact>
    Public Sub Admin_dictionary_menu_items_open_their_forms()
        Using b As New Boxes
            Dim main As Deskinchargeform = MainWindow()
            Try
                ' Both the Admin menu and the dictionary right come from the main window's Load
                ' after the admin login; without them the clicks below would open nothing.
                Assert.True(main.AdminToolStripMenuItem.Visible)
                Assert.True(Module1.dictotionaryright)
                ' The five clicks run one after another, which only works because each form is
                ' shown without a modal loop of its own; Boxes closes message boxes, not other
                ' forms.
                main.AddWordsToolStripMenuItem.PerformClick()
                main.WordsRefrencesToolStripMenuItem.PerformClick()
                main.CenterWordDictionaryToolStripMenuItem.PerformClick()
                main.AddAutoCorrectedWordsToolStripMenuItem.PerformClick()
                main.QueriesByUsersToolStripMenuItem.PerformClick()
                Application.DoEvents()
                ' Only visible forms are collected, by their Name, so a form that was created but
                ' not shown does not count as opened.
                Dim open As List(Of String) = Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).Select(Function(f) f.Name).ToList()
                For Each n As String In New String() {"Frmaddwrd", "refrenceebtryform", "frmrightwrd", "frmwordautocorrect", "frmadminques"}
                    Assert.Contains(n, open)
                Next
            Finally
                ' The default instances are disposed even when an assertion fails, so later tests
                ' that use these forms get fresh instances instead of ones left in this test's
                ' state.
                For Each f As Form In New Form() {Galvevo.My.MyProject.Forms.Frmaddwrd, Galvevo.My.MyProject.Forms.refrenceebtryform, Galvevo.My.MyProject.Forms.frmrightwrd, Galvevo.My.MyProject.Forms.frmwordautocorrect, Galvevo.My.MyProject.Forms.frmadminques}
                    f.Dispose()
                Next
                main.Dispose()
            End Try
        End Using
    End Sub

    ' ---------------------------------------------------------------- Frmques, frmadminques

    <Fact>
    Public Sub Questions_form_lists_my_questions_with_their_status()
        Login()
        Using f As New Frmques
            f.Show()
            Dim items As List(Of String) = f.ListBox1.Items.Cast(Of Object).Select(Function(o) o.ToString).ToList()
            ' In the seed data, the user's closed question appears with its comment and
            ' Status(Closed), and an unanswered one with an empty Comment() and Status(Open). The
            ' strings must match exactly, including the Devanagari text.
            Assert.Contains("Query(Should repo rate be translated?) Comment(Keep it in English.) Status(Closed)", items)
            Assert.Contains("Query(Is तिथियाँ preferred to तारीखें in headlines?) Comment() Status(Open)", items)
            ' Only the logged-in user's questions are listed; a seeded question that mentions
            ' cyclone must not appear among them.
            Assert.DoesNotContain(items, Function(s) s.Contains("cyclone"))
        End Using
    End Sub

    <Fact>
    Public Sub Asking_a_question_stores_it_open_once()
        Login()
        Const q As String = "Is it 'e-mail' or 'email'?"
        Try
            Using f As New Frmques, b As New Boxes
                f.Show()
                ' The first click, with the box still empty, must be refused before anything is
                ' inserted.
                f.Button1.PerformClick()
                Assert.Equal("Please enter Any Question", b.Last)
                f.txtques.Text = q
                f.Button1.PerformClick()
                Assert.Equal("Question Inserted Successfully", b.Last)
                ' The box is emptied after a successful insert, so the duplicate check below needs
                ' the text typed again.
                Assert.Equal("", f.txtques.Text)
                ' The row is stored under E001, the employee of this login, with q_flag N, which
                ' the question list shows as Open.
                Dim r As DataTable = Rows("select q_flag from tbl_ques where question=@p0 and empcode='E001'", q)
                Assert.Equal(1, r.Rows.Count)
                Assert.Equal("N", r.Rows(0)(0).ToString)
                f.txtques.Text = q
                f.Button1.PerformClick()
                ' The duplicate is recognised by the question text alone; the count over all
                ' employees stays at one.
                Assert.Equal("This Question already exist In DataBase!", b.Last)
                Assert.Equal(1, Rows("select * from tbl_ques where question=@p0", q).Rows.Count)
            End Using
        Finally
            ' The delete runs in Finally, so an assertion failure does not leave the question
            ' behind; otherwise the first insert on the next run would be refused as a duplicate.
            Rows("delete from tbl_ques where question=@p0", q)
        End Try
    End Sub

    <Fact>
    Public Sub Admin_closes_a_question_with_a_comment()
        Login()
        Const q As String = "Which spelling for the new ward names?"
        ' Seeded as an open question of E002, another employee, so the admin's grid must list
        ' questions from users other than the one logged in.
        Rows("insert into tbl_ques(question,q_flag,empcode) values(@p0,'N','E002')", q)
        Try
            Using f As New frmadminques
                f.Show()
                Dim row As DataGridViewRow = f.dgvques.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("Question").Value.ToString = q)
                ' Making a cell of the row current tells btnclose which question to close.
                f.dgvques.CurrentCell = row.Cells(0)
                f.txtcomment.Text = "Use the municipal list."
                f.btnclose.PerformClick()
                Dim r2 As DataTable = Rows("select q_flag, comment from tbl_ques where question=@p0", q)
                Assert.Equal("Y", r2.Rows(0)(0).ToString)
                Assert.Equal("Use the municipal list.", r2.Rows(0)(1).ToString)
                ' After closing, the grid is reloaded and the closed question is no longer listed,
                ' while the row itself stays in tbl_ques with flag Y and the comment.
                Assert.DoesNotContain(f.dgvques.Rows.Cast(Of DataGridViewRow), Function(r) r.Cells("Question").Value.ToString = q)
            End Using
        Finally
            Rows("delete from tbl_ques where question=@p0", q)
        End Try
    End Sub

    ' ---------------------------------------------------------------- Frmsrch

    <Fact>
    Public Sub Word_lookup_suggests_and_shows_a_dictionary_word()
        Login()
        Using f As New Frmsrch, b As New Boxes
            f.Show()
            ' The suggestion list must already be filled when Show returns, before any search is
            ' made.
            Assert.True(f.txtwrd.AutoCompleteCustomSource.Contains("election"))
            f.txtwrd.Text = "budget"
            f.cmdsearch.PerformClick()
            Assert.Equal("बजट", f.txthindi.Text)
            Assert.Equal("masculine", f.txtgen.Text)
            Assert.Equal("an estimate of income and spending", f.txtmean.Text)
            Assert.Equal("business desk", f.txtcom.Text)
            ' The lookup needs the exact word: the plural of a word that was found is not matched.
            f.txtwrd.Text = "budgets"
            f.cmdsearch.PerformClick()
            Assert.Equal("No such Word exist", b.Last)
            ' The word found before is not shown beside the one not found.
            Assert.Equal({"", "", "", ""}, {f.txthindi.Text, f.txtgen.Text, f.txtmean.Text, f.txtcom.Text})
        End Using
    End Sub

    ' ---------------------------------------------------------------- refrenceebtryform

    <Fact>
    Public Sub Reference_entry_adds_and_edits_a_word()
        Login()
        Try
            Using f As New refrenceebtryform, b As New Boxes
                f.Show()
                ' Save stays disabled until New or Edit, so a stray click cannot write a
                ' half-filled row.
                Assert.False(f.btnsave.Enabled)
                f.btnnw.PerformClick()
                ' Save with an empty word is refused before any row is written.
                f.btnsave.PerformClick()
                Assert.Equal("Please enter the Word", b.Last)
                f.txtword.Text = "ward"
                f.txthindi.Text = "वार्ड"
                f.txtgender.Text = "masculine"
                f.txtmean.Text = "a division of a city"
                f.btnsave.PerformClick()
                Assert.Equal("Word Inserted Successfully", b.Last)
                ' The database is read back directly, so the test proves the insert and not only
                ' the message.
                Assert.Equal("वार्ड", Rows("select hindi from tbl_dic where word='ward'").Rows(0)(0).ToString)

                ' A second New with the same word must be refused as a duplicate; the count check
                ' confirms there is still a single row.
                f.btnnw.PerformClick()
                f.txtword.Text = "ward"
                f.btnsave.PerformClick()
                Assert.Equal("Word already exist", b.Last)
                Assert.Equal(1, Rows("select * from tbl_dic where word='ward'").Rows.Count)

                ' Cancel leaves New mode, so the word box is used for searching; Search loads the
                ' row and Edit reopens it for change.
                f.btncan.PerformClick()
                f.txtword.Text = "ward"
                f.btnsrch.PerformClick()
                f.btnedit.PerformClick()
                ' Edit disables the word box, so the word that identifies the row cannot change
                ' while the other fields are edited.
                Assert.False(f.txtword.Enabled)
                f.txtmean.Text = "an electoral division of a city"
                f.btnsave.PerformClick()
                Assert.Equal("Word Modified Successfully", b.Last)
                Assert.Equal("an electoral division of a city", Rows("select meaning from tbl_dic where word='ward'").Rows(0)(0).ToString)
            End Using
        Finally
            Rows("delete from tbl_dic where word='ward'")
        End Try
    End Sub

    <Fact>
    Public Sub Reference_entry_deletes_the_shown_word()
        Login()
        ' The row is inserted here instead of relying on seed data, so the delete acts on a known
        ' row; the Finally delete removes it if the test stops early.
        Rows("insert into tbl_dic(word,hindi,gender,meaning,comment) values('monsoon','मानसून','masculine','the rainy season','')")
        Try
            Using f As New refrenceebtryform, b As New Boxes
                f.Show()
                ' A search by the start of the word loads the whole word, so a word search matches
                ' from the beginning.
                f.txtword.Text = "monso"
                f.btnsrch.PerformClick()
                Assert.Equal("monsoon", f.txtword.Text)
                f.btndel.PerformClick()
                Assert.Equal("Word Deleted Successfully", b.Last)
                ' After the delete the fields are emptied, so nothing of the deleted row stays on
                ' screen.
                Assert.Equal("", f.txtword.Text)
                Assert.Equal(0, Rows("select * from tbl_dic where word='monsoon'").Rows.Count)
            End Using
        Finally
            Rows("delete from tbl_dic where word='monsoon'")
        End Try
    End Sub

    <Fact>
    Public Sub Reference_entry_searches_each_field_and_navigates()
        Login()
        Using f As New refrenceebtryform, b As New Boxes
            f.Show()
            ' Hindi, then meaning: contains, not prefix.
            f.txthindi.Text = "जना"
            f.btnsrch.PerformClick()
            Assert.Equal("scheme", f.txtword.Text)
            ' Clear empties the fields and disables navigation, so the next search starts from
            ' nothing.
            f.btnclear.PerformClick()
            Assert.Equal("", f.txtword.Text)
            Assert.False(f.btnnext.Enabled)
            f.txtmean.Text = "income"
            f.btnsrch.PerformClick()
            Assert.Equal("budget", f.txtword.Text)
            f.btnclear.PerformClick()
            ' A comment search that matches nothing shows its own message.
            f.txtcom.Text = "no such comment"
            f.btnsrch.PerformClick()
            Assert.Equal("No such Comment exist", b.Last)
            f.btnclear.PerformClick()

            ' All fields empty: every word, browsed with First / Next / Last / Previous.
            f.btnsrch.PerformClick()
            Dim all As List(Of String) = Rows("select word from tbl_dic").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToList()
            Assert.Equal(all(0), f.txtword.Text)
            f.btnnext.PerformClick()
            Assert.Equal(all(1), f.txtword.Text)
            f.btnlast.PerformClick()
            Assert.Equal(all(all.Count - 1), f.txtword.Text)
            f.btnpre.PerformClick()
            Assert.Equal(all(all.Count - 2), f.txtword.Text)
            f.btnfirst.PerformClick()
            Assert.Equal(all(0), f.txtword.Text)
            ' Previous on the first row gives the end message. Texts is then cleared, so the same
            ' message seen after Next on the last row is known to come from Next; the word shown
            ' stays the last one.
            f.btnpre.PerformClick()
            Assert.Equal("No More Records Exist", b.Last)
            b.Texts.Clear()
            f.btnlast.PerformClick()
            f.btnnext.PerformClick()
            Assert.Equal("No More Records Exist", b.Last)
            Assert.Equal(all(all.Count - 1), f.txtword.Text)
        End Using
    End Sub

    ' ---------------------------------------------------------------- frmwordautocorrect

    <Fact>
    Public Sub Autocorrect_pairs_are_added_found_and_deleted()
        Login()
        Try
            Using f As New frmwordautocorrect, b As New Boxes
                f.Show()
                f.btnnw.PerformClick()
                f.btnsave.PerformClick()
                Assert.Equal("Please enter the Word", b.Last)
                ' txtcode holds the misspelt word and txtwrd its correction; they are stored as
                ' word and correctedword.
                f.txtcode.Text = "निरवाचन"
                f.txtwrd.Text = "निर्वाचन"
                f.btnsave.PerformClick()
                Assert.Equal("Word Inserted Successfully", b.Last)
                Assert.Equal("निर्वाचन", Rows("select correctedword from tbl_autocorrect_word where word='निरवाचन'").Rows(0)(0).ToString)
                ' Each addition is also logged in tbl_wordadd_log with the employee and the kind
                ' "Add Auto".
                Assert.Equal(1, Rows("select * from tbl_wordadd_log where word='निरवाचन' and empcode='E001' and typeofmodification='Add Auto'").Rows.Count)

                f.btnnw.PerformClick()
                f.txtcode.Text = "निरवाचन"
                f.txtwrd.Text = "निर्वाचन"
                f.btnsave.PerformClick()
                Assert.Equal("Word already exist", b.Last)

                ' Search by the corrected word finds its pair, not the first pair of the table.
                f.btncan.PerformClick()
                f.txtwrd.Text = "निर्वा"
                f.btnsrch.PerformClick()
                Assert.Equal("निरवाचन", f.txtcode.Text)
                Assert.Equal("निर्वाचन", f.txtwrd.Text)

                f.btndel.PerformClick()
                Assert.Equal("Word Deleted Successfully", b.Last)
                Assert.Equal(0, Rows("select * from tbl_autocorrect_word where word='निरवाचन'").Rows.Count)
                ' Delete removes only the pair on screen; the seeded pair under another word is
                ' still there.
                Assert.Equal(1, Rows("select * from tbl_autocorrect_word where word='चुनाब'").Rows.Count)
            End Using
        Finally
            ' Both the pair and its log row are removed in Finally, so a rerun can insert the pair
            ' again.
            Rows("delete from tbl_autocorrect_word where word='निरवाचन'")
            Rows("delete from tbl_wordadd_log where word='निरवाचन'")
        End Try
    End Sub

    <Fact>
    Public Sub Autocorrect_search_with_no_word_browses_all_pairs()
        Login()
        Using f As New frmwordautocorrect, b As New Boxes
            f.Show()
            ' Search with no word loads every pair. The test compares against the pairs ordered by
            ' word, so the form must browse in that same order.
            f.btnsrch.PerformClick()
            Dim all As DataTable = Rows("select word,correctedword from tbl_autocorrect_word order by word")
            Assert.Equal(all.Rows(0)(0).ToString, f.txtcode.Text)
            f.btnnxt.PerformClick()
            Assert.Equal(all.Rows(1)(0).ToString, f.txtcode.Text)
            Assert.Equal(all.Rows(1)(1).ToString, f.txtwrd.Text)
            f.btnpre.PerformClick()
            Assert.Equal(all.Rows(0)(0).ToString, f.txtcode.Text)
            ' Previous on the first pair gives the end message.
            f.btnpre.PerformClick()
            Assert.Equal("No More Records Exist", b.Last)
            ' A correction that matches no pair gives the not-found message.
            f.txtwrd.Text = "zzz"
            f.btnsrch.PerformClick()
            Assert.Equal("No such Word exist", b.Last)
        End Using
    End Sub

    <Fact>
    Public Sub Autocorrect_file_is_written_where_the_editor_reads_it()
        Login()
        Dim p As String = Path.Combine(Application.StartupPath, "dictautocorrect.txt")
        Try
            Using f As New frmwordautocorrect, b As New Boxes
                f.Show()
                ' Generate writes dictautocorrect.txt into the startup folder from
                ' tbl_autocorrect_word.
                f.Btngenrate.PerformClick()
                Assert.Equal("File Genrated", b.Last)
            End Using
            Dim entries As String() = EditorEntries("dictautocorrect.txt")
            ' Entries are compared as whole lines: each seeded misspelt word is a line of its own,
            ' while the correction of a seeded pair never is.
            Assert.Contains("चुनाब", entries)
            Assert.Contains("घोसित", entries)
            Assert.DoesNotContain("चुनाव", entries)
        Finally
            ' The generated file is deleted whatever the outcome, so it is not left in the startup
            ' folder.
            File.Delete(p)
        End Try
    End Sub

    ' ---------------------------------------------------------------- Frmaddwrd

    <Fact>
    Public Sub Dictionary_words_are_added_with_the_next_id_found_and_deleted()
        Login()
        Try
            Using f As New Frmaddwrd, b As New Boxes
                f.Show()
                ' The next id is the largest numeric wordid plus one. Casting to unsigned compares
                ' ids as numbers: among "9" and "10", max gives 10 and the next id is 11, where a
                ' text maximum would pick "9".
                Dim nextid As Integer = CInt(Rows("select max(cast(wordid as unsigned)) from tbl_word").Rows(0)(0)) + 1
                f.btnnw.PerformClick()
                ' New fills the id box before any word is typed, so the number is shown in
                ' advance.
                Assert.Equal(CStr(nextid), f.txtcode.Text)
                f.btnsave.PerformClick()
                Assert.Equal("Please enter the Word", b.Last)
                f.txtwrd.Text = "मतपेटी"
                f.btnsave.PerformClick()
                Assert.Equal("Word Inserted Successfully", b.Last)
                ' The saved row keeps the id that New showed.
                Assert.Equal(CStr(nextid), Rows("select wordid from tbl_word where word='मतपेटी'").Rows(0)(0).ToString)
                ' Each addition is logged with the employee and the kind "Add".
                Assert.Equal(1, Rows("select * from tbl_wordadd_log where word='मतपेटी' and empcode='E001' and typeofmodification='Add'").Rows.Count)
                ' The next word waits for New: no second save under the same or an empty id.
                Assert.False(f.btnsave.Enabled)

                ' The duplicate check goes by the word, not by the id, so a new id does not let
                ' the same word in twice.
                f.btnnw.PerformClick()
                f.txtwrd.Text = "मतपेटी"
                f.btnsave.PerformClick()
                Assert.Equal("Word already exist", b.Last)

                f.btncan.PerformClick()
                f.txtwrd.Text = "मतपे"
                ' A prefix of the word finds it and also loads its id.
                f.btnsrch.PerformClick()
                Assert.Equal("मतपेटी", f.txtwrd.Text)
                Assert.Equal(CStr(nextid), f.txtcode.Text)
                f.btndel.PerformClick()
                Assert.Equal("Word Deleted Successfully", b.Last)
                Assert.Equal(0, Rows("select * from tbl_word where word='मतपेटी'").Rows.Count)

                ' Once deleted, the same word is not found again.
                f.txtwrd.Text = "मतपेटी"
                f.btnsrch.PerformClick()
                Assert.Equal("No such Word exist", b.Last)
            End Using
        Finally
            ' Both the word and its log row are removed in Finally, so the next run's id and
            ' duplicate checks start from the seed data.
            Rows("delete from tbl_word where word='मतपेटी'")
            Rows("delete from tbl_wordadd_log where word='मतपेटी'")
        End Try
    End Sub

    <Fact>
    Public Sub Dictionary_file_is_written_where_the_editor_reads_it()
        Login()
        Dim p As String = Path.Combine(Application.StartupPath, "dicthindi1.txt")
        Try
            Using f As New Frmaddwrd, b As New Boxes
                f.Show()
                f.Btngenrate.PerformClick()
                Assert.Equal("File Genrated", b.Last)
            End Using
            Dim entries As String() = EditorEntries("dicthindi1.txt")
            ' The file must begin directly with a word: a leading line break would make entries(0)
            ' empty.
            Assert.Equal("क", entries(0))
            Assert.Contains("ज्व", entries)
            Assert.Contains("मतदान", entries)
            Assert.Contains("चुनावों", entries)
        Finally
            File.Delete(p)
        End Try
    End Sub

    ' ---------------------------------------------------------------- frmrightwrd

    <Fact>
    Public Sub Referred_words_are_saved_per_centre_and_updated()
        Login()
        Try
            Using f As New frmrightwrd, b As New Boxes
                f.Show()
                ' Right after loading, the centre list holds one centre only; after Cancel,
                ' further down, it lists every centre.
                Assert.Equal(New String() {"Head Office"}, f.chklstcen.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray())
                Assert.False(f.btnsave.Enabled)
                f.btnnw.PerformClick()
                f.btnsave.PerformClick()
                Assert.Equal("Please Enter The Default Word", b.Last)

                ' Typing in the word box fills ListBox1 with the dictionary words matching the
                ' typed text; here that is a single word.
                f.txtwrd.Text = "आ"
                Assert.Equal(New String() {"आयोग"}, f.ListBox1.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray())
                f.ListBox1.SelectedIndex = 0
                ' ListBox has no PerformClick, so the protected OnClick is called by reflection to
                ' raise Click as a mouse click would; the handler copies the selected word into
                ' txtwrd.
                GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.ListBox1, New Object() {EventArgs.Empty})
                Assert.Equal("आयोग", f.txtwrd.Text)
                f.txtdefwrd.Text = "कमीशन"
                f.btnsave.PerformClick()
                ' A referred word needs at least one checked centre, so this save is refused.
                Assert.Equal("Please Select The Center", b.Last)
                ' With chkcen checked the save goes through, and the row is stored with centre
                ' code 1.
                f.chkcen.Checked = True
                f.btnsave.PerformClick()
                Assert.Equal("Insertion Successfully", b.Last)
                Assert.Equal("कमीशन", Rows("select referredword from tbl_uni_referredword where word='आयोग' and centercode='1'").Rows(0)(0).ToString)
                ' The log row is keyed by the referred word, with the kind "Ref".
                Assert.Equal(1, Rows("select * from tbl_wordadd_log where word='कमीशन' and typeofmodification='Ref'").Rows.Count)

                ' Edit: the word of a checked centre gets the new referred word, not a second row.
                f.btnedit.PerformClick()
                f.txtwrd.Text = "आयोग"
                f.txtdefwrd.Text = "कमिश्नरी"
                f.chkcen.Checked = True
                f.btnsave.PerformClick()
                Assert.Equal("Updation Successfully", b.Last)
                Dim t As DataTable = Rows("select referredword from tbl_uni_referredword where word='आयोग'")
                Assert.Equal(1, t.Rows.Count)
                Assert.Equal("कमिश्नरी", t.Rows(0)(0).ToString)

                ' Cancel lists every centre.
                f.btncan.PerformClick()
                Assert.Equal(New String() {"Head Office", "North Bureau"}, f.chklstcen.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray())
            End Using
        Finally
            ' The referred-word rows and both log rows are removed, so the seeded data is as it
            ' was.
            Rows("delete from tbl_uni_referredword where word='आयोग'")
            Rows("delete from tbl_wordadd_log where word in ('कमीशन','कमिश्नरी')")
        End Try
    End Sub

    <Fact>
    Public Sub Referred_words_file_is_written_where_the_editor_reads_it()
        Login()
        Dim p As String = Path.Combine(Application.StartupPath, "dicthindiref-1.txt")
        Try
            Using f As New frmrightwrd, b As New Boxes
                f.Show()
                f.btngeneratefile.PerformClick()
                Assert.Equal("File Genrated", b.Last)
            End Using
            Dim entries As String() = EditorEntries("dicthindiref-1.txt")
            ' The first line is a filler: the editor takes only matches after index 0.
            Assert.Equal("!@#$%^", entries(0))
            ' Seeded words appear as whole lines of the generated file.
            Assert.Contains("तारीखें", entries)
            Assert.Contains("मतदान", entries)
        Finally
            File.Delete(p)
        End Try
    End Sub

    ' ---------------------------------------------------------------- editor's dictionary menu items

    Private Shared Function OpenStory(ByVal code As String) As editor
        ' Any lock row for the story is deleted first, so the editor does not refuse the story as
        ' open by another user.
        Module1.conn.getqueryresult("delete from employeework where storycode=@p0", code)
        ' storycode is set before showeditor, because the editor opens the story named there.
        Module1.storycode = code
        Galvevo.My.MyProject.Forms.Deskinchargeform.showeditor(code)
        ' The editor that showeditor opened is read from Module1.edit.
        Dim ed As editor = Module1.edit
        Dim until As Date = Now.AddSeconds(10)
        ' Timer2 loads the story on its tick and then turns itself off. The loop pumps messages
        ' until that happens, but gives up after 10 seconds, so a stuck load ends in failed
        ' assertions instead of a hang.
        Do While ed.Timer2.Enabled And Now < until
            Application.DoEvents()
        Loop
        Return ed
    End Function

    <Fact>
    Public Sub Editor_adds_the_word_at_the_caret_to_the_dictionary()
        Using b As New Boxes
            Dim main As Deskinchargeform = MainWindow()
            Try
                ' C-1-4077 is a seeded story whose text holds the phrases searched below.
                Dim ed As editor = OpenStory("C-1-4077")
                Dim at As Integer = ed.txtstory.Text.IndexOf("कर दीं")
                Assert.True(at >= 0, ed.txtstory.Text)
                ' The caret is placed one character inside the first word. The menu item takes the
                ' whole word around the caret, so the form must show the word without the text
                ' that follows the space.
                ed.txtstory.SelectionStart = at + 1
                ' The expected id is computed before the menu is used, so it can be compared with
                ' what the form fills in.
                Dim nextid As String = CStr(CInt(Rows("select max(cast(wordid as unsigned)) from tbl_word").Rows(0)(0)) + 1)
                ed.AddWordsToolStripMenuItem.PerformClick()
                ' The menu shows the default instance of addwords_r_click, so the test reads the
                ' form from My.Forms.
                Dim f As addwords_r_click = Galvevo.My.MyProject.Forms.addwords_r_click
                Assert.Equal("कर", f.txtwrd.Text)
                Assert.Equal(nextid, f.txtcode.Text)
                f.btnsave.PerformClick()
                Assert.Equal("Word Inserted Successfully", b.Last)
                Assert.Equal(nextid, Rows("select wordid from tbl_word where word='कर'").Rows(0)(0).ToString)
                Assert.Equal(1, Rows("select * from tbl_wordadd_log where word='कर' and typeofmodification='Add'").Rows.Count)
                f.Close()

                ' A word already in the dictionary is refused.
                ed.txtstory.SelectionStart = ed.txtstory.Text.IndexOf("तारीखें") + 2
                ed.AddWordsToolStripMenuItem.PerformClick()
                f = Galvevo.My.MyProject.Forms.addwords_r_click
                Assert.Equal("तारीखें", f.txtwrd.Text)
                f.btnsave.PerformClick()
                Assert.Equal("Word already exist", b.Last)
                f.Close()

                ' A word on a later line, with no space after it in the story.
                ed.txtstory.Text = "राज्य आयोग" & vbLf & "नगर" & vbLf & "निगम"
                ed.txtstory.SelectionStart = ed.txtstory.Text.IndexOf("नगर") + 1
                ed.AddWordsToolStripMenuItem.PerformClick()
                f = Galvevo.My.MyProject.Forms.addwords_r_click
                Assert.Equal("नगर", f.txtwrd.Text)
                f.Close()
            Finally
                ' savecheck is set to True before closing, so the close does not save the edited
                ' story, and the seeded text stays as it was.
                Module1.savecheck = True
                Galvevo.My.MyProject.Forms.MDIEDITOR.Close()
                Rows("delete from tbl_word where word='कर'")
                Rows("delete from tbl_wordadd_log where word='कर'")
                main.Dispose()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Add_words_without_the_dictionary_right_gives_a_message()
        Login()
        ' The right is saved here and restored in Finally, because it is shared module state that
        ' later tests read.
        Dim had As Boolean = Module1.dictotionaryright
        Module1.dictotionaryright = False
        Try
            Using b As New Boxes
                Dim f As addwords_r_click = Galvevo.My.MyProject.Forms.addwords_r_click
                ' Show runs the form's Load, which finds the right missing, shows the message and
                ' leaves Save disabled.
                f.Show()
                Assert.Equal("You do not have permission to add words in dictionary", b.Last)
                Assert.False(f.btnsave.Enabled)
                f.Close()
            End Using
        Finally
            Module1.dictotionaryright = had
        End Try
    End Sub

    <Fact>
    Public Sub Editor_offers_referred_words_and_suggestions_for_the_selection()
        Using b As New Boxes
            Login()
            Dim ed As editor = OpenStory("C-1-4077")
            Try
                Dim at As Integer = ed.txtstory.Text.IndexOf("तारीखें")
                ' The whole word is selected, because the Referred Word item works on the
                ' selection.
                ed.txtstory.Select(at, "तारीखें".Length)
                ed.ReferredWordToolStripMenuItem.PerformClick()
                Application.DoEvents()
                Dim r As Frmrefrence = Galvevo.My.MyProject.Forms.Frmrefrence
                Assert.Equal("तारीखें", r.txtword.Text)
                ' The seed holds exactly one referred word for the selected word.
                Assert.Equal(New String() {"तिथियाँ"}, r.ListBox1.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray())
                ' Replace writes the referred word over the selection, so the phrase around it
                ' reads with the new word.
                r.btnReplace.PerformClick()
                Assert.Contains("चुनाव की तिथियाँ घोषित", ed.txtstory.Text)

                at = ed.txtstory.Text.IndexOf("चुनाव")
                ed.txtstory.Select(at, "चुनाव".Length)
                ed.SuggestWordToolStripMenuItem1.PerformClick()
                Application.DoEvents()
                Dim s As Frmsynonyms = Galvevo.My.MyProject.Forms.Frmsynonyms
                ' Contains rather than Equal, so the test does not depend on how many suggestions
                ' are listed.
                Assert.Contains("चुनावों", s.ListBox1.Items.Cast(Of Object).Select(Function(o) o.ToString))
                s.Close()
            Finally
                ' Not saved: the story keeps its seeded text.
                Module1.savecheck = True
                Galvevo.My.MyProject.Forms.MDIEDITOR.Close()
            End Try
        End Using
    End Sub
End Class
