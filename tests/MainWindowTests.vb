' Drives the desk in-charge window end to end against a database. Each test calls Open, which logs
' in and shows the window, then triggers jobs in one of three ways: setting control properties,
' pumping messages with Application.DoEvents, or invoking a named handler through reflection with
' Run. A Modals scope answers the message boxes raised along the way, and the tests assert on the
' texts it collects. Results are checked in the grid's listed headings and codes, in shared
' Module1 fields such as cavarcode, storycode and userdeskcode, and in database rows read through
' Latest, Rows and getqueryresult. Module1 fields and the database outlive a test, so tests that
' change them put them back in Finally, and each test disposes the window it opened.
Imports System.Reflection

''' <summary>
''' The story desk of the main window on its own seeded stories (db/seed.sql):
''' the window is opened after the login as the program opens it, then each job runs through the
''' handler that the user's tab, button, menu item or grid action triggers.
''' </summary>
Public Class MainWindowTests

    ''' <summary>
    ''' Runs once, before this class is first used, so settings are loaded and the watchdog is
    ''' running before any test opens a window.
    ''' </summary>
    Shared Sub New()
        Module1.LoadSettings()
        Watchdog.Start()
    End Sub

    ''' <summary>Logs in as the desk in-charge and shows the main window (disposed by the caller:
    ''' closing it ends the session and the process).</summary>
    Private Shared Function Open() As Deskinchargeform
        Login()
        ' My.Forms hands back one default instance per form type and builds a new one after the
        ' last was disposed, so each Open that follows a Dispose gets a fresh window.
        Dim f As Deskinchargeform = Galvevo.My.MyProject.Forms.Deskinchargeform
        ' A message box while the window loads would wait for a user: it is answered and fails the test.
        Using m As New Modals(DialogResult.Yes)
            f.Show()
            ' DoEvents lets the work queued by Show run while the Modals scope still answers
            ' boxes, so any box raised during loading lands in Texts.
            Application.DoEvents()
            Assert.Empty(m.Texts)
        End Using
        Return f
    End Function

    ''' <summary>Runs a handler of the window the way its event does, answering its message boxes.</summary>
    Private Shared Function Run(ByVal f As Form, ByVal handler As String, Optional ByVal e As EventArgs = Nothing) As List(Of String)
        Using m As New Modals(DialogResult.Yes)
            ' The handler is looked up by name among public and non-public instance methods and
            ' called with the form itself as sender, and a missing event argument becomes
            ' EventArgs.Empty. A misspelt name makes GetMethod return Nothing, so the call fails.
            ' An exception thrown inside the handler arrives wrapped in a
            ' TargetInvocationException.
            f.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(f, New Object() {f, If(e, EventArgs.Empty)})
            Application.DoEvents()
            ' Texts is read inside the Using, after DoEvents has let anything the handler posted
            ' run, so boxes raised late are collected too.
            Return m.Texts
        End Using
    End Function

    ''' <summary>
    ''' Keeps grid display order, so a test can compare the exact listing with Assert.Equal and not
    ''' only membership.
    ''' </summary>
    Private Shared Function Headings(ByVal f As Deskinchargeform) As List(Of String)
        Dim l As New List(Of String)
        For Each r As DataGridViewRow In f.DataGridViewStory.Rows
            l.Add(r.Cells("Heading").Value.ToString)
        Next
        Return l
    End Function

    Private Shared Function RowOf(ByVal f As Deskinchargeform, ByVal code As String) As Integer
        For Each r As DataGridViewRow In f.DataGridViewStory.Rows
            ' The first row whose StoryCode equals the code gives the index.
            If r.Cells("StoryCode").Value.ToString = code Then Return r.Index
        Next
        ' A story that is not listed fails the test at this step, with its code in the message.
        Throw New Exception(code & " is not listed")
    End Function

    ''' <summary>A copy of a seeded story under a new code, for a job done on two ticked stories.</summary>
    Private Shared Function CopyStory(ByVal code As String) As String
        ' The new code is T- followed by the first 8 hex digits of a hyphen-free GUID, 10
        ' characters in all, so separate runs are unlikely to reuse a copy's code.
        Dim copy As String = "T-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' Takes every storyinfo column except storycode from information_schema for the connected
        ' database, each one in backquotes, so the copy keeps step with the table's columns
        ' without naming them.
        Dim cols As String = String.Join(",", Rows("select column_name from information_schema.columns where table_schema=database() and table_name='storyinfo' and column_name<>'storycode'").Rows.Cast(Of DataRow)().Select(Function(r) "`" & r(0).ToString() & "`"))
        ' @p0 binds the source code and @p1 the copy's, in argument order. Every row the source
        ' story has, for example each of its versions, is inserted again under the copy's code.
        Rows("insert into storyinfo (storycode," & cols & ") select @p1," & cols & " from storyinfo where storycode=@p0", code, copy)
        Return copy
    End Function

    ''' <summary>Right-clicks a story's heading, as before the grid menu opens.</summary>
    Private Shared Sub RightClick(ByVal f As Deskinchargeform, ByVal code As String)
        Dim row As Integer = RowOf(f, code)
        ' The mouse goes down at 5,5 inside the Heading cell with the right button and one click.
        ' The handler receives these args as if the user clicked there, and tests then read what
        ' it picked from Module1.
        Dim col As Integer = f.DataGridViewStory.Columns("Heading").Index
        Run(f, "DataGridViewStory_CellMouseDown", New DataGridViewCellMouseEventArgs(col, row, 5, 5, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)))
    End Sub

    <Fact>
    Public Sub Switching_the_tab_loads_that_basket()
        Dim f As Deskinchargeform = Open()
        Try
            ' The window opens on tab 0, basket code Str_Ass, whose grid carries the Assigned_To
            ' column.
            Assert.Equal("Str_Ass", Module1.cavarcode)
            Assert.True(f.DataGridViewStory.Columns.Contains("Assigned_To"))
            ' Select_CustTabStory gives the index of the tab with that caption. Setting
            ' SelectedIndex raises the tab change, which DoEvents lets complete.
            Dim tab As Integer = Module1.Select_CustTabStory(f.CustTabStory, "Wire Basket")
            f.CustTabStory.SelectedIndex = tab
            Application.DoEvents()
            Assert.Equal("Wir_bas", Module1.cavarcode)
            ' A single grid is moved into whichever tab page is selected.
            Assert.Same(f.CustTabStory.TabPages(tab), f.DataGridViewStory.Parent)
            Assert.Contains("RBI keeps repo rate unchanged at 6.5 per cent", Headings(f))
            ' A basket lists only its own stories, so the city story from the first basket drops
            ' out here and comes back on tab 0.
            Assert.DoesNotContain("City council approves new water supply scheme", Headings(f))
            f.CustTabStory.SelectedIndex = 0
            Application.DoEvents()
            Assert.Equal("Str_Ass", Module1.cavarcode)
            Assert.Contains("City council approves new water supply scheme", Headings(f))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub My_Basket_loads_after_the_Story_Assigner_is_sorted_by_Assigned_To()
        Dim f As Deskinchargeform = Open()
        Try
            ' The sort column carries over to the next basket's query.
            f.DataGridViewStory.Sort(f.DataGridViewStory.Columns("Assigned_To"), System.ComponentModel.ListSortDirection.Ascending)
            ' Sorting the grid records the column name in Module1.sorting.
            Assert.Equal("Assigned_To", Module1.sorting)
            SelectTab(f, "My Basket")
            Assert.Contains("Editors meet on election coverage", Headings(f))
        Finally
            ' sorting and ordering are shared fields. Left set, they would carry into the baskets
            ' of later tests.
            Module1.sorting = ""
            Module1.ordering = ""
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Text_search_lists_the_matches_and_clear_search_lists_all_again()
        Dim f As Deskinchargeform = Open()
        Try
            ' Typing only sets the term; comgo_Click runs the search. The seed has a single
            ' matching heading, so the list must be exactly that one.
            f.txtsearchtext.Text = "cricket"
            Run(f, "comgo_Click")
            Assert.Equal(New List(Of String) From {"Local team wins inter-district cricket final"}, Headings(f))
            ' Clear search empties the box and lists the whole basket again.
            Run(f, "btnclearsearch_Click")
            Assert.Equal("", f.txtsearchtext.Text)
            Assert.Contains("City council approves new water supply scheme", Headings(f))

            ' No match: an empty list, and the preview is cleared.
            f.txtsearchtext.Text = "no such story"
            Run(f, "comgo_Click")
            Assert.Equal(0, f.DataGridViewStory.RowCount)
            Assert.Equal("", f.StoryViewer.Text)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Choosing_a_saved_search_runs_it()
        Dim f As Deskinchargeform = Open()
        Try
            Assert.Contains("Cricket today", f.comsavesearch.Items.Cast(Of String)())
            ' Setting SelectedItem raises the combo's selection change. The saved search must give
            ' the same single match that a typed cricket search gives.
            f.comsavesearch.SelectedItem = "Cricket today"
            Application.DoEvents()
            Assert.Equal(New List(Of String) From {"Local team wins inter-district cricket final"}, Headings(f))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub A_start_date_after_today_is_refused_and_reset()
        Dim f As Deskinchargeform = Open()
        Try
            Dim texts As List(Of String)
            Using m As New Modals(DialogResult.Yes)
                ' Setting Value raises the picker's change handler. It must refuse a date three
                ' days ahead with a box, answered Yes, and put the value back to today. Only the
                ' date part is compared.
                f.DTPfromdate.Value = Date.Today.AddDays(3)
                Application.DoEvents()
                texts = m.Texts
            End Using
            Assert.Contains("Date cann't be greater then today's date", texts)
            Assert.Equal(Date.Today, f.DTPfromdate.Value.Date)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Assigning_a_ticked_story_to_an_employee()
        Dim f As Deskinchargeform = Open()
        Try
            ' Cell 0 is the tick column, which the jobs on ticked stories read.
            f.DataGridViewStory.Rows(RowOf(f, "C-1-9601")).Cells(0).Value = True
            ' The employee is chosen by typed name. The assignment row must carry code E002 and
            ' not be blocked, and the latest assigned flag of the story becomes Y.
            f.comassign.Text = "Priya Nair"
            Dim texts As List(Of String) = Run(f, "Cmdassign_Click")
            Assert.Contains("Story successfully assigned", texts)
            Assert.Equal(1, Module1.conn.getqueryresult("select * from storyassignmentdetails where storycode=@p0 and assignedto='E002' and ifnull(blocked,'N')<>'Y'", "C-1-9601").Tables(0).Rows.Count)
            Assert.Equal("Y", Latest("C-1-9601", "assigned"))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Assigning_needs_a_known_employee()
        Dim f As Deskinchargeform = Open()
        Try
            f.comassign.Text = ""
            ' An empty name and an unknown name are refused with different texts, with no story
            ' ticked for either.
            Assert.Contains("Please select an employee to assign/reassign story", Run(f, "Cmdassign_Click"))
            f.comassign.Text = "Nobody Known"
            Assert.Contains("This employee does not exist.", Run(f, "Cmdassign_Click"))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Deleting_a_ticked_story_and_deleting_with_none_ticked()
        Dim f As Deskinchargeform = Open()
        Try
            ' With nothing ticked the handler only warns. The second call, with C-1-9602 ticked,
            ' sets its latest status to Delete.
            Assert.Contains("Please select the story which you want to delete", Run(f, "Cmddellete_Click"))
            f.DataGridViewStory.Rows(RowOf(f, "C-1-9602")).Cells(0).Value = True
            Run(f, "Cmddellete_Click")
            Assert.Equal("Delete", Latest("C-1-9602", "status"))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub A_right_click_picks_the_story_for_the_grid_menu_and_compare_version_opens_on_it()
        Dim f As Deskinchargeform = Open()
        Try
            RightClick(f, "C-1-1120")
            ' Each right-click replaces Module1.storycode, so the menu job that follows acts on
            ' the last clicked story and not the first.
            Assert.Equal("C-1-1120", Module1.storycode)
            RightClick(f, "C-1-5263")
            Assert.Equal("C-1-5263", Module1.storycode)
            ' This item fills VersionCompare with the picked code and shows it.
            Run(f, "ToolStripMenuItem7_Click")
            Assert.Equal("C-1-5263", Galvevo.My.MyProject.Forms.VersionCompare.lblstoryCode.Text)
            Assert.True(Galvevo.My.MyProject.Forms.VersionCompare.Visible)
            ' The default VersionCompare instance stays open unless it is closed, so it is closed
            ' here.
            Galvevo.My.MyProject.Forms.VersionCompare.Close()
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Change_category_of_the_clicked_story()
        Dim f As Deskinchargeform = Open()
        Try
            ' The change-category form is filled from the right-clicked story with its code and
            ' version 1. Choosing Sports and pressing OK writes a new storycategories row and
            ' refreshes the grid.
            RightClick(f, "C-1-9604")
            Run(f, "ChangeCategoryToolStripMenuItem_Click")
            Dim c As frmchangecategory = Galvevo.My.MyProject.Forms.frmchangecategory
            Assert.Equal("C-1-9604", c.txthidden_storycodes.Text)
            Assert.Equal("1", c.txthiddenver.Text)
            c.Listcategory.SelectedItem = "Sports"
            Run(c, "btnok_Click")
            ' The newest storycategories row, by version, must hold 4 after the OK.
            Assert.Equal("4", Module1.conn.getqueryresult("select category from storycategories where storycode=@p0 order by version desc limit 1", "C-1-9604").Tables(0).Rows(0)(0).ToString)
            ' The refreshed grid shows the new category.
            Assert.Equal("Sports", f.DataGridViewStory.Rows(RowOf(f, "C-1-9604")).Cells("Category").Value.ToString)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Move_ticked_story_to_another_date()
        Dim f As Deskinchargeform = Open()
        Try
            f.DataGridViewStory.Rows(RowOf(f, "C-1-9603")).Cells(0).Value = True
            ' This item opens the move-date form on the ticked story. Its btnsearch_Click moves
            ' the story to tomorrow, and the story leaves today's listing.
            Run(f, "MToolStripMenuItem_Click")
            Dim m As frm_movenextdate = Galvevo.My.MyProject.Forms.frm_movenextdate
            Assert.Equal("C-1-9603", m.txtstcode.Text)
            Dim texts As List(Of String) = Run(m, "btnsearch_Click")
            ' The success message begins with a fixed text and goes on with more, so only its
            ' start is checked.
            Assert.True(texts.Any(Function(t) t.StartsWith("Story successfully moved date")))
            Assert.Equal(Date.Today.AddDays(1), CDate(Latest("C-1-9603", "storydate")).Date)
            Assert.DoesNotContain("Bus depot to shift to ring road", Headings(f))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub View_menu_hides_and_shows_the_preview_and_the_tree()
        Dim f As Deskinchargeform = Open()
        Try
            ' Each Preview click toggles Panel2Collapsed. Each Tree View click switches the tree
            ' splitter between 150 and 2, and the window must open in the state where the first
            ' click gives 150.
            Run(f, "PreviewToolStripMenuItem_Click")
            Assert.True(f.Splitstoryview.Panel2Collapsed)
            Run(f, "PreviewToolStripMenuItem_Click")
            Assert.False(f.Splitstoryview.Panel2Collapsed)
            Run(f, "TreeViewToolStripMenuItem_Click")
            Assert.Equal(150, f.Splittreeview.SplitterDistance)
            Run(f, "TreeViewToolStripMenuItem_Click")
            Assert.Equal(2, f.Splittreeview.SplitterDistance)
        Finally
            f.Dispose()
        End Try
    End Sub

    Private Shared Sub SelectTab(ByVal f As Deskinchargeform, ByVal caption As String)
        ' A message box during a tab switch is answered and then fails the test, as it does in
        ' Open.
        Using m As New Modals(DialogResult.Yes)
            f.CustTabStory.SelectedIndex = Module1.Select_CustTabStory(f.CustTabStory, caption)
            Application.DoEvents()
            Assert.Empty(m.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub Transferring_a_ticked_story_to_another_desk()
        Dim f As Deskinchargeform = Open()
        Try
            f.comtransfer.Text = ""
            ' A blank desk and an unknown desk name are refused with different texts. Then the
            ' ticked story moves to desk code 2 and leaves the listing.
            Assert.Contains("Please select a desk to transfer", Run(f, "cmdtransfer_Click"))
            f.comtransfer.Text = "No Such Desk"
            Assert.Contains("This desk does not exist", Run(f, "cmdtransfer_Click"))
            f.DataGridViewStory.Rows(RowOf(f, "C-1-9605")).Cells(0).Value = True
            f.comtransfer.Text = "National"
            Run(f, "cmdtransfer_Click")
            Assert.Equal("2", Latest("C-1-9605", "deskcode"))
            Assert.DoesNotContain("Zoo adds two white tigers", Headings(f))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Pending_is_marked_in_my_basket_only()
        Dim f As Deskinchargeform = Open()
        Try
            ' In the opening basket the pending job answers with the desk message, so pending can
            ' only be marked from My Basket.
            Assert.Contains("This desk does not exist", Run(f, "cmdpending_Click"))
            SelectTab(f, "My Basket")
            f.DataGridViewStory.Rows(RowOf(f, "C-1-9606")).Cells(0).Value = True
            Run(f, "cmdpending_Click")
            Assert.Equal("Pending", Latest("C-1-9606", "status"))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Rejecting_from_for_approval_and_recovering_from_the_rejected_basket()
        Dim f As Deskinchargeform = Open()
        Try
            ' Outside For Approval the reject job is refused.
            Assert.Contains("You can't reject this story", Run(f, "TsReject_Click"))
            ' A second story ticked with it is rejected in the same click.
            Dim copy As String = CopyStory("C-1-9607")
            SelectTab(f, "For Approval")
            Assert.Equal("For_App", Module1.cavarcode)
            f.DataGridViewStory.Rows(RowOf(f, "C-1-9607")).Cells(0).Value = True
            f.DataGridViewStory.Rows(RowOf(f, copy)).Cells(0).Value = True
            ' Both ticked rows are rejected by one click, and the original leaves the refreshed
            ' list.
            Run(f, "TsReject_Click")
            Assert.Equal("Reject", Latest("C-1-9607", "status"))
            Assert.Equal("Reject", Latest(copy, "status"))
            Assert.DoesNotContain("Hospital opens new cancer ward", Headings(f))

            SelectTab(f, "Rejected Basket")
            ' In the Rejected basket the right-clicked story is the one recovered. The
            ' confirmation is answered Yes, and its status goes back to New.
            RightClick(f, "C-1-9608")
            Assert.Contains("Do you want to recover this article?", Run(f, "RecoverRejectedStoryToolStripMenuItem_Click"))
            Assert.Equal("New", Latest("C-1-9608", "status"))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Making_the_clicked_story_private_and_public_again()
        Dim f As Deskinchargeform = Open()
        Try
            RightClick(f, "C-1-9609")
            ' Protecting sets status Password. Unprotecting sets TempSave, whatever the status was
            ' before protection.
            Run(f, "PasswordProtectToolStripMenuItem_Click")
            Assert.Equal("Password", Latest("C-1-9609", "status"))
            ' The story is right-clicked again so it is picked afresh before the second job.
            RightClick(f, "C-1-9609")
            Run(f, "PasswordUnprotectToolStripMenuItem_Click")
            Assert.Equal("TempSave", Latest("C-1-9609", "status"))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Sending_the_previewed_story_to_the_news_list()
        Dim f As Deskinchargeform = Open()
        Try
            ' Cleared first, so the handler finds no story and warns. The right-click then sets
            ' sty_code_for_com to the clicked story.
            Module1.sty_code_for_com = ""
            Assert.Contains("Please select the story", Run(f, "ToolStripNewslist_Click"))
            RightClick(f, "C-1-9604")
            Assert.Equal("C-1-9604", Module1.sty_code_for_com)
            Assert.Contains("Successfully Saved", Run(f, "ToolStripNewslist_Click"))
            ' The news list heading is the story heading, a tilde, then the start of the body, so
            ' the LIKE pattern ends in %.
            Assert.Equal(1, Module1.conn.getqueryresult("select * from tbl_newslist where heading like 'Night market gets new rules~Stalls at the night market%'").Tables(0).Rows.Count)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Print_story_list_prints_the_listed_stories()
        Dim f As Deskinchargeform = Open()
        Try
            ' Cancel in the print dialog prints nothing.
            Dim prints As Integer = 0
            ' Counts BeginPrint events. With the default answer of Modals the print dialog is
            ' cancelled, and the count stays 0.
            AddHandler f.PrintDocument2.BeginPrint, Sub() prints += 1
            Using m As New Modals
                f.ToolStripprint.PerformClick()
            End Using
            Assert.Equal(0, prints)
            Dim since As Date = Now
            ' PrintOK makes Modals accept the print dialog, and Print is then the only text
            ' collected.
            Using m As New Modals With {.PrintOK = True}
                f.ToolStripprint.PerformClick()
                Assert.Equal({"Print"}, m.Texts)
            End Using
            ' Every listed story, the first one too (a long code is cut short at its column's width).
            Dim text As String = Printed(since, "Night market gets new rules")
            ' The first listed row is checked with its full code.
            Assert.Contains(f.DataGridViewStory.Rows(0).Cells("StoryCode").Value.ToString, text)
            For Each r As DataGridViewRow In f.DataGridViewStory.Rows
                ' The other rows must show only their first 8 characters. A 10-character code such
                ' as one CopyStory makes may be cut short, while an 8-character seeded code like
                ' C-1-9604 is checked whole.
                Assert.Contains(Left(r.Cells("StoryCode").Value.ToString, 8), text)
            Next
            ' A basket without saved column sizes prints its columns at their widths in the grid, the
            ' ones its sizes hide (Flow) too.
            Assert.Equal("Str_Ass", Module1.cavarcode)
            ' Nulls this basket's default sizes, so the next print falls back to the column widths
            ' in the grid.
            Module1.conn.getqueryresult("update gridprep set colsizes=null where employeecode='default' and cavar='Str_Ass'")
            ' The pause keeps the second since more than a second after the first print began.
            Threading.Thread.Sleep(1100)
            since = Now
            Using m As New Modals With {.PrintOK = True}
                f.ToolStripprint.PerformClick()
            End Using
            Assert.Contains("Flow", Printed(since, "Flow"))
        Finally
            ' Writes a sizes list back over the null set above, so later tests see saved sizes for
            ' this basket again.
            Module1.conn.getqueryresult("update gridprep set colsizes='40,25,25,0,0,0,0,30,330,50,85,110,110,0,90,0,80,50,70,35,0,0,0,90' where employeecode='default' and cavar='Str_Ass'")
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub A_dragged_column_width_stays_with_the_basket_after_a_tab_switch_and_a_new_login()
        Dim f As Deskinchargeform = Open()
        ' The tab index is taken once and used again after the reopen, since the new window has
        ' the same tabs.
        Dim wire As Integer = Module1.Select_CustTabStory(f.CustTabStory, "Wire Basket")
        Try
            f.CustTabStory.SelectedIndex = wire
            Application.DoEvents()
            ' Setting Width raises the column's width change, as a drag would.
            f.DataGridViewStory.Columns("Heading").Width = 222
            f.CustTabStory.SelectedIndex = 0
            Application.DoEvents()
            f.CustTabStory.SelectedIndex = wire
            Application.DoEvents()
            ' The width survives leaving the basket and coming back.
            Assert.Equal(222, f.DataGridViewStory.Columns("Heading").Width)
            f.Dispose()
            ' Disposing ends the session. Open logs in again and builds a new window, which must
            ' read the saved width back.
            f = Open()
            f.CustTabStory.SelectedIndex = wire
            Application.DoEvents()
            Assert.Equal(222, f.DataGridViewStory.Columns("Heading").Width)
            ' The basket's hidden columns stay hidden.
            Assert.False(f.DataGridViewStory.Columns("Version").Visible)
        Finally
            f.Dispose()
            ' Removes this user's saved layouts so other tests start from the default rows.
            Module1.conn.getqueryresult("delete from gridprep where employeecode=@p0", Module1.Empcode)
        End Try
    End Sub

    <Fact>
    Public Sub Print_in_the_preview_prints_the_previewed_story()
        Dim f As Deskinchargeform = Open()
        Try
            ' Making the Heading cell current previews the story, and the Print button of the
            ' preview then prints it.
            f.DataGridViewStory.CurrentCell = f.DataGridViewStory.Rows(RowOf(f, "C-1-9604")).Cells("Heading")
            Application.DoEvents()
            Dim since As Date = Now
            Using m As New Modals With {.PrintOK = True}
                f.Print.PerformClick()
                Assert.Equal({"Print"}, m.Texts)
            End Using
            Dim text As String = Printed(since, "close by midnight under the new rules.")
            ' The printout names the user after Print By:-, and the body follows the word Story.
            Assert.Contains("Print By:- Anil Mehta", text)
            Assert.Contains("Story Stalls at the night market must close by midnight under the new rules.", text)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Language_menu_relabels_the_menus()
        Dim f As Deskinchargeform = Open()
        Try
            ' Choosing the language relabels the first menu, and choosing English restores its
            ' text.
            Run(f, "menubangla_Click")
            Assert.Equal("फ़ाइल", f.MenuStrip1.Items(0).Text)
            Run(f, "menuenglish_Click")
            Assert.Equal("File", f.MenuStrip1.Items(0).Text)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Local_save_lists_the_locally_saved_files()
        Dim f As Deskinchargeform = Open()
        Try
            ' bal1 is set beforehand and must be cleared by the handler, which also shows the
            ' BackUp form.
            Module1.bal1 = True
            Run(f, "cmdlocalsave_Click")
            Dim b As BackUp = Galvevo.My.MyProject.Forms.BackUp
            Assert.False(Module1.bal1)
            Assert.True(b.Visible)
            b.Close()
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Selfassign_gives_the_clicked_story_to_the_user()
        Dim f As Deskinchargeform = Open()
        Try
            RightClick(f, "C-1-9610")
            Run(f, "SelfassignToolStripMenuItem_Click")
            ' Self-assign records an assignment to E001 and flags the story as assigned.
            Assert.Equal(1, Module1.conn.getqueryresult("select * from storyassignmentdetails where storycode=@p0 and assignedto='E001'", "C-1-9610").Tables(0).Rows.Count)
            Assert.Equal("Y", Latest("C-1-9610", "assigned"))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Facebook_comment_opens_on_the_previewed_story()
        Dim f As Deskinchargeform = Open()
        Try
            RightClick(f, "C-1-5263")
            ' The collected Texts must include SendToFacebook, and the form must hold the story's
            ' code, heading and the start of its body.
            Assert.Contains("SendToFacebook", Run(f, "FacebookCommentToolStripMenuItem_Click"))
            Dim s As SendToFacebook = Galvevo.My.MyProject.Forms.SendToFacebook
            Assert.Equal("C-1-5263", s.txthedden.Text)
            Assert.Equal("Local team wins inter-district cricket final", s.txthidden_head.Text)
            Assert.StartsWith("The city eleven beat the visitors", s.txtcontent.Text)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Pull_story_from_for_approval_takes_the_submitted_story_back()
        Dim f As Deskinchargeform = Open()
        Try
            ' The opening basket gives the grid no context menu; For Approval gives it
            ' ContextMenuStrip4.
            Assert.Null(f.DataGridViewStory.ContextMenuStrip)
            SelectTab(f, "For Approval")
            Assert.Same(f.ContextMenuStrip4, f.DataGridViewStory.ContextMenuStrip)
            RightClick(f, "C-1-9611")
            ' Pulling raises no box. The story becomes version 2 in TempSave, assigned to E001 at
            ' that version, and leaves the For Approval list.
            Assert.Empty(Run(f, "PullStoryToolStripMenuItem_Click"))
            Assert.Equal("TempSave", Latest("C-1-9611", "status"))
            Assert.Equal("2", Latest("C-1-9611", "version"))
            Assert.Equal(1, Module1.conn.getqueryresult("select * from storyassignmentdetails where storycode=@p0 and assignedto='E001' and versioncode=2 and ifnull(blocked,'N')<>'Y'", "C-1-9611").Tables(0).Rows.Count)
            Assert.DoesNotContain("Rail overbridge opens to traffic", Headings(f))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Tree_lists_baskets_desks_and_bureaus_and_its_nodes_switch_them()
        Dim f As Deskinchargeform = Open()
        Try
            ' Lists a node's child texts in tree order.
            Dim names = Function(n As TreeNode) n.Nodes.Cast(Of TreeNode)().Select(Function(x) x.Text).ToList()
            ' Only the baskets whose tab sits where the tree handler jumps.
            Assert.Equal(New List(Of String) From {"Story Basket", "My  Basket", "For Approval Basket"}, names(f.lefttreeview.Nodes(0)))
            Assert.Equal(New List(Of String) From {"City", "National"}, names(f.lefttreeview.Nodes(1)))
            Assert.Equal(New List(Of String) From {"Head Office", "North Bureau"}, names(f.lefttreeview.Nodes(2)))
            Using m As New Modals(DialogResult.Yes)
                ' Selecting a node acts once messages are pumped. The third basket switches to
                ' For_App, and the second desk sets userdeskcode to 2.
                f.lefttreeview.SelectedNode = f.lefttreeview.Nodes(0).Nodes(2)
                Application.DoEvents()
                Assert.Equal("For_App", Module1.cavarcode)
                f.lefttreeview.SelectedNode = f.lefttreeview.Nodes(1).Nodes(1)
                Application.DoEvents()
                Assert.Equal("2", Module1.userdeskcode)
                Assert.Empty(m.Texts)
            End Using
            ' A desk whose name holds a quote switches as well.
            Module1.conn.getqueryresult("update desks set description=@p0 where deskcode='2'", "Nation's")
            ' The window is reopened so the tree is rebuilt with the renamed desk.
            f.Dispose()
            f = Open()
            ' Reset to 1 so that the switch to 2 below can only come from this selection.
            Module1.userdeskcode = "1"
            f.lefttreeview.SelectedNode = f.lefttreeview.Nodes(1).Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = "Nation's")
            Application.DoEvents()
            Assert.Equal("2", Module1.userdeskcode)
        Finally
            ' Puts the desk name and the desk code back for later tests.
            Module1.conn.getqueryresult("update desks set description='National' where deskcode='2'")
            Module1.userdeskcode = "1"
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub After_another_bureau_the_own_centre_node_leads_back_and_change_desk_works()
        Dim f As Deskinchargeform = Open()
        Try
            ' Node 2 holds the bureaus. Child 1 switches to centre 2, and child 0, the user's own
            ' centre, leads back to 1. Boxes are answered OK here.
            Dim bureau As TreeNode = f.lefttreeview.Nodes(2)
            Using m As New Modals(DialogResult.OK)
                f.lefttreeview.SelectedNode = bureau.Nodes(1)
                Application.DoEvents()
                Assert.Equal("2", Module1.usercentercode)
                f.lefttreeview.SelectedNode = bureau.Nodes(0)
                Application.DoEvents()
                Assert.Equal("1", Module1.usercentercode)
                ' The change-desk form then moves the user to National, desk code 2, with no box
                ' raised.
                Run(f, "TSCh_desk_Click")
                Dim d As frmchangedesk = Galvevo.My.MyProject.Forms.frmchangedesk
                d.Cmbdesks.SelectedItem = "National"
                d.BtnChange.PerformClick()
                Assert.Equal("2", Module1.userdeskcode)
                Assert.Empty(m.Texts)
            End Using
        Finally
            Module1.userdeskcode = "1"
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Tree_roots_open_the_picture_view_events_page_manager_backup_and_preferences()
        Dim f As Deskinchargeform = Open()
        ' The backup root opens the day's backup folder of the user.
        System.IO.Directory.CreateDirectory(System.IO.Path.Combine(Application.StartupPath, "stybackup", If(Now.Hour < 4, Today.AddDays(-1), Today).ToString("ddMMyy"), "E001"))
        Dim shown As New List(Of Form)
        Try
            Using m As New Modals(DialogResult.OK)
                ' The roots after the first three open forms rather than switching baskets, and
                ' each is selected in turn.
                For Each root As TreeNode In f.lefttreeview.Nodes.Cast(Of TreeNode)().Skip(3)
                    f.lefttreeview.SelectedNode = root
                    Application.DoEvents()
                Next
                Assert.Empty(m.Texts)
            End Using
            ' Every other visible form is taken as opened by a root.
            shown = Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible And x IsNot f).ToList()
            Dim names As List(Of String) = shown.Select(Function(x) x.GetType().Name).ToList()
            ' The picture view in this window, or frmImage when the setting openpicinnewwindow asks for it.
            Assert.True(Module1.showpictures Or names.Contains("frmImage"))
            ' Each of the four named forms must be among those shown, and others such as frmImage
            ' may be shown as well.
            Assert.Subset(New HashSet(Of String)(names), New HashSet(Of String) From {"EventViewer", "frmpagemanager", "BackUp", "Prefrence"})
            ' Exactly one BackUp is open, and its title is Backup.
            Assert.Equal("Backup", shown.OfType(Of BackUp)().Single().Text)
        Finally
            ' The opened forms are disposed too, so none of them stays open into later tests.
            shown.ForEach(Sub(x) x.Dispose())
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Disposing_the_window_closes_the_sockets_it_holds()
        Dim f As Deskinchargeform = Open()
        ' The private fields Client and Client1 are read by reflection before Dispose. Afterwards
        ' each TcpClient must have dropped its socket, leaving its Client property Nothing.
        Dim clients As List(Of Net.Sockets.TcpClient) = {"Client", "Client1"}.Select(Function(n) CType(GetType(Deskinchargeform).GetField(n, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Net.Sockets.TcpClient)).ToList()
        f.Dispose()
        Assert.All(clients, Sub(c) Assert.Null(c.Client))
    End Sub

    <Fact>
    Public Sub Header_menu_lists_the_columns_and_hides_or_shows_the_clicked_one()
        Dim f As Deskinchargeform = Open()
        Try
            ' The header right-click opens the menu; a click on an item hides or shows its column.
            Dim heading = Function() As ToolStripItem
                              ' Row index -1 is the column header row. Column 1 is right-clicked,
                              ' and the handler must open the header menu without a box.
                              Assert.Empty(Run(f, "DataGridViewStory_HeaderMenu", New DataGridViewCellMouseEventArgs(1, -1, 5, 5, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))))
                              Assert.True(f.mnuStrip_SGridHeader.Visible)
                              Return f.mnuStrip_SGridHeader.Items.Cast(Of ToolStripItem)().First(Function(x) x.Text = "Heading")
                          End Function
            Dim item As ToolStripItem = heading()
            ' An item's image marks a visible column: it is set while Heading shows and gone once
            ' Heading is hidden.
            Assert.NotNull(item.Image)
            Run(f, "mnuStrip_SGridHeader_ItemClicked", New ToolStripItemClickedEventArgs(item))
            ' The menu is closed after each click so that the next header click opens it anew.
            f.mnuStrip_SGridHeader.Close()
            Assert.False(f.DataGridViewStory.Columns("Heading").Visible)
            item = heading()
            Assert.Null(item.Image)
            Run(f, "mnuStrip_SGridHeader_ItemClicked", New ToolStripItemClickedEventArgs(item))
            f.mnuStrip_SGridHeader.Close()
            Assert.True(f.DataGridViewStory.Columns("Heading").Visible)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Compare_version_and_story_log_opened_again_show_the_new_story()
        Dim f As Deskinchargeform = Open()
        Try
            RightClick(f, "C-1-1401")
            Run(f, "ToolStripMenuItem7_Click")
            ' C-1-1401 has two versions to compare, and its log holds a Submit story entry.
            Assert.Equal(2, Galvevo.My.MyProject.Forms.VersionCompare.cmbVersion1.Items.Count)
            Run(f, "StoryLogToolStripMenuItem_Click")
            Assert.Contains("Submit story", Galvevo.My.MyProject.Forms.frmstorylog.txtstorylog.Text)

            RightClick(f, "C-1-9604")
            Run(f, "ToolStripMenuItem7_Click")
            Assert.Equal("C-1-9604", Galvevo.My.MyProject.Forms.VersionCompare.lblstoryCode.Text)
            ' Reopening for another story must reload the versions: the combo count equals that
            ' story's storyinfo rows, and the log no longer holds the first story's entry.
            Assert.Equal(Module1.conn.getqueryresult("select * from storyinfo where storycode='C-1-9604'").Tables(0).Rows.Count, Galvevo.My.MyProject.Forms.VersionCompare.cmbVersion1.Items.Count)
            Run(f, "StoryLogToolStripMenuItem_Click")
            Assert.DoesNotContain("Submit story", Galvevo.My.MyProject.Forms.frmstorylog.txtstorylog.Text)
            Galvevo.My.MyProject.Forms.VersionCompare.Close()
            Galvevo.My.MyProject.Forms.frmstorylog.Close()
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Version_details_dates_each_version_and_a_double_clicked_line_opens_its_version()
        Dim f As Deskinchargeform = Open()
        Try
            RightClick(f, "C-1-2348")
            Run(f, "VersionDetailsToolStripMenuItem_Click")
            Dim vd As versiondetails = Application.OpenForms.OfType(Of versiondetails)().Last()
            Dim lines As List(Of String) = vd.lstversionhistory.Items.Cast(Of Object).Select(Function(o) o.ToString).ToList()
            ' The EDITED BY line must carry the version 2 storydate, written as ToString writes
            ' the DataTable value.
            Dim edited As Integer = lines.FindIndex(Function(l) l.Contains("EDITED BY"))
            Assert.Contains(" DATETIME :  " & Rows("select storydate from storyinfo where storycode='C-1-2348' and version=2").Rows(0)(0).ToString & " ", lines(edited))
            vd.lstversionhistory.SelectedIndex = edited
            ' Invoke calls the double-click handler with the list box as sender. The selected line
            ' opens versioncontrol on C-1-2348, version 2.
            Invoke(vd, "lstversionhistory_MouseDoubleClick", vd.lstversionhistory, New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
            Dim vc As versioncontrol = Application.OpenForms.OfType(Of versioncontrol)().Last()
            Assert.Equal("C-1-2348", vc.txtstorycode.Text)
            Assert.Equal("2", vc.comversion.Text)
            vc.Close()
            vd.Close()
            ' A story transferred from the City desk to National lists each desk's own story.
            Module1.conn.getqueryresult("insert into storyinfo (storycode,version,heading,author,status,source,sourcecode,deskcode,transferstorycode,storydate) values ('C-1-TRB1',1,'Moved','E001','New','Center','1','1','',now()),('C-1-TRB2',1,'Moved','E001','New','Center','1','2','C-1-TRB1',now())")
            ' versionhistory is public and is called directly rather than through a menu.
            f.versionhistory("C-1-TRB2")
            vd = Application.OpenForms.OfType(Of versiondetails)().Last()
            lines = vd.lstversionhistory.Items.Cast(Of Object).Select(Function(o) o.ToString).ToList()
            vd.Close()
            Assert.Contains(lines, Function(l) l.Contains("DESK    : National"))
            Assert.Contains(lines, Function(l) l.Contains("DESK    : City"))
            ' A story without a source code lists its versions; the second, approved by another
            ' editor, names its author.
            Module1.conn.getqueryresult("insert into storyinfo (storycode,version,heading,author,owner,status,source,sourcecode,deskcode,transferstorycode,storydate) values ('C-1-TRB3',1,'Kept','E001','E001','New','Center','','1','',now()),('C-1-TRB3',2,'Kept','E001','E002','Approved','Center','','1','',now())")
            ' TRB3 has an empty sourcecode. Its version 2, owned by E002 and Approved, must show
            ' an APPROVED BY line naming the author on the line for version 2.
            f.versionhistory("C-1-TRB3")
            vd = Application.OpenForms.OfType(Of versiondetails)().Last()
            lines = vd.lstversionhistory.Items.Cast(Of Object).Select(Function(o) o.ToString).ToList()
            vd.Close()
            Assert.Contains(lines, Function(l) l.Contains("APPROVED BY :  Anil Mehta") And l.Contains("VERSION :    2"))
        Finally
            ' Removes the inserted stories so a later run can insert the same codes again.
            Module1.conn.getqueryresult("delete from storyinfo where storycode in ('C-1-TRB1','C-1-TRB2','C-1-TRB3')")
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Recover_brings_a_deleted_story_back()
        Dim f As Deskinchargeform = Open()
        Try
            RightClick(f, "C-1-9612")
            Dim texts As List(Of String)
            Using m As New Modals(DialogResult.Yes)
                ' PerformClick raises Click only for an available item, so the hidden Recover item
                ' is made visible first.
                f.RecoverToolStripMenuItem.Visible = True
                f.RecoverToolStripMenuItem.PerformClick()
                Application.DoEvents()
                texts = m.Texts
            End Using
            Assert.Contains("Do you want to recover this article?", texts)
            Assert.Equal("New", Latest("C-1-9612", "status"))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Moving_onto_a_story_with_a_picture_while_a_picture_still_loads_shows_no_error()
        Dim f As Deskinchargeform = Open()
        ' A picture that has not finished loading (a server that answers nothing) when the user
        ' moves on to the next story with a picture.
        Dim server As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        ' Port 0 lets the system pick a free port. The listener never accepts, so the load stays
        ' pending.
        server.Start()
        Try
            ' The pending load starts before the move to the next story with a picture.
            f.pbattachpic.LoadAsync("http://127.0.0.1:" & CType(server.LocalEndpoint, Net.IPEndPoint).Port & "/slow.jpg")
            Using m As New Modals(DialogResult.Yes)
                f.DataGridViewStory.CurrentCell = f.DataGridViewStory.Rows(RowOf(f, "C-1-5263")).Cells("Heading")
                Application.DoEvents()
                Assert.Empty(m.Texts)
            End Using
            ' The picture box is still shown for the new story.
            Assert.True(f.pbattachpic.Visible)
        Finally
            ' Stopping the listener ends the pending connection once the test is over.
            server.Stop()
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub A_story_with_a_picture_shows_its_seeded_photo()
        Dim f As Deskinchargeform = Open()
        Try
            Using m As New Modals(DialogResult.Yes)
                f.DataGridViewStory.CurrentCell = f.DataGridViewStory.Rows(RowOf(f, "C-1-5263")).Cells("Heading")
                Application.DoEvents()
                Assert.Empty(m.Texts)
            End Using
            ' scripts/db.sh makes the seeded photos' files: the photo loads, not the error image.
            Dim until As Date = Now.AddSeconds(5)
            Do While f.pbattachpic.Image Is Nothing And Now < until
                Application.DoEvents()
            Loop
            Assert.NotNull(f.pbattachpic.Image)
            ' An image that is not the ErrorImage means the file itself loaded.
            Assert.NotSame(f.pbattachpic.ErrorImage, f.pbattachpic.Image)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Tv_script_and_hindi_headings_are_drawn_in_the_story_grid()
        Dim f As Deskinchargeform = Open()
        Try
            ' Their headings take the regional font at 14 pt: Mono draws no text in a row too low for it.
            Dim g As DataGridView = f.DataGridViewStory
            ' Tall enough to show every row.
            g.Dock = DockStyle.None
            ' With Dock off and a height of 3000, each row gets a display rectangle; a row outside
            ' the view would give an empty one.
            g.Height = 3000
            For Each code As String In New String() {"C-1-7911", "C-1-8802"}
                Dim r As Integer = RowOf(f, code)
                ' Passing False takes the whole cell, and intersecting with the client area keeps
                ' every counted pixel inside the bitmap.
                Dim cell As Drawing.Rectangle = g.GetCellDisplayRectangle(g.Columns("Heading").Index, r, False)
                cell.Intersect(g.ClientRectangle)
                Dim dark As Integer = 0
                Using b As New Drawing.Bitmap(g.Width, g.Height)
                    ' The grid is drawn into a bitmap the size of the control, and the heading
                    ' cell's pixels with brightness under 0.3 are counted.
                    g.DrawToBitmap(b, New Drawing.Rectangle(0, 0, g.Width, g.Height))
                    For x As Integer = cell.Left To cell.Right - 1
                        For y As Integer = cell.Top To cell.Bottom - 1
                            If b.GetPixel(x, y).GetBrightness() < 0.3 Then dark += 1
                        Next
                    Next
                End Using
                ' More than 20 dark pixels counts as drawn text, so 21 passes and 20 fails.
                Assert.True(dark > 20, code & " shows no heading")
            Next
        Finally
            f.Dispose()
        End Try
    End Sub
End Class
