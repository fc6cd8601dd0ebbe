' UI tests that drive the desk in-charge main window's secondary forms by calling their event
' handlers directly, then check both the forms' controls and the database rows they wrote. Each
' test starts from MainWindow, which logs in and shows the shared main window. A test sets a
' form's My.Forms default instance to Nothing, so the handler's next access builds a fresh form. A
' Modals instance, while alive, answers every message box and modal form that a handler raises.
' Done disposes the forms and the main window, and Finally blocks put changed seed rows back so
' later tests find the same data.
Imports System.IO
Imports System.Reflection
Imports System.Drawing

''' <summary>
''' The main window's other forms on their own seed rows (db/seed.sql):
''' C-1-1401 (two versions, log, comments; read only), C-1-1402 category, C-1-1403 move date,
''' C-1-1404 comment save, C-1-1405 send to centre 3, C-3-1406 a story of centre 3; publication 2
''' with default desk 3; a chat of today from Anil to Priya; a news-list item of desk 1.
''' </summary>
Public Class OtherFormsTests

    ''' <summary>
    ''' The shared constructor runs once, before the first test of this class touches it. Settings,
    ''' the watchdog and the language table are therefore set up once for every test here, in this
    ''' order.
    ''' </summary>
    Shared Sub New()
        Module1.LoadSettings()
        Watchdog.Start()
        fill_language.Load()
    End Sub

    ''' <summary>
    ''' While it lives, keeps the text of each message box and closes it with Answer; a program form
    ''' shown modally goes to OnForm.
    ''' </summary>
    Private Class Modals
        Implements IDisposable
        ''' <summary>
        ''' Message texts in the order the boxes appeared. Tests compare the whole list against an
        ''' array, so an extra or missing box fails them as surely as a wrong text.
        ''' </summary>
        Public ReadOnly Texts As New List(Of String)
        ''' <summary>
        ''' The result given to every message box. It defaults to OK; a test passes No where the box
        ''' must be declined.
        ''' </summary>
        Public Answer As DialogResult
        ''' <summary>
        ''' Called on every tick for each visible modal form that is not a message box. The delegate
        ''' must close the form itself, for example by setting DialogResult. Otherwise it is called
        ''' again 30 ms later for the same form, which the share and print tests allow for.
        ''' </summary>
        Public OnForm As Action(Of Form)
        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread, so it also runs inside the message loop of
        ''' a ShowDialog. That lets it close a dialog while the Click that opened it is still
        ''' waiting.
        ''' </summary>
        Private ReadOnly t As New Timer With {.Interval = 30}

        Public Sub New(Optional ByVal answer As DialogResult = DialogResult.OK)
            Me.Answer = answer
            AddHandler t.Tick, AddressOf Tick
            t.Start()
        End Sub

        ''' <summary>
        ''' Each tick looks at every open form and deals only with modal ones that are showing.
        ''' Forms a test opens non-modally are left for the test to use.
        ''' </summary>
        Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
            ' The list is copied first because closing a form removes it from OpenForms while the
            ' loop is still walking the collection.
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                If Not (f.Visible AndAlso f.Modal) Then Continue For
                ' Message boxes are recognised by their runtime type name, and their text is read
                ' by MessageText before the box is closed.
                If f.GetType().Name = "MessageBoxForm" Then
                    Texts.Add(MessageText(f))
                    ' Setting DialogResult on a modal form hides it and makes its ShowDialog
                    ' return this value, so the handler that asked carries on.
                    f.DialogResult = Answer
                ElseIf OnForm IsNot Nothing Then
                    OnForm(f)
                Else
                    ' With no OnForm set, any other modal form is cancelled, so an unexpected
                    ' dialog cannot hang the test.
                    f.DialogResult = DialogResult.Cancel
                End If
            Next
        End Sub

        ''' <summary>
        ''' After Dispose nothing is intercepted any more. A modal shown later would block, which is
        ''' why each Using block wraps only the clicks that can raise one.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            t.Stop()
            t.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' Runs a handler by name with the form itself as sender and EventArgs.Empty, which is enough
    ''' for handlers that ignore their arguments. Handlers that read the sender or the event data
    ''' are called through Invoke directly with real arguments, as in the double-click and
    ''' cell-click tests.
    ''' </summary>
    Private Shared Sub Click(ByVal target As Object, ByVal handler As String)
        Invoke(target, handler, target, EventArgs.Empty)
    End Sub

    ' Logs in as admin and shows the main window.
    Private Shared Function MainWindow() As Deskinchargeform
        Login()
        ' The My.Forms default instance is the same object that the handlers of other forms reach.
        ' Done disposes it, and the next access after that builds a new window.
        Dim f As Deskinchargeform = Galvevo.My.MyProject.Forms.Deskinchargeform
        ' Any message box or modal form raised while the window loads is answered, so Show returns
        ' without user input.
        Using m As New Modals
            f.Show()
            ' Lets queued window messages, such as loading and grid filling, run before the test
            ' reads or clicks anything.
            Application.DoEvents()
        End Using
        Return f
    End Function

    ' Selects the story's row in the grid of the main window (what a click on it does).
    Private Shared Sub SelectStory(ByVal f As Deskinchargeform, ByVal code As String)
        ' First throws if no row carries the code, so the seed story must be among the rows the
        ' main window lists.
        Dim row As DataGridViewRow = f.DataGridViewStory.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("StoryCode").Value) = code)
        ' Setting CurrentCell raises the grid's selection events, as a click on the row does.
        ' Those events are what copy the code into the session.
        f.DataGridViewStory.CurrentCell = row.Cells("Heading")
        Application.DoEvents()
        ' Menu handlers later read Module1.storycode, so the test stops here if the selection did
        ' not reach it.
        Assert.Equal(code, Module1.storycode)
    End Sub

    ''' <summary>
    ''' Used for forms the program opens as new instances rather than through My.Forms. Last returns
    ''' the newest form of that type, and it throws if none is open.
    ''' </summary>
    Private Shared Function Opened(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ' Main window disposed, not closed: closing it ends the session and the process (exitcms).
    Private Shared Sub Done(ByVal ParamArray forms() As Form)
        For Each f As Form In forms
            ' Forms may be Nothing, when a test failed before getting them, or already disposed,
            ' when they closed themselves. Both cases are skipped.
            If f IsNot Nothing AndAlso Not f.IsDisposed Then f.Dispose()
        Next
        ' The main window is disposed last, after the forms that may still refer to it.
        Galvevo.My.MyProject.Forms.Deskinchargeform.Dispose()
    End Sub

    ' ---------------------------------------------------------------- new story, password, preferences

    <Fact>
    Public Sub New_story_creates_version_1_in_my_basket_and_an_empty_heading_is_refused()
        Dim f As Deskinchargeform = MainWindow()
        ' Assigning Nothing to a My.Forms property disposes any earlier instance, so the handler
        ' shows a new form with empty fields.
        Galvevo.My.MyProject.Forms.FrmNewStory = Nothing
        Click(f, "btnnewstory_Click")
        Dim n As FrmNewStory = Galvevo.My.MyProject.Forms.FrmNewStory
        Assert.True(n.Visible)
        Assert.Contains("Sports", n.cmbcategory.Items.Cast(Of String)())
        ' With the heading still empty, the create button must raise exactly one message box and
        ' nothing else.
        Using m As New Modals
            Click(n, "btncreate_Click")
            Assert.Equal({"Please enter the heading"}, m.Texts)
        End Using
        n.txtheading.Text = "Desk tools new story"
        n.cmbcategory.Text = "Sports"
        Click(n, "btncreate_Click")
        ' The story is found by its unique heading, and the single row shows the values a new
        ' story starts with.
        Dim s As DataTable = Rows("select storycode,version,status,deskcode,author,newstory from storyinfo where heading='Desk tools new story'")
        Dim code As String = CStr(s.Rows(0)("storycode"))
        Try
            Assert.Equal(1, s.Rows.Count)
            ' Only the prefix is fixed; the rest of the generated code varies, so the full code is
            ' read from the row.
            Assert.StartsWith("C-1-1-E001-", code)
            Assert.Equal({"1", "New", "1", "E001", "Y"}, {s.Rows(0)("version").ToString, s.Rows(0)("status").ToString, s.Rows(0)("deskcode").ToString, s.Rows(0)("author").ToString, s.Rows(0)("newstory").ToString})
            ' storycategories keeps the category's code while storyinfo keeps its name, so the
            ' same choice is checked in both tables.
            Assert.Equal("4", Rows("select category from storycategories where storycode=@p0", code).Rows(0)(0).ToString)
            Assert.Equal("Sports", Rows("select category from storyinfo where storycode=@p0", code).Rows(0)(0).ToString)
            Assert.Equal("E001", Rows("select assignedto from storyassignmentdetails where storycode=@p0", code).Rows(0)(0).ToString)
            Assert.Contains("Story created by", Rows("select description from storylog where storycode=@p0", code).Rows(0)(0).ToString)
            ' Creating the story also makes it the session's current story.
            Assert.Equal(code, Module1.storycode)
            ' The editor loads the story on its first Timer2 tick.
            Dim until As Date = Now.AddSeconds(10)
            ' Waits until Timer2 switches itself off, or 10 seconds pass, pumping messages so the
            ' timer can tick. And evaluates both sides, which is harmless here.
            Do While Module1.edit.Timer2.Enabled And Now < until
                Application.DoEvents()
            Loop
            ' A new story opens with an empty body and the typed heading on top.
            Assert.Equal("", Module1.edit.txtstory.Text)
            Assert.Equal("Desk tools new story", Module1.edit.txttopheading.Text)
        Finally
            ' Closing the editor may ask a question. Here it is answered No rather than the
            ' default OK.
            Using m As New Modals(DialogResult.No)
                Galvevo.My.MyProject.Forms.MDIEDITOR.Close()
            End Using
            ' Called with no forms: the new-story form and the editor are handled above, and this
            ' still disposes the main window.
            Done()
        End Try
    End Sub

    <Fact>
    Public Sub Change_password_checks_the_old_one_and_the_confirmation()
        Dim f As Deskinchargeform = MainWindow()
        ' The form acts on the session's employee, so switching to E002 makes it check and update
        ' that row, whose seeded password is the one restored in Finally.
        Module1.Empcode = "E002"
        Galvevo.My.MyProject.Forms.Frmchange_pass = Nothing
        Click(f, "ch_pass_Click")
        Dim p As Frmchange_pass = Galvevo.My.MyProject.Forms.Frmchange_pass
        Assert.True(p.Visible)
        Try
            Using m As New Modals
                ' First attempt: wrong old password, with matching new and confirmation fields.
                p.txtold.Text = "wrong" : p.txtnew.Text = "priya2" : p.txtconfirm.Text = "priya2"
                Click(p, "btnchange_Click")
                ' Second attempt: correct old password, but the confirmation differs from the new
                ' one.
                p.txtold.Text = "priya" : p.txtconfirm.Text = "other"
                Click(p, "btnchange_Click")
                ' Each failed attempt gives its own message, in this order, and no other box
                ' appears.
                Assert.Equal({"The old password is wrong", "The new password and its confirmation differ"}, m.Texts)
                ' Neither refused attempt touched the stored password.
                Assert.Equal("priya", Rows("select password from employee where employeecode='E002'").Rows(0)(0).ToString)
                p.txtconfirm.Text = "priya2"
                Click(p, "btnchange_Click")
            End Using
            ' The third attempt has all three fields consistent, so the row changes, and the
            ' session copy changes too.
            Assert.Equal("priya2", Rows("select password from employee where employeecode='E002'").Rows(0)(0).ToString)
            Assert.Equal("priya2", Module1.UserPass)
        Finally
            ' The seed password is put back even if an assertion failed, so the next run starts
            ' the same way.
            Rows("update employee set password='priya' where employeecode='E002'")
            Done(p)
        End Try
    End Sub

    <Fact>
    Public Sub Preferences_start_from_the_group_row_and_save_the_users_own()
        Dim f As Deskinchargeform = MainWindow()
        Galvevo.My.MyProject.Forms.Prefrence = Nothing
        Click(f, "cmdpreferences_Click")
        Dim p As Prefrence = Galvevo.My.MyProject.Forms.Prefrence
        Try
            ' The three boxes open with these values while E001 has no preference row of its own,
            ' which the Finally delete guarantees.
            Assert.Equal({"Remington", "Lohit Devanagari", "14"}, {p.cmbkeyboard.Text, p.cmbfont.Text, p.cmbfontsize.Text})
            p.cmbfontsize.Text = "18"
            Click(p, "btnsave_Click")
            ' Saving writes all three fields to E001's own row, including the two left unchanged.
            Dim r As DataTable = Rows("select defkeybord,def_font_name,font_size from user_preference where employeecode='E001'")
            Assert.Equal({"Remington", "Lohit Devanagari", "18"}, {r.Rows(0)(0).ToString, r.Rows(0)(1).ToString, r.Rows(0)(2).ToString})
            ' The session's font size follows the save at once, without a new login.
            Assert.Equal("18", Module1.deffntsize)
        Finally
            ' Removing the row lets the next run start again from the values asserted above.
            Rows("delete from user_preference where employeecode='E001'")
            Done(p)
        End Try
    End Sub

    ' ---------------------------------------------------------------- events, messenger, news list, about, legend

    <Fact>
    Public Sub Events_list_the_log_lines_of_the_desks_stories_of_the_day()
        Dim f As Deskinchargeform = MainWindow()
        Galvevo.My.MyProject.Forms.EventViewer = Nothing
        ' The desk in-charge has the Events button.
        Assert.True(f.ToolStripbuttonevent.Available)
        ' PerformClick raises the button's Click event as a user would, so no handler name is
        ' needed.
        f.ToolStripbuttonevent.PerformClick()
        Dim v As EventViewer = Galvevo.My.MyProject.Forms.EventViewer
        ' The codes are read before Done disposes the viewer, and the assertion comes after it.
        ' That way the viewer is disposed even when the assertion fails.
        Dim codes As List(Of String) = (From r As DataGridViewRow In v.dgvevents.Rows Select CStr(r.Cells("StoryCode").Value)).ToList()
        Done(v)
        Assert.Contains("C-1-1401", codes)
    End Sub

    <Fact>
    Public Sub Messenger_lists_logged_in_users_and_adds_the_line_to_the_days_row()
        Dim f As Deskinchargeform = MainWindow()
        ' A logtrack row for E002 at this machine's address counts as a logged-in user, and gives
        ' the message somewhere to be delivered.
        Rows("insert into logtrack(login_name,ipadd) values('E002','127.0.0.1')")
        Dim c As Formchat = Nothing
        Try
            Click(f, "MessAgeToolStripMenuItem_Click")
            c = Galvevo.My.MyProject.Forms.Formchat
            Assert.True(c.Visible)
            ' The display name has two spaces between its parts, as stored, and the exact string
            ' is needed to select it.
            Assert.Contains("Priya  Nair", c.comusers.Items.Cast(Of String)())
            ' Choosing the user loads the day's existing chat with that user into the chat box.
            c.comusers.Text = "Priya  Nair"
            Assert.Contains("Please file the flyover story", c.RTBchat.Text)
            c.txtmessage.Text = "Filed at noon"
            Click(c, "btnsend_Click")
            ' The date is formatted as yyyy/MM/dd to match how the day's row is stored.
            Dim msg As DataTable = Rows("select message from sendmessage where fromuser='Anil  Mehta' and touser='Priya  Nair' and tdate=@p0", Format(Date.Today, "yyyy/MM/dd"))
            ' Still one row for the day: the new line joins the existing chat text instead of
            ' adding a second row.
            Assert.Equal(1, msg.Rows.Count)
            Assert.Contains("Please file the flyover story", msg.Rows(0)(0).ToString)
            ' Each stored line starts with the sender's display name followed by an opening
            ' bracket.
            Assert.Contains("Anil  Mehta (", msg.Rows(0)(0).ToString)
            Assert.Contains("Filed at noon", c.RTBchat.Text)
            ' A sent message empties the input box.
            Assert.Equal("", c.txtmessage.Text)
            ' The line also reaches the user's address in logtrack (here this machine), where the
            ' messenger shows it on the tray icon.
            Dim until As Date = Now.AddSeconds(5)
            ' Delivery is not finished when the handler returns, so the loop pumps messages and
            ' sleeps for up to 5 seconds until the balloon shows the line.
            Do While Not c.NotifyIcon1.BalloonTipText.Contains("Filed at noon") And Now < until
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            Loop
            Assert.Equal("Message from Anil  Mehta: Filed at noon", c.NotifyIcon1.BalloonTipText)
        Finally
            ' Removes the logged-in marker so other tests do not see this user as online.
            Rows("delete from logtrack where login_name='E002'")
            Done(c)
        End Try
    End Sub

    <Fact>
    Public Sub Messenger_toolbar_lists_online_users_and_opens_the_chat_on_one()
        Dim f As Deskinchargeform = MainWindow()
        Galvevo.My.MyProject.Forms.frm_online_users = Nothing
        Click(f, "ToolStripButton2_Click")
        Dim o As frm_online_users = Galvevo.My.MyProject.Forms.frm_online_users
        Try
            Assert.Contains("Anil  Mehta", o.lstusers.Items.Cast(Of String)())
            ' Selecting a name and pressing chat must open the chat window already aimed at that
            ' user.
            o.lstusers.SelectedItem = "Anil  Mehta"
            Click(o, "btnchat_Click")
            Dim c As Formchat = Galvevo.My.MyProject.Forms.Formchat
            Assert.True(c.Visible)
            Assert.Equal("Anil  Mehta", c.comusers.Text)
            ' The chat window is disposed here because Done is given only the online-users form.
            c.Dispose()
        Finally
            Done(o)
        End Try
    End Sub

    <Fact>
    Public Sub Chat_history_shows_the_days_chat_with_the_chosen_user()
        ' The return value is not needed; the logged-in session and main window are.
        MainWindow()
        Rows("insert into logtrack(login_name,ipadd) values('E002','127.0.0.1')")
        Dim h As frmchathistory = Nothing
        Try
            ' Reading the default instance creates the chat form if no earlier test left one.
            Dim c As Formchat = Galvevo.My.MyProject.Forms.Formchat
            Galvevo.My.MyProject.Forms.frmchathistory = Nothing
            Click(c, "btnhistory_Click")
            h = Galvevo.My.MyProject.Forms.frmchathistory
            ' Changing the selection refills the history at once, with no button press.
            h.comusers.SelectedItem = "Priya  Nair"
            Assert.Contains("Please file the flyover story", h.RichTextBox1.Text)
            h.comusers.SelectedItem = "Anil  Mehta"
            ' A user with no chat today gets this exact placeholder instead of an empty box.
            Assert.Equal("No chat to display", h.RichTextBox1.Text)
            c.Dispose()
        Finally
            Rows("delete from logtrack where login_name='E002'")
            Done(h)
        End Try
    End Sub

    <Fact>
    Public Sub News_list_shows_the_desks_items_and_marks_one_done()
        Dim f As Deskinchargeform = MainWindow()
        Click(f, "CreateSuchiToolStripMenuItem_Click")
        ' The news list is found among the open forms, not through My.Forms.
        Dim n As frmNewslist = Opened(Of frmNewslist)()
        Try
            ' The seeded item is found by its heading prefix; First throws if the list does not
            ' show it.
            Dim row As DataGridViewRow = n.dgvnewslist.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("Heading").Value).StartsWith("Flyover work"))
            n.dgvnewslist.CurrentCell = row.Cells("Heading")
            Click(n, "btndone_Click")
            Assert.Equal("Done", Rows("select status from tbl_newslist where heading like 'Flyover work%'").Rows(0)(0).ToString)
        Finally
            ' The status goes back to New so the next run can mark the item again.
            Rows("update tbl_newslist set status='New' where heading like 'Flyover work%'")
            Done(n)
        End Try
    End Sub

    <Fact>
    Public Sub About_shows_the_version_and_Color_Legend_explains_the_colours()
        Dim f As Deskinchargeform = MainWindow()
        Dim about As String = Nothing
        Using m As New Modals
            ' The about box is modal. OnForm copies the text of all its top-level controls, joined
            ' by spaces, and closes it with OK so the handler can return.
            m.OnForm = Sub(d As Form)
                           about = String.Join(" ", d.Controls.Cast(Of Control)().Select(Function(x) x.Text))
                           d.DialogResult = DialogResult.OK
                       End Sub
            Click(f, "AboutMeToolStripMenuItem_Click")
        End Using
        Galvevo.My.MyProject.Forms.frmColorlegend = Nothing
        Click(f, "ToolStripMenuItem1_Click")
        Dim legend As frmColorlegend = Galvevo.My.MyProject.Forms.frmColorlegend
        ' The legend is a panel of controls whose text names a state and whose back colour shows
        ' it.
        Dim approved As Control = legend.pnllegend.Controls.Cast(Of Control)().First(Function(x) x.Text = "Approved")
        ' Values are captured first, so the legend is disposed before either assertion can fail.
        Done(legend)
        Assert.Contains("Version ", about)
        Assert.Equal(Color.LightGreen, approved.BackColor)
    End Sub

    ' ---------------------------------------------------------------- desk, publication, category, date

    <Fact>
    Public Sub Change_desk_lists_the_permitted_desks_and_switches_to_the_chosen_one()
        Dim f As Deskinchargeform = MainWindow()
        Galvevo.My.MyProject.Forms.frmchangedesk = Nothing
        Click(f, "TSCh_desk_Click")
        Dim d As frmchangedesk = Galvevo.My.MyProject.Forms.frmchangedesk
        Try
            ' Exactly these two desks, in this order, are offered to this user.
            Assert.Equal({"City", "National"}, d.Cmbdesks.Items.Cast(Of String)().ToArray())
            d.Cmbdesks.SelectedItem = "National"
            Click(d, "BtnChange_Click")
            ' Both session desk variables must follow the choice, since different code reads each
            ' one.
            Assert.Equal("2", Module1.userdeskcode)
            Assert.Equal("2", Module1.deskcod)
        Finally
            Done(d)
        End Try
    End Sub

    <Fact>
    Public Sub Change_publication_takes_its_default_desk_and_back()
        Dim f As Deskinchargeform = MainWindow()
        Galvevo.My.MyProject.Forms.frm_change_Publication = Nothing
        Click(f, "toolchnagepub_Click")
        Dim p As frm_change_Publication = Galvevo.My.MyProject.Forms.frm_change_Publication
        Try
            ' FindStringExact returns -1 for a missing entry, which would leave nothing selected
            ' and make the assertions fail.
            p.cmb_pub.SelectedIndex = p.cmb_pub.FindStringExact("Weekly Magazine")
            Click(p, "btnSend_Click")
            ' The magazine publication brings its own default desk, 3, and turns the magazine
            ' workflow flag to Y.
            Assert.Equal({"2", "3", "Y"}, {CStr(Module1.publicationcode), Module1.userdeskcode, Module1.Magazine_Workflow})
            ' The send handler may close the form, so the default instance is read again; My.Forms
            ' builds a new one if the old one was disposed.
            p = Galvevo.My.MyProject.Forms.frm_change_Publication
            p.Show()
            p.cmb_pub.SelectedIndex = p.cmb_pub.FindStringExact("Dainik Samachar")
            Click(p, "btnSend_Click")
            ' Going back to the daily publication restores publication 1, desk 1 and flag N.
            Assert.Equal({"1", "1", "N"}, {CStr(Module1.publicationcode), Module1.userdeskcode, Module1.Magazine_Workflow})
        Finally
            Done(p)
        End Try
    End Sub

    <Fact>
    Public Sub Change_category_sets_category_and_sub_category_and_needs_a_category()
        Dim f As Deskinchargeform = MainWindow()
        SelectStory(f, "C-1-1402")
        Galvevo.My.MyProject.Forms.frmchangecategory = Nothing
        Click(f, "ChangeCategoryToolStripMenuItem_Click")
        Dim c As frmchangecategory = Galvevo.My.MyProject.Forms.frmchangecategory
        Try
            ' The three hidden boxes carry the single story code, the list of codes to change and
            ' the current version.
            Assert.Equal({"C-1-1402", "C-1-1402", "1"}, {c.txthedden.Text, c.txthidden_storycodes.Text, c.txthiddenver.Text})
            ' The story's own category (City) is preselected.
            Assert.Equal("City", c.Listcategory.SelectedItem)
            ' Clearing the preselection lets the test check that OK refuses to run without a
            ' category.
            c.Listcategory.SelectedIndex = -1
            Using m As New Modals
                Click(c, "btnok_Click")
                Assert.Equal({"Please select the category"}, m.Texts)
            End Using
            c.Listcategory.SelectedItem = "Sports"
            ' Selecting a category fills the sub-category list with that category's entries only.
            Assert.Equal({"Cricket"}, c.Listsubcategory.Items.Cast(Of String)().ToArray())
            c.Listsubcategory.SelectedItem = "Cricket"
            Click(c, "btnok_Click")
            ' Categories are stored as codes: Sports is 4, and the chosen sub-category is 2.
            Assert.Equal("4", Rows("select category from storycategories where storycode='C-1-1402'").Rows(0)(0).ToString)
            Assert.Equal("2", Rows("select subcategory from storysubcategories where storycode='C-1-1402'").Rows(0)(0).ToString)
            ' The change also writes a line to the story log.
            Assert.Contains("Change category", Rows("select description from storylog where storycode='C-1-1402'").Rows(0)(0).ToString)
        Finally
            Done(c)
        End Try
    End Sub

    <Fact>
    Public Sub Move_story_puts_it_and_its_assignment_on_the_chosen_date()
        Dim f As Deskinchargeform = MainWindow()
        SelectStory(f, "C-1-1403")
        Galvevo.My.MyProject.Forms.frm_movenextdate = Nothing
        Click(f, "MToolStripMenuItem_Click")
        Dim m As frm_movenextdate = Galvevo.My.MyProject.Forms.frm_movenextdate
        Assert.Equal("C-1-1403", m.txtstcode.Text)
        ' The date picker starts on tomorrow, so saving without a change moves the story one day
        ' ahead.
        Assert.Equal(Date.Today.AddDays(1), m.dtmove.Value.Date)
        Using b As New Modals
            Click(m, "btnsearch_Click")
            ' The confirmation shows the new date in dd-MMM-yyyy form, exactly once.
            Assert.Equal({"Story successfully moved date for : " & Date.Today.AddDays(1).ToString("dd-MMM-yyyy")}, b.Texts)
        End Using
        ' The form is disposed before the database checks, which do not need it.
        Done(m)
        ' The story, its assignment and the assignment detail must all move together, or the story
        ' and its task would fall on different days.
        Assert.Equal(Date.Today.AddDays(1), CDate(Rows("select storydate from storyinfo where storycode='C-1-1403'").Rows(0)(0)).Date)
        Assert.Equal(Date.Today.AddDays(1), CDate(Rows("select assigneddate from storyassignment where sno=1401").Rows(0)(0)).Date)
        Assert.Equal(Date.Today.AddDays(1), CDate(Rows("select duedate from storyassignmentdetails where storycode='C-1-1403'").Rows(0)(0)).Date)
    End Sub

    ' ---------------------------------------------------------------- log, versions, comments

    <Fact>
    Public Sub Story_log_shows_the_log_of_the_selected_story()
        Dim f As Deskinchargeform = MainWindow()
        SelectStory(f, "C-1-1401")
        Galvevo.My.MyProject.Forms.frmstorylog = Nothing
        Click(f, "StoryLogToolStripMenuItem_Click")
        Dim l As frmstorylog = Galvevo.My.MyProject.Forms.frmstorylog
        Dim text As String = l.txtstorylog.Text
        Done(l)
        ' The log text shows the actor's name followed by the action.
        Assert.Contains("Priya  Nair Submit story", text)
    End Sub

    <Fact>
    Public Sub Version_details_lead_to_one_versions_heading_and_text()
        Dim f As Deskinchargeform = MainWindow()
        SelectStory(f, "C-1-1401")
        Click(f, "VersionDetailsToolStripMenuItem_Click")
        Dim d As versiondetails = Opened(Of versiondetails)()
        Dim v As versioncontrol = Nothing
        Try
            Assert.True(d.lstversionhistory.Items.Count > 0)
            d.lstversionhistory.SelectedIndex = 0
            ' The double-click handler reads its sender and mouse data, so it gets the list box
            ' and a left-button, two-click MouseEventArgs at position 5,5.
            Invoke(d, "lstversionhistory_MouseDoubleClick", d.lstversionhistory, New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
            v = Opened(Of versioncontrol)()
            Assert.Equal("C-1-1401", v.txtstorycode.Text)
            ' The order of the version list is not relied on, so both sides are compared sorted.
            Assert.Equal({"1", "2"}, v.comversion.Items.Cast(Of String)().OrderBy(Function(x) x).ToArray())
            Assert.Equal("Flyover work to finish by June", v.rtfheading.Text)
        Finally
            ' v stays Nothing if the second form never opened; Done skips it.
            Done(d, v)
        End Try
    End Sub

    <Fact>
    Public Sub Compare_versions_marks_the_changed_word_and_needs_both_texts()
        Dim f As Deskinchargeform = MainWindow()
        SelectStory(f, "C-1-1401")
        Galvevo.My.MyProject.Forms.VersionCompare = Nothing
        Click(f, "ToolStripMenuItem7_Click")
        Dim c As VersionCompare = Galvevo.My.MyProject.Forms.VersionCompare
        Assert.Equal("C-1-1401", c.lblstoryCode.Text)
        Try
            Using m As New Modals
                ' With no versions chosen, OK must refuse with one message.
                Click(c, "btnok_Click")
                Assert.Equal({"Please give story for compare"}, m.Texts)
            End Using
            c.cmbVersion1.SelectedItem = "1"
            c.cmbVersion2.SelectedItem = "2"
            Click(c, "btnok_Click")
            ' The second pane marks the word that differs from version 1. Selecting its four
            ' characters exposes their colour through SelectionColor.
            Dim at As Integer = c.RichTextBox2.Text.IndexOf("July")
            c.RichTextBox2.Select(at, 4)
            Assert.Equal(Color.Red, c.RichTextBox2.SelectionColor)
            c.RichTextBox2.Select(c.RichTextBox2.Text.IndexOf("flyover"), 7)
            ' A word present in both versions keeps the ordinary colour.
            Assert.NotEqual(Color.Red, c.RichTextBox2.SelectionColor)
            ' A quote stored in both versions shows as a quote mark in both panes.
            Module1.conn.getqueryresult("insert into storyinfo (storycode,version,heading,story,author,status) values (@p0,1,'Quote',@p1,'E001','New'),(@p2,2,'Quote',@p3,'E001','New')", "C-1-QUOTE", "He said <DBL-QTS>yes<DBL-QTS> today", "C-1-QUOTE", "He said <DBL-QTS>yes<DBL-QTS> today")
            ' Changing the label makes the form use the new code. Each combo is set to -1 first,
            ' so choosing the same item again still raises its change event and reloads the pane.
            c.lblstoryCode.Text = "C-1-QUOTE"
            c.cmbVersion1.SelectedIndex = -1
            c.cmbVersion1.SelectedItem = "1"
            c.cmbVersion2.SelectedIndex = -1
            c.cmbVersion2.SelectedItem = "2"
            ' Loading a version turns the marker into a real double quote, and this happens
            ' without pressing OK.
            Assert.Equal("He said ""yes"" today", c.RichTextBox1.Text)
            Assert.Equal("He said ""yes"" today", c.RichTextBox2.Text)
            ' A new word at the start of the second version is marked too.
            Module1.conn.getqueryresult("update storyinfo set story=@p0 where storycode='C-1-QUOTE' and version=2", "Now he said <DBL-QTS>yes<DBL-QTS> today")
            c.cmbVersion2.SelectedIndex = -1
            c.cmbVersion2.SelectedItem = "2"
            Click(c, "btnok_Click")
            ' The first three characters are the new word.
            c.RichTextBox2.Select(0, 3)
            Assert.Equal(Color.Red, c.RichTextBox2.SelectionColor)
        Finally
            ' The extra story is deleted even on failure, since its code would collide on the next
            ' run's insert.
            Module1.conn.getqueryresult("delete from storyinfo where storycode='C-1-QUOTE'")
            Done(c)
        End Try
    End Sub

    <Fact>
    Public Sub Comments_show_the_latest_comment_of_the_selected_story()
        Dim f As Deskinchargeform = MainWindow()
        SelectStory(f, "C-1-1401")
        Galvevo.My.MyProject.Forms.frmcomment = Nothing
        Click(f, "CommentsToolStripMenuItem_Click")
        Dim c As frmcomment = Galvevo.My.MyProject.Forms.frmcomment
        Dim text As String = c.rtfcomment.Text
        Done(c)
        ' The box shows the latest comment exactly, with nothing added.
        Assert.Equal("Check the date with the engineer", text)
    End Sub

    <Fact>
    Public Sub Saving_a_comment_needs_text_and_adds_a_comment_version()
        Dim f As Deskinchargeform = MainWindow()
        SelectStory(f, "C-1-1404")
        Galvevo.My.MyProject.Forms.frmcomment = Nothing
        Click(f, "CommentsToolStripMenuItem_Click")
        Dim c As frmcomment = Galvevo.My.MyProject.Forms.frmcomment
        Try
            ' An empty comment must be refused with one message before anything is stored.
            c.rtfcomment.Text = ""
            Using m As New Modals
                Click(c, "cmdsave_Click_1")
                Assert.Equal({"Please enter comments first."}, m.Texts)
            End Using
            ' The text contains an apostrophe, and both tables must keep it unchanged.
            c.rtfcomment.Text = "Add the volunteers' count"
            Click(c, "cmdsave_Click_1")
            ' The comment lands in storycomments and is also copied onto the story's row.
            Assert.Equal("Add the volunteers' count", Rows("select description from storycomments where storycode='C-1-1404'").Rows(0)(0).ToString)
            Assert.Equal("Add the volunteers' count", Rows("select comments from storyinfo where storycode='C-1-1404'").Rows(0)(0).ToString)
        Finally
            Done(c)
        End Try
    End Sub

    <Fact>
    Public Sub Story_preview_lays_the_story_out_in_columns_and_converts_it_to_PDF()
        MainWindow()
        ' The story's layout file is built by Savestyfile and stored on the seed row, so the
        ' preview has content to lay out.
        Rows("update storyinfo set styfile=@p0 where storycode='C-1-1402'", Module1.Savestyfile("C-1-1402", "E002", "Stadium gets new floodlights", "The stadium will get new floodlights before the league.", 1, "2", "E002", 9, 55, Date.Today.ToString("yyyy/MM/dd"), "CENTER", "", "0", "0"))
        Dim pdf As String = Path.Combine(Application.StartupPath, "preview.pdf")
        ' An old PDF is removed first, so finding one later shows that this run produced it.
        File.Delete(pdf)
        Galvevo.My.MyProject.Forms.frmstorypreview = Nothing
        Dim p As frmstorypreview = Galvevo.My.MyProject.Forms.frmstorypreview
        ' The code is placed in the label before Show, and showing the form is what builds the
        ' preview.
        p.lblpreview.Text = "C-1-1402"
        p.Show()
        ' The layout is checked through the HTML file the preview writes under
        ' PreviewStory/samples.
        Dim html As String = File.ReadAllText(Path.Combine(Application.StartupPath, "PreviewStory", "samples", "preview.html"))
        Done(p)
        Assert.Contains("columns : 2,", html)
        Assert.Contains("floodlights before the league", html)
        Assert.True(File.Exists(pdf))
        ' The first four bytes, read as text, must be the PDF file signature.
        Assert.StartsWith("%PDF", File.ReadAllText(pdf).Substring(0, 4))
    End Sub

    ' ---------------------------------------------------------------- reminder, backup

    <Fact>
    Public Sub Reminder_checks_its_fields_and_pops_up_a_near_alarm()
        ' Near midnight the time plus two minutes can pass 00:00; at 23:59 it becomes 00:01, which
        ' reads as earlier than now. So the test is skipped in that window.
        If Now.Hour = 23 AndAlso Now.Minute >= 50 Then Return
        MainWindow()
        Galvevo.My.MyProject.Forms.reminder = Nothing
        Galvevo.My.MyProject.Forms.Formnotifiy = Nothing
        Dim c As Formchat = Galvevo.My.MyProject.Forms.Formchat
        Click(c, "btnreminder_Click")
        Dim r As reminder = Galvevo.My.MyProject.Forms.reminder
        Try
            Using m As New Modals
                ' An empty subject is refused first and must be the first message.
                r.remaindtext.Text = ""
                Click(r, "btnsave_Click")
                r.remaindtext.Text = "Call the engineer"
                ' An hour earlier is a past time, which the save must refuse.
                r.alarmtime.Text = Now.AddHours(-1).ToString("HH:mm")
                ' Before 01:00 an hour earlier wraps to the previous evening; at 00:30 it gives
                ' 23:30, which reads as later. So that check runs only from 01:00.
                If Now.Hour >= 1 Then Click(r, "btnsave_Click")
                Assert.Equal("Remainder subject should not be empty", m.Texts(0))
                If Now.Hour >= 1 Then Assert.StartsWith("Time is not less then current time", m.Texts(1))
            End Using
            ' Two minutes ahead counts as near, so saving raises the notification at once.
            r.alarmtime.Text = Now.AddMinutes(2).ToString("HH:mm")
            Click(r, "btnsave_Click")
            ' After a valid save the reminder form hides itself.
            Assert.False(r.Visible)
            Dim n As Formnotifiy = Galvevo.My.MyProject.Forms.Formnotifiy
            Assert.True(n.Visible)
            ' The notification must sit fully inside the screen's working area, so no part is
            ' hidden; its bounds are printed if not.
            Assert.True(Screen.PrimaryScreen.WorkingArea.Contains(n.Bounds), n.Bounds.ToString())
            Assert.Equal("Call the engineer", n.labdata.Text)
            ' The notification's button disposes the form rather than just hiding it.
            Click(n, "Button1_Click")
            Assert.True(n.IsDisposed)
        Finally
            Done(r, c)
        End Try
    End Sub

    <Fact>
    Public Sub Local_saved_files_are_listed_and_shown()
        MainWindow()
        ' The folder is the user's local save folder, built the way the program builds it, and
        ' ends with the employee code.
        Dim dir As String = changepath.pathchnage(changepath.Add_ServerName(Module1.userfolder) & Module1.filepathspretor & "E001")
        Directory.CreateDirectory(dir)
        File.WriteAllText(dir & Module1.filepathspretor & "flyover-draft.txt", "Draft of the flyover story", System.Text.Encoding.UTF8)
        Galvevo.My.MyProject.Forms.BackUp = Nothing
        Click(Galvevo.My.MyProject.Forms.Deskinchargeform, "cmdlocalsave_Click")
        Dim b As BackUp = Galvevo.My.MyProject.Forms.BackUp
        Try
            ' The same BackUp form serves two purposes, and the caption shows which one opened it.
            Assert.Equal("Local saved files", b.Text)
            Assert.Contains("flyover-draft.txt", b.listbackup.Items.Cast(Of String)())
            b.listbackup.SelectedItem = "flyover-draft.txt"
            ' Selecting a file name shows that file's text in the box below.
            Assert.Contains("Draft of the flyover story", b.RTBbackup.Text)
        Finally
            File.Delete(dir & Module1.filepathspretor & "flyover-draft.txt")
            Done(b)
        End Try
    End Sub

    <Fact>
    Public Sub Backup_lists_the_days_backups_checks_another_date_and_copies_into_the_editor()
        MainWindow()
        ' Before 04:00 the previous day's folder is used, so at 03:00 the files go under
        ' yesterday's ddMMyy name. The backup list is read from the same folder.
        Dim day As String = If(Now.Hour < 4, Date.Today.AddDays(-1), Date.Today).ToString("ddMMyy")
        Dim dir As String = Path.Combine(Application.StartupPath, "stybackup", day, "E001")
        Directory.CreateDirectory(dir)
        File.WriteAllText(Path.Combine(dir, "flyover-backup.sty"), "Backup of the flyover story", System.Text.Encoding.UTF8)
        ' As the editor's Backup button opens it.
        Dim ed As New editor
        Module1.edit = ed
        Module1.bal1 = True
        ' A new BackUp is shown directly with bal1 set, which gives the Backup caption rather than
        ' the local-save one.
        Dim b As New BackUp
        Try
            b.Show()
            Assert.Equal("Backup", b.Text)
            b.listbackup.SelectedItem = "flyover-backup.sty"
            Assert.Contains("Backup of the flyover story", b.RTBbackup.Text)
            Using m As New Modals
                ' Moving the date five years back finds no folder and raises this message,
                ' including its leading space.
                b.DTPbackup.Value = Date.Today.AddYears(-5)
                Assert.Equal({" Sorry,there are no backup available"}, m.Texts)
            End Using
            ' Copy closes the form and puts the selected backup's text into the editor held in
            ' Module1.edit.
            Click(b, "btncopy_Click")
            Assert.True(b.IsDisposed)
            Assert.Equal("Backup of the flyover story", ed.txtstory.Text)
        Finally
            File.Delete(Path.Combine(dir, "flyover-backup.sty"))
            Done(b, ed)
        End Try
    End Sub

    ' ---------------------------------------------------------------- sending to centres, Facebook

    <Fact>
    Public Sub Send_to_centre_needs_a_centre_and_copies_the_story_there()
        Dim f As Deskinchargeform = MainWindow()
        SelectStory(f, "C-1-1405")
        Galvevo.My.MyProject.Forms.SendToCenter = Nothing
        Click(f, "ToWebToolStripMenuItem_Click")
        Dim s As SendToCenter = Galvevo.My.MyProject.Forms.SendToCenter
        Try
            ' The centres appear as children of the tree's first root node, and only one is
            ' offered.
            Dim centres As List(Of String) = (From n As TreeNode In s.tvcenter.Nodes(0).Nodes Select n.Text).ToList()
            Assert.Equal({"South Printing Centre"}, centres)
            Using m As New Modals
                ' Sending with no centre checked is refused with one message.
                Click(s, "btnSend_Click")
                Assert.Equal({"Please select the center"}, m.Texts)
            End Using
            ' Checking the node is the selection the send handler reads.
            s.tvcenter.Nodes(0).Nodes(0).Checked = True
            Click(s, "btnSend_Click")
            ' The transfer is recorded with the target centre, the updated flag Y and the sender's
            ' code.
            Dim c As DataTable = Rows("select centerto,updated,sendby from communicationinfo where storycode='C-1-1405'")
            Assert.Equal({"3", "Y", "E001"}, {c.Rows(0)(0).ToString, c.Rows(0)(1).ToString, c.Rows(0)(2).ToString})
            ' The copy made at centre 3 gets a code starting R-3- and keeps the heading. It
            ' records where it came from in source and sourcecode.
            Dim copy As DataTable = Rows("select status,centercode,source,sourcecode from storyinfo where storycode like 'R-3-%' and heading='Metro trial run next week'")
            Assert.Equal(1, copy.Rows.Count)
            Assert.Equal({"New", "3", "Center", "1"}, {copy.Rows(0)(0).ToString, copy.Rows(0)(1).ToString, copy.Rows(0)(2).ToString, copy.Rows(0)(3).ToString})
        Finally
            Done(s)
        End Try
    End Sub

    <Fact>
    Public Sub Transmission_report_lists_what_the_centre_sent()
        Dim f As Deskinchargeform = MainWindow()
        Galvevo.My.MyProject.Forms.frm_comm_news = Nothing
        Click(f, "FileTransmisionReportToolStripMenuItem_Click")
        Dim r As frm_comm_news = Galvevo.My.MyProject.Forms.frm_comm_news
        Try
            ' The search runs with the form's default filters.
            Click(r, "btnSearch_Click")
            ' Only rows with this heading are kept, and their destinations must be exactly the one
            ' centre.
            Dim dest As List(Of String) = (From x As DataGridViewRow In r.DataGridView1.Rows Where CStr(x.Cells("Heading").Value) = "Flyover work to finish by June" Select CStr(x.Cells("Destination").Value)).ToList()
            Assert.Equal({"South Printing Centre"}, dest)
        Finally
            Done(r)
        End Try
    End Sub

    <Fact>
    Public Sub Facebook_post_is_queued_on_MySQL()
        MainWindow()
        Galvevo.My.MyProject.Forms.SendToFacebook = Nothing
        Dim s As SendToFacebook = Galvevo.My.MyProject.Forms.SendToFacebook
        ' The hidden fields the main window would fill are set directly, then the form is shown.
        s.txthedden.Text = "C-1-1401"
        s.txthidden_head.Text = "Flyover work to finish by June"
        s.txtcontent.Text = "The flyover's opening is in July"
        s.Show()
        Using m As New Modals
            Click(s, "btnPost_Click")
            Assert.Equal({"Successfully Send.."}, m.Texts)
        End Using
        ' The queue row is read before the form is disposed. Status N marks a post not yet sent.
        Dim q As DataTable = Rows("select send_text,send_type,status,empcode from tbl_social_media where storycode='C-1-1401'")
        Done(s)
        Assert.Equal(1, q.Rows.Count)
        Assert.Equal({"The flyover's opening is in July", "Facebook", "N", "E001"}, {q.Rows(0)(0).ToString, q.Rows(0)(1).ToString, q.Rows(0)(2).ToString, q.Rows(0)(3).ToString})
    End Sub

    ' ---------------------------------------------------------------- other centres' stories

    <Fact>
    Public Sub Centre_stories_are_searched_previewed_and_pulled_into_my_centre()
        Dim f As Deskinchargeform = MainWindow()
        Galvevo.My.MyProject.Forms.Frm_Centers_News = Nothing
        Click(f, "Toolcenterstory_Click")
        Dim c As Frm_Centers_News = Galvevo.My.MyProject.Forms.Frm_Centers_News
        Try
            Using m As New Modals
                Click(c, "btnsearch_Click")
                ' Searching before a centre is chosen is refused with one message.
                Assert.Equal({"Please select center which you want to search"}, m.Texts)
            End Using
            c.cmb_center.SelectedIndex = c.cmb_center.FindStringExact("South Printing Centre")
            ' The first desk entry is taken, which here is enough to find the story.
            c.cmb_desk.SelectedIndex = 0
            ' A night user searches the news day.
            c.dtp_from.Value = NewsDay()
            c.dtp_dateto.Value = NewsDay().AddDays(1)
            Click(c, "btnsearch_Click")
            ' Single requires exactly one row for the story, which also catches duplicates.
            Dim row As DataGridViewRow = c.DataGridView1.Rows.Cast(Of DataGridViewRow)().Single(Function(x) CStr(x.Cells("StoryCode").Value) = "C-3-1406")
            Assert.Equal("Port handles record cargo", CStr(row.Cells("Heading").Value))
            ' The cell-click handler reads the row and column from its event data, so the same
            ' cell is made current and passed in.
            c.DataGridView1.CurrentCell = row.Cells(4)
            Invoke(c, "DataGridView1_CellClick", c.DataGridView1, New DataGridViewCellEventArgs(4, row.Index))
            Assert.Contains("record cargo volume", c.RichTextBox1.Text)
            Using m As New Modals
                ' Pulling is a public method on the form and is called directly.
                c.CreateNewStory_center()
                Assert.Equal({"Successfully Pulled"}, m.Texts)
            End Using
            ' The pulled copy has the original heading with the suffix -(A) and its own code.
            Dim pulled As DataTable = Rows("select storycode,centercode,deskcode,author,status from storyinfo where heading='Port handles record cargo -(A)'")
            Assert.Equal(1, pulled.Rows.Count)
            ' The copy belongs to this centre and this user, and starts as New.
            Assert.Equal({"1", "E001", "New"}, {pulled.Rows(0)(1).ToString, pulled.Rows(0)(3).ToString, pulled.Rows(0)(4).ToString})
            ' The pulled story is also assigned to the user who pulled it.
            Assert.Equal(1, Rows("select * from storyassignmentdetails where storycode=@p0 and assignedto='E001'", pulled.Rows(0)(0)).Rows.Count)
        Finally
            Done(c)
        End Try
    End Sub

    ' ---------------------------------------------------------------- archive, manuals (desktop opener)

    ''' <summary>
    ''' While it lives, an "xdg-open" first on PATH stands for the desktop's opener (Module1.shellexecute
    ''' runs it on Linux) and writes what it was asked to open to a log.
    ''' </summary>
    Private Class DesktopOpener
        Implements IDisposable
        ''' <summary>
        ''' A GUID in the name gives every instance its own folder, so parallel or leftover runs do
        ''' not share a log.
        ''' </summary>
        Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "h14-opener-" & Guid.NewGuid().ToString("N"))
        Private ReadOnly log As String = Path.Combine(dir, "opened.txt")
        Private ReadOnly oldPath As String = Environment.GetEnvironmentVariable("PATH")

        Public Sub New()
            Directory.CreateDirectory(dir)
            ' The script appends its first argument, quoted, as one line to the log file.
            File.WriteAllText(Path.Combine(dir, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & log & """" & vbLf)
            ' The script must be executable before it can be found on PATH, and waiting makes sure
            ' chmod has finished.
            Process.Start("chmod", "+x """ & Path.Combine(dir, "xdg-open") & """").WaitForExit()
            ' Putting the folder at the front of PATH, separated by a colon, makes this script win
            ' over any real opener.
            Environment.SetEnvironmentVariable("PATH", dir & ":" & oldPath)
        End Sub

        ' The lines written so far, waiting up to five seconds for the expected count.
        Public Function Opened(ByVal count As Integer) As String()
            ' The loop returns as soon as the count is reached, or after 5 seconds with whatever
            ' was logged, so a missing open fails the assertion instead of hanging the test.
            Dim until As Date = Now.AddSeconds(5)
            Do
                Dim lines As String() = If(File.Exists(log), File.ReadAllLines(log), New String() {})
                If lines.Length >= count Or Now > until Then Return lines
                Threading.Thread.Sleep(50)
            Loop
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            ' PATH is restored before the folder is deleted, so later processes never look in a
            ' missing directory.
            Environment.SetEnvironmentVariable("PATH", oldPath)
            Directory.Delete(dir, True)
        End Sub
    End Class

    <Fact>
    Public Sub Archival_opens_the_archive_login_of_the_user_in_the_browser()
        Dim f As Deskinchargeform = MainWindow()
        Try
            Using o As New DesktopOpener
                Click(f, "ToolStripButton3_Click")
                ' Exactly one address is opened: the archive page carrying the logged-in user's
                ' name and password as query values.
                Assert.Equal({"http://127.0.0.1/library?username=admin&password=admin"}, o.Opened(1))
            End Using
        Finally
            Done()
        End Try
    End Sub

    <Fact>
    Public Sub Help_opens_the_desk_in_charge_and_reporter_manuals()
        Dim f As Deskinchargeform = MainWindow()
        Try
            Using o As New DesktopOpener
                Click(f, "DeskInchargeToolStripMenuItem_Click")
                Click(f, "ReporterToolStripMenuItem_Click")
                ' The two opens may finish in either order, so the log is sorted before comparing.
                Dim opened As String() = o.Opened(2).OrderBy(Function(x) x).ToArray()
                Assert.Equal({Path.Combine(Application.StartupPath, "DeskIn.pdf"), Path.Combine(Application.StartupPath, "Reporter.pdf")}, opened)
                For Each pdf As String In opened
                    ' Each opened path must be a real PDF file in the startup folder.
                    Assert.StartsWith("%PDF-", File.ReadAllText(pdf))
                Next
            End Using
        Finally
            Done()
        End Try
    End Sub

    ' ---------------------------------------------------------------- sharing from the editor

    <Fact>
    Public Sub Editor_share_buttons_queue_Twitter_and_Web_posts_and_need_a_selection()
        MainWindow()
        Dim ed As New editor
        ' The editor's caption carries the story code after Editor-, and the web form's hidden box
        ' must show that code.
        ed.Text = "Editor-C-1-1407"
        ed.txttopheading.Text = "Ring road opens to traffic"
        ed.txtstory.Text = "The ring road opens on Monday. Buses will use it from June."
        Galvevo.My.MyProject.Forms.SendToTweetwer = Nothing
        Galvevo.My.MyProject.Forms.SendToWeb = Nothing
        Try
            Using m As New Modals
                ' An empty selection is refused before any share form opens.
                ed.txtstory.Select(0, 0)
                Click(ed, "ToolStripButton6_Click")
                Assert.Equal({"Please select matter"}, m.Texts)
                Dim posted As Form = Nothing
                ' The Twitter form opens modally. It is remembered so later ticks while it is
                ' still open do not post twice, and BeginInvoke runs the post after the tick
                ' handler returns.
                m.OnForm = Sub(d As Form)
                               If d Is posted Then Return
                               posted = d
                               d.BeginInvoke(New MethodInvoker(Sub() Click(d, "btnPost_Click")))
                           End Sub
                ' The first 30 characters are exactly the first sentence, The ring road opens on
                ' Monday., which becomes the tweet's text.
                ed.txtstory.Select(0, 30)
                Click(ed, "ToolStripButton6_Click")
                ' The Web button's form is not modal; it is fetched and posted below.
                Click(ed, "ToolStripButton11_Click")
                Dim w As SendToWeb = Galvevo.My.MyProject.Forms.SendToWeb
                Assert.Equal("C-1-1407", w.txthedden.Text)
                Click(w, "btnPost_Click")
                ' The refusal comes first, then one success each from the Twitter and Web posts.
                Assert.Equal({"Please select matter", "Successfully Send..", "Successfully Send.."}, m.Texts)
            End Using
            ' Sorting by send_type puts Twitter before Web.
            Dim q As DataTable = Rows("select send_type,heading,send_text from tbl_social_media where storycode='C-1-1407' order by send_type")
            Assert.Equal({"Twitter", "Ring road opens to traffic", "The ring road opens on Monday."}, {q.Rows(0)(0).ToString, q.Rows(0)(1).ToString, q.Rows(0)(2).ToString})
            Assert.Equal({"Web", "Ring road opens to traffic"}, {q.Rows(1)(0).ToString, q.Rows(1)(1).ToString})
            ' The Web post carries text beyond the 30-character selection, including the second
            ' sentence.
            Assert.Contains("Buses will use it from June.", q.Rows(1)(2).ToString)
        Finally
            Rows("delete from tbl_social_media where storycode='C-1-1407'")
            Done(ed)
        End Try
    End Sub

    ' ---------------------------------------------------------------- printing (to the PDF printer of scripts/printer.sh)

    <Fact>
    Public Sub Backup_saves_the_shown_file_as_rtf_prints_it_and_previews_it()
        MainWindow()
        Dim day As String = If(Now.Hour < 4, Date.Today.AddDays(-1), Date.Today).ToString("ddMMyy")
        Dim dir As String = Path.Combine(Application.StartupPath, "stybackup", day, "E001")
        Directory.CreateDirectory(dir)
        File.WriteAllText(Path.Combine(dir, "bridge-backup.sty"), "Backup of the bridge story", System.Text.Encoding.UTF8)
        ' The path has no extension, because the save handler adds .rtf to the chosen name.
        Dim saved As String = Path.Combine(Path.GetTempPath(), "bridge-saved-" & Guid.NewGuid().ToString("N"))
        Module1.bal1 = True
        Dim b As New BackUp
        ' The dialogs seen, in order; compared at the end against save, print and preview.
        Dim shown As New List(Of String)
        Dim since As Date = Now
        Try
            b.Show()
            b.listbackup.SelectedItem = "bridge-backup.sty"
            Using m As New Modals
                m.OnForm = Sub(d As Form)
                               ' The print preview is named by its type; the other dialogs are
                               ' named by their caption.
                               Dim name As String = If(TypeOf d Is PrintPreviewDialog, "PrintPreviewDialog", d.Text)
                               ' OnForm fires every tick while a dialog stays open, so a name
                               ' equal to the last one is not added again.
                               If shown.Count = 0 OrElse shown.Last() <> name Then shown.Add(name)
                               ' A save dialog is recognised by a non-public owner field holding a
                               ' SaveFileDialog. Every other modal form, such as print or preview,
                               ' is closed with OK at once.
                               Dim owner As FieldInfo = d.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)
                               Dim sfd As SaveFileDialog = If(owner Is Nothing, Nothing, TryCast(owner.GetValue(d), SaveFileDialog))
                               If sfd Is Nothing Then
                                   d.DialogResult = DialogResult.OK
                               ElseIf (Now - since).TotalMilliseconds > 1500 Then
                                   ' Answered once it has stood 1.5 s: Mono's file dialog deadlocks when
                                   ' closed while its thumbnail thread runs.
                                   AnswerFile(sfd, saved)
                               End If
                           End Sub
                ' The clock is reset right before the first click, so the 1.5-second wait counts
                ' from about when the save dialog appears.
                since = Now
                Click(b, "savetoolbackup_Click")
                Click(b, "printtoolbackup_Click")
                Click(b, "preview_Click")
                ' Saving, printing and previewing must not raise any message box.
                Assert.Empty(m.Texts)
            End Using
            Assert.Equal({"Save As", "Print", "PrintPreviewDialog"}, shown)
            ' The saved file holds exactly the backup's text, under the chosen name plus .rtf.
            Assert.Equal("Backup of the bridge story", File.ReadAllText(saved & ".rtf"))
            ' Printed is given the start time and the expected text, and the printed output must
            ' contain that text.
            Assert.Contains("Backup of the bridge story", Printed(since, "Backup of the bridge story"))
        Finally
            File.Delete(Path.Combine(dir, "bridge-backup.sty"))
            File.Delete(saved & ".rtf")
            Done(b)
        End Try
    End Sub

    <Fact>
    Public Sub Centre_story_is_printed_with_the_printers_name_and_the_story()
        Dim f As Deskinchargeform = MainWindow()
        Galvevo.My.MyProject.Forms.Frm_Centers_News = Nothing
        Click(f, "Toolcenterstory_Click")
        Dim c As Frm_Centers_News = Galvevo.My.MyProject.Forms.Frm_Centers_News
        Try
            c.cmb_center.SelectedIndex = c.cmb_center.FindStringExact("South Printing Centre")
            c.cmb_desk.SelectedIndex = 0
            ' A night user searches the news day.
            c.dtp_from.Value = NewsDay()
            c.dtp_dateto.Value = NewsDay().AddDays(1)
            Click(c, "btnsearch_Click")
            Dim row As DataGridViewRow = c.DataGridView1.Rows.Cast(Of DataGridViewRow)().Single(Function(x) CStr(x.Cells("StoryCode").Value) = "C-3-1406")
            c.DataGridView1.CurrentCell = row.Cells(4)
            Invoke(c, "DataGridView1_CellClick", c.DataGridView1, New DataGridViewCellEventArgs(4, row.Index))
            Dim dialog As String = Nothing
            Dim since As Date = Now
            Using m As New Modals
                m.OnForm = Sub(d As Form)
                               ' Only the print dialog is expected, so its caption is kept and it
                               ' is closed with OK to go ahead.
                               dialog = d.Text
                               d.DialogResult = DialogResult.OK
                           End Sub
                Click(c, "PrintStoryToolStripMenuItem_Click")
                Assert.Equal("Print", dialog)
                Assert.Empty(m.Texts)
            End Using
            Dim text As String = Printed(since, "record cargo volume this month.")
            ' The printout has a header with the printing user's name, followed by the story body
            ' under a Story label.
            Assert.Contains("Print By:- Anil Mehta", text)
            Assert.Contains("Story The port handled a record cargo volume this month.", text)
        Finally
            Done(c)
        End Try
    End Sub
End Class
