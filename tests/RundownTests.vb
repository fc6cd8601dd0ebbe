' Drives the rundown console and its Create and Import dialogs through their real controls and
' Module1's shared connection, and asserts on tree nodes, grid rows, database rows, written files
' and message-box text. The shared constructor prepares settings before any test runs. Each
' console test opens a new frmtvad through OpenConsole. Answer lets a test click a button that
' raises a modal box and read its text. The tests depend on the seed rows and on today's date, and
' most delete the rows they insert, inside Finally where a failed assert must not leave them
' behind.
Imports System.Drawing
Imports System.IO
Imports System.Reflection

''' <summary>
''' The TV rundown console (frmtvad) opened from the main window's RunDown menu, its rundown panels
''' (getslot), and the Create / Import Run Order dialogs, on their seed rows (slots 1201-1204,
''' stories C-1-7301..7303 on the National desk, C-1-7301 in slot 1201).
''' </summary>
Public Class RundownTests

    ''' <summary>
    ''' A shared constructor runs once, before the class is first used, so settings are loaded and
    ''' Watchdog is started before any test creates a form.
    ''' </summary>
    Shared Sub New()
        Module1.LoadSettings()
        Watchdog.Start()
    End Sub

    ' Logs in and opens a fresh console through the main window's RunDown menu.
    Private Shared Function OpenConsole() As frmtvad
        Login()
        ' Clearing the My.Forms default instance makes the next access build a new console, so
        ' state from an earlier test is not reused.
        Galvevo.My.MyProject.Forms.frmtvad = Nothing
        Dim d As Deskinchargeform = Galvevo.My.MyProject.Forms.Deskinchargeform
        ' Failing here, when the menu is not available to the logged-in user, gives a clearer
        ' failure than a Nothing console later on.
        Assert.True(d.RunDownToolStripMenuItem.Available)
        d.GalveVoRunDownToolStripMenuItem.PerformClick()
        ' Processes the window messages queued by the click, so the console is loaded and filled
        ' before it is returned.
        Application.DoEvents()
        Return Galvevo.My.MyProject.Forms.frmtvad
    End Function

    ' Runs act and answers the message box it shows (a MsgBox would wait for a user under Xvfb);
    ' returns the message, or Nothing when none was shown.
    Private Shared Function Answer(ByVal act As Action) As String
        Dim msg As String = Nothing
        ' A Windows Forms Timer ticks on the UI thread, and MsgBox's modal loop keeps pumping
        ' messages, so this handler runs while act is blocked inside the box.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.GetType().Name = "MessageBoxForm" Then
                                       msg = MessageText(f)
                                       ' The timer stops before the box is closed, so only the
                                       ' first box's message is kept, and closing it lets act
                                       ' return.
                                       t.Stop()
                                       f.Close()
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            act()
        Finally
            ' Stopping in Finally means a test whose act throws leaves no timer that could answer
            ' a box raised by a later step.
            t.Stop()
            t.Dispose()
        End Try
        ' Nothing means act raised no box, and tests use Assert.Null on this to check a silent
        ' success.
        Return msg
    End Function

    Private Shared Function Slot(ByVal f As frmtvad, ByVal id As String) As TreeNode
        ' Find with searchAll True matches node keys anywhere in the tree, so rundown nodes are
        ' found by slot id such as "1201". Index 0 throws when no node has that key.
        Return f.lststlot.Nodes.Find(id, True)(0)
    End Function

    Private Shared Function Panels(ByVal f As frmtvad) As List(Of getslot)
        ' Each open rundown panel is a getslot control hosted in slotpanel2, so counting them
        ' counts the open rundowns.
        Return f.slotpanel2.Controls.OfType(Of getslot)().ToList()
    End Function

    Private Shared Function Codes(ByVal p As getslot) As List(Of String)
        ' Codes keep the grid's row order, so array comparisons on them also check the order.
        Return (From r As DataGridViewRow In p.DataGridView1.Rows Select CStr(r.Cells("Code").Value)).ToList()
    End Function

    Private Shared Function Rows(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        ' The values fill the @p0, @p1 … markers of the SQL in order, and only the first result
        ' table is counted.
        Return Module1.conn.getqueryresult(sql, values).Tables(0).Rows.Count
    End Function

    <Fact>
    Public Sub RunDown_menu_opens_the_console_on_todays_approved_stories_and_rundowns()
        Dim f As frmtvad = OpenConsole()
        Assert.True(f.Visible)
        ' Nodes(0) is the root. Its first child is the first date of the range, which by default
        ' covers only today.
        Dim today As TreeNode = f.lststlot.Nodes(0).Nodes(0)
        Assert.Equal(Date.Today.ToShortDateString, today.Text)
        Dim slots As List(Of String) = (From n As TreeNode In today.Nodes Select n.Text).ToList()
        Assert.Contains("Morning Bulletin", slots)
        Assert.Contains("Nine O'Clock News", slots)
        ' Evening News runs only yesterday, as the range test shows, so it must not appear under
        ' today.
        Assert.DoesNotContain("Evening News", slots)
        ' Latest version above 1 with status Approved; the story already in a rundown is red.
        Assert.Equal("Mayor's review of drainage work", f.Desktrview.Nodes.Find("C-1-7302", True)(0).Text)
        Assert.Equal(Color.Red, f.Desktrview.Nodes.Find("C-1-7301", True)(0).ForeColor)
        Assert.Equal(Color.Black, f.Desktrview.Nodes.Find("C-1-7303", True)(0).ForeColor)
        Assert.Empty(f.Desktrview.Nodes.Find("C-1-1120", True))
        ' Each publication's date nodes hold its own desks.
        Assert.All(f.Desktrview.Nodes(0).Nodes.Cast(Of TreeNode)(), Sub(n) Assert.NotEmpty(n.Nodes))
        ' No rundown is checked yet, so no panel is open.
        Assert.Empty(Panels(f))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Status_and_refresh_list_the_stories_of_that_status_only()
        Dim f As frmtvad = OpenConsole()
        ' Setting the status text re-filters the story tree by itself; Hold needs no refresh click
        ' to drop C-1-7303.
        f.cmbstatus.Text = "Hold"
        Assert.Empty(f.Desktrview.Nodes.Find("C-1-7303", True))
        f.cmbstatus.Text = "All"
        f.btnRefreshstory.PerformClick()
        ' Single also proves that the refresh rebuilds the tree instead of adding a second copy of
        ' the story.
        Assert.Single(f.Desktrview.Nodes.Find("C-1-7303", True))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Rundown_refresh_lists_one_date_node_a_day_of_the_range()
        Dim f As frmtvad = OpenConsole()
        ' With To still today, the range spans two days and gives two date nodes, the earlier one
        ' first.
        f.dtpRunFrom.Value = Date.Today.AddDays(-1)
        f.btnRefreshRunorder.PerformClick()
        Assert.Equal(2, f.lststlot.Nodes(0).Nodes.Count)
        Dim yesterday As TreeNode = f.lststlot.Nodes(0).Nodes(0)
        Assert.Equal(Date.Today.AddDays(-1).ToShortDateString, yesterday.Text)
        ' The array comparison checks the order of the rundowns under the date as well as the
        ' titles.
        Assert.Equal({"Morning Bulletin", "Evening News"}, (From n As TreeNode In yesterday.Nodes Select n.Text).ToArray())
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Checking_a_rundown_opens_its_panel_once_and_unchecking_closes_it()
        Dim f As frmtvad = OpenConsole()
        ' Date and root nodes have check boxes too, but no rundown.
        f.lststlot.Nodes(0).Nodes(0).Checked = True
        f.lststlot.Nodes(0).Checked = True
        Assert.Empty(Panels(f))
        Slot(f, "1201").Checked = True
        ' Lets the check handler finish building the panel before the panels are counted.
        Application.DoEvents()
        Dim p As getslot = Assert.Single(Panels(f))
        Assert.Equal("Morning Bulletin-" & Date.Today.ToShortDateString, p.lblslotname.Text)
        Assert.Equal({"C-1-7301"}, Codes(p).ToArray())
        ' Refresh rebuilds the open panel with the rundown's rows as they are now.
        Module1.conn.getqueryresult("insert into runorder_info (program_id,refrence_id,content_format,description,flag,plan_duration,runorder_date,status) values ('1201','C-1-7303','STORY','x','N','',CURDATE() + INTERVAL 8 HOUR,'New')")
        f.ToolStripButton4.PerformClick()
        Application.DoEvents()
        ' The row is deleted before the assert, so it is gone even if the assert fails; the panel
        ' already holds the refreshed rows.
        Module1.conn.getqueryresult("delete from runorder_info where program_id='1201' and refrence_id='C-1-7303'")
        Assert.Equal({"C-1-7301", "C-1-7303"}, Codes(Assert.Single(Panels(f))).ToArray())
        ' The rundown tree is rebuilt (new nodes, unchecked); checking again keeps the one panel.
        f.btnRefreshRunorder.PerformClick()
        Slot(f, "1201").Checked = True
        Assert.Single(Panels(f))
        Slot(f, "1201").Checked = False
        Assert.Empty(Panels(f))
        ' The rundown titled with the current half hour is checked, and its panel opened.
        Dim t As String = Now.ToString("HH:") & If(Now.Minute >= 30, "30", "00")
        ' The slot is stored at 23:00 to 23:30, so the assertions below show that the console
        ' picks the rundown by its title, not by its stored time.
        Module1.conn.getqueryresult("insert into slot_master(slot_description,slot_duration,slot_starttime,slot_endtime) values(@p0,'30',@p1,@p2)", t, Date.Today.AddHours(23), Date.Today.AddHours(23).AddMinutes(30))
        Try
            f.btnRefreshRunorder.PerformClick()
            Application.DoEvents()
            Assert.True(f.lststlot.SelectedNode IsNot Nothing AndAlso f.lststlot.SelectedNode.Checked)
            Assert.Equal(t, f.lststlot.SelectedNode.Text)
            Assert.Equal(t & "-" & Date.Today.ToShortDateString, Assert.Single(Panels(f)).lblslotname.Text)
        Finally
            ' Removes the slot in Finally, so a later console opened in the same half hour does
            ' not select it.
            Module1.conn.getqueryresult("delete from slot_master where slot_description=@p0", t)
        End Try
        f.Dispose()
    End Sub

    <Fact>
    Public Sub A_story_dropped_on_a_rundown_joins_it_and_turns_red()
        ' Clearing slot 1202 first makes the dropped story the only row, and it also clears a row
        ' left behind by a run that failed before the final delete.
        Module1.conn.getqueryresult("delete from runorder_info where program_id='1202'")
        Dim f As frmtvad = OpenConsole()
        Slot(f, "1202").Checked = True
        Application.DoEvents()
        Dim p As getslot = Assert.Single(Panels(f))
        Dim node As TreeNode = f.Desktrview.Nodes.Find("C-1-7302", True)(0)
        ' The drop handler is private. It is fetched by reflection and called with a DragEventArgs
        ' built by hand, so no real drag is needed.
        Dim drop As MethodInfo = GetType(getslot).GetMethod("DataGridView1_DragDrop", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' A desk node is no story.
        drop.Invoke(p, New Object() {p.DataGridView1, New DragEventArgs(New DataObject(node.Parent), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
        Assert.Empty(Codes(p))
        ' This time the DataObject wraps a story node, so the handler adds its code to the grid
        ' and stores a runorder_info row.
        drop.Invoke(p, New Object() {p.DataGridView1, New DragEventArgs(New DataObject(node), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
        Assert.Equal({"C-1-7302"}, Codes(p).ToArray())
        ' The drop records the target panel's slot id in Module1.ctrlname, which other console
        ' actions read as the current rundown.
        Assert.Equal("1202", Module1.ctrlname)
        Dim row As DataRow = Module1.conn.getqueryresult("select description,runorder_date from runorder_info where program_id='1202' and refrence_id='C-1-7302'").Tables(0).Rows(0)
        ' The row's description is the story node's text, and its date is today.
        Assert.Equal("Mayor's review of drainage work", row(0).ToString)
        Assert.Equal(Date.Today, CDate(row(1)).Date)
        f.btnRefreshstory.PerformClick()
        ' The story tree colours stories red only when it is rebuilt, so the refresh click comes
        ' before this check.
        Assert.Equal(Color.Red, f.Desktrview.Nodes.Find("C-1-7302", True)(0).ForeColor)
        ' Selecting the story shows the rundown it is in.
        f.Desktrview.SelectedNode = f.Desktrview.Nodes.Find("C-1-7302", True)(0)
        Assert.StartsWith("Runorder : ", f.ToolTip1.GetToolTip(f.Desktrview))
        f.Dispose()
        ' This delete runs only if every assert passed; the delete at the start covers the other
        ' case.
        Module1.conn.getqueryresult("delete from runorder_info where program_id='1202'")
    End Sub

    <Fact>
    Public Sub Ready_to_Air_writes_the_selected_rundowns_files()
        Dim f As frmtvad = OpenConsole()
        ' btnstart acts on Module1.ctrlname, not on the checked nodes, so an empty value gives the
        ' "select the slot" message.
        Module1.ctrlname = ""
        Assert.Equal("Please select the slot", Answer(Sub() f.btnstart.PerformClick()))
        Slot(f, "1201").Checked = True
        Application.DoEvents()
        ' Checking the node does not set ctrlname, so it is set by hand to the slot whose files
        ' are written.
        Module1.ctrlname = "1201"
        Dim folder As String = Path.Combine(Application.StartupPath, "playout")
        ' Files are named slot id, day as yyyyMMdd, and kind, joined by underscores.
        Dim stamp As String = Date.Today.ToString("yyyyMMdd")
        For Each kind As String In {"samwad.xml", "playout.xml", "playlist.m3u"}
            ' Old files are deleted first, so the loads below read only what this click wrote.
            ' File.Delete does not throw when a file is missing.
            File.Delete(Path.Combine(folder, "1201_" & stamp & "_" & kind))
        Next
        Assert.Equal("Successfully send", Answer(Sub() f.btnstart.PerformClick()))
        Dim samwad As XDocument = XDocument.Load(Path.Combine(folder, "1201_" & stamp & "_samwad.xml"))
        Assert.Equal("Morning Bulletin", samwad.Root.Attribute("Slot").Value)
        ' The samwad file carries the slot title and each story's slug and text; slot 1201 holds
        ' C-1-7301.
        Assert.Equal("Flood relief camps opened in low-lying areas", samwad.Root.Element("Story").Element("Slug").Value)
        Assert.Contains("Boats stand by", samwad.Root.Element("Story").Element("Text").Value)
        Dim playout As XDocument = XDocument.Load(Path.Combine(folder, "1201_" & stamp & "_playout.xml"))
        ' The playout file and the m3u playlist identify the item by its story code.
        Assert.Equal("C-1-7301", playout.Root.Element("MediaItem").Element("GUID").Value)
        Assert.Contains("C-1-7301", File.ReadAllText(Path.Combine(folder, "1201_" & stamp & "_playlist.m3u")))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Remove_Run_Order_needs_an_empty_rundown()
        Dim f As frmtvad = OpenConsole()
        ' A date node is not a rundown, so removal is refused.
        f.lststlot.SelectedNode = f.lststlot.Nodes(0).Nodes(0)
        Assert.Equal("Please Select Proper Rundown.", Answer(Sub() f.RemoveRunOrderToolStripMenuItem.PerformClick()))
        f.lststlot.SelectedNode = Slot(f, "1201")
        ' Slot 1201 still holds C-1-7301, so removal is refused and the next line shows its row
        ' stays.
        Assert.Equal("Please Delete Story first from Rundown", Answer(Sub() f.RemoveRunOrderToolStripMenuItem.PerformClick()))
        Assert.Equal(1, Rows("select * from slot_master where slot_id=1201"))
        ' Adds an empty rundown today from 02:00 to 02:10; removing it raises no box.
        Module1.conn.getqueryresult("insert into slot_master(slot_description,slot_duration,slot_starttime,slot_endtime) values('Test Removal','10',@p0,@p1)", Date.Today.AddHours(2), Date.Today.AddHours(2).AddMinutes(10))
        f.btnRefreshRunorder.PerformClick()
        Dim n As TreeNode = (From s As TreeNode In f.lststlot.Nodes(0).Nodes(0).Nodes Where s.Text = "Test Removal").First()
        f.lststlot.SelectedNode = n
        Assert.Null(Answer(Sub() f.RemoveRunOrderToolStripMenuItem.PerformClick()))
        Assert.Equal(0, Rows("select * from slot_master where slot_description='Test Removal'"))
        ' Removal deletes the slot_master row and also takes the node out of the tree.
        Assert.DoesNotContain("Test Removal", From s As TreeNode In f.lststlot.Nodes(0).Nodes(0).Nodes Select s.Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub View_menu_clock_and_clear_preview()
        Dim f As frmtvad = OpenConsole()
        ' RightTool places the panes side by side by making the splitter vertical.
        f.RightTool.PerformClick()
        Assert.Equal(Orientation.Vertical, f.SplitContainer2.Orientation)
        f.FlatTool.PerformClick()
        Assert.Equal(VistaButtonTest.VistaButton.Style.Flat, f.btnstart.ButtonStyle)
        Dim until As Date = Now.AddSeconds(2)
        ' Waits up to two seconds for the clock to replace its 00:00:00 placeholder.
        Do While f.lblcurrent.Text = "00:00:00" And Now < until
            Application.DoEvents()
        Loop
        Assert.Matches("^\d\d:\d\d:\d\d$", f.lblcurrent.Text)
        ' The second clock may carry a minus sign, unlike the current-time clock.
        Assert.Matches("^-?\d\d:\d\d:\d\d$", f.lblcurrentout.Text)
        f.Textviewer.Text = "preview"
        f.RefreshToolStripMenuItem.PerformClick()
        Assert.Equal("", f.Textviewer.Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Create_Run_Order_saves_a_slot_and_lists_it()
        ' A day a week ahead is cleared first, so the new slot is that day's only one and its node
        ' comes first.
        Dim day As Date = Date.Today.AddDays(7)
        Module1.conn.getqueryresult("delete from slot_master where slot_starttime>=@p0 and slot_starttime<@p1", day, day.AddDays(1))
        Dim tv As frmtvad = OpenConsole()
        tv.dtpRunFrom.Value = day
        ' The console's range is moved to that day, so the saved slot shows under the first date
        ' node.
        tv.dtpRunTo.Value = day.AddDays(1)
        tv.CreateRunOrderToolStripMenuItem.PerformClick()
        ' Last picks the dialog the menu click just opened.
        Dim f As frmCreateRundown = Application.OpenForms.OfType(Of frmCreateRundown)().Last()
        f.txttitle.Text = "Editor's Hour"
        f.DateTimePicker1.Value = day
        f.txtstarttime.Text = "10:00:00"
        ' 01:30:00 is stored as 90 minutes, and 10:00 plus 90 minutes gives the 11:30 end checked
        ' below.
        f.txtplanDur.Text = "01:30:00"
        Assert.Null(Answer(Sub() f.btnsave.PerformClick()))
        Dim row As DataRow = Module1.conn.getqueryresult("select slot_duration,slot_starttime,slot_endtime from slot_master where slot_description=@p0", "Editor's Hour").Tables(0).Rows(0)
        Assert.Equal("90", row(0).ToString)
        Assert.Equal(day.AddHours(10), CDate(row(1)))
        Assert.Equal(day.AddHours(11).AddMinutes(30), CDate(row(2)))
        ' After a save the dialog clears its title for the next entry, and the console's tree
        ' already lists the new slot.
        Assert.Equal("", f.txttitle.Text)
        Assert.Equal("Editor's Hour", tv.lststlot.Nodes(0).Nodes(0).Nodes(0).Text)
        f.btnclose.PerformClick()
        ' Close on a form shown without ShowDialog disposes it.
        Assert.True(f.IsDisposed)
        tv.Dispose()
        Module1.conn.getqueryresult("delete from slot_master where slot_starttime>=@p0 and slot_starttime<@p1", day, day.AddDays(1))
    End Sub

    <Fact>
    Public Sub Create_Run_Order_checks_title_time_and_clashes()
        Dim day As Date = Date.Today.AddDays(8)
        Module1.conn.getqueryresult("delete from slot_master where slot_starttime>=@p0 and slot_starttime<@p1", day, day.AddDays(1))
        ' Noon News occupies 12:00 to 12:30 on the test day, and all the clash cases below are
        ' measured against it.
        Module1.conn.getqueryresult("insert into slot_master(slot_description,slot_duration,slot_starttime,slot_endtime) values('Noon News','30',@p0,@p1)", day.AddHours(12), day.AddHours(12).AddMinutes(30))
        Using f As New frmCreateRundown
            f.Show()
            f.DateTimePicker1.Value = day
            f.txtplanDur.Text = "00:30:00"
            f.txtstarttime.Text = "09:00:00"
            ' A title of only a space counts as no title.
            f.txttitle.Text = " "
            Assert.Equal("Please Input Rundown Title", Answer(Sub() f.btnsave.PerformClick()))
            f.txttitle.Text = "Noon News"
            ' The same title on the same date is refused before time or duration are looked at.
            Assert.Equal("Noon News Run order already exist", Answer(Sub() f.btnsave.PerformClick()))
            f.txttitle.Text = "Lunch Desk"
            f.txtplanDur.Text = "00:00:00"
            Assert.Equal("You can not plan for 00:00:00 duration", Answer(Sub() f.btnsave.PerformClick()))
            f.txtplanDur.Text = "00:30:00"
            ' Ends inside Noon News (11:45-12:15), and starts inside it (12:15-12:45).
            f.txtstarttime.Text = "11:45:00"
            Assert.Equal("Run order time not available. check Noon News rundown", Answer(Sub() f.btnsave.PerformClick()))
            f.txtstarttime.Text = "12:15:00"
            Assert.Equal("Run order time not available. check Noon News rundown", Answer(Sub() f.btnsave.PerformClick()))
            ' Wholly inside it (12:05-12:20).
            f.txtplanDur.Text = "00:15:00"
            f.txtstarttime.Text = "12:05:00"
            Assert.Equal("Run order time not available. check Noon News rundown", Answer(Sub() f.btnsave.PerformClick()))
            f.txtplanDur.Text = "00:30:00"
            ' Back to back is no clash.
            f.txtstarttime.Text = "12:30:00"
            ' 12:30 to 13:00 touches Noon News's end. Equal end points are not a clash, so this
            ' save succeeds and raises no box.
            Assert.Null(Answer(Sub() f.btnsave.PerformClick()))
            f.DateTimePicker1.Value = Date.Today.AddDays(-1)
            f.txttitle.Text = "Yesterday"
            ' A date before today is refused even with a new title and a free time.
            Assert.Equal("Date should be greater than current current Runorder", Answer(Sub() f.btnsave.PerformClick()))
        End Using
        ' Exactly one Lunch Desk row exists, at 12:30, so none of the refused attempts saved
        ' anything.
        Assert.Equal(1, Rows("select * from slot_master where slot_description='Lunch Desk' and slot_starttime=@p0", day.AddHours(12).AddMinutes(30)))
        Module1.conn.getqueryresult("delete from slot_master where slot_starttime>=@p0 and slot_starttime<@p1", day, day.AddDays(1))
    End Sub

    <Fact>
    Public Sub Import_Run_Order_copies_a_days_slots_to_an_empty_date()
        Dim target As Date = Date.Today.AddDays(10)
        Module1.conn.getqueryresult("delete from slot_master where slot_starttime>=@p0 and slot_starttime<@p1", target, target.AddDays(1))
        Dim tv As frmtvad = OpenConsole()
        ' ToolStripMenuItem2 opens the Import Run Order dialog.
        tv.ToolStripMenuItem2.PerformClick()
        Dim f As frmimportrundown = Application.OpenForms.OfType(Of frmimportrundown)().Last()
        ' The source date starts at yesterday, which holds the two seed slots.
        Assert.Equal(Date.Today.AddDays(-1), f.DateTimePicker1.Value.Date)
        f.DateTimePicker2.Value = target
        Assert.Equal("Run order(s) import successfully.", Answer(Sub() f.btnsave.PerformClick()))
        Dim dt As DataTable = Module1.conn.getqueryresult("select slot_description,slot_duration,slot_starttime,slot_endtime from slot_master where slot_starttime>=@p0 and slot_starttime<@p1 order by slot_starttime", target, target.AddDays(1)).Tables(0)
        Assert.Equal(2, dt.Rows.Count)
        Assert.Equal("Evening News", dt.Rows(1)(0).ToString)
        ' Copied slots keep their time of day and duration on the target date: Evening News runs
        ' 19:00 to 19:45.
        Assert.Equal(target.AddHours(19), CDate(dt.Rows(1)(2)))
        Assert.Equal(target.AddHours(19).AddMinutes(45), CDate(dt.Rows(1)(3)))
        ' A second import into the same day is refused because the target is no longer empty; this
        ' message shows the date as yyyy/MM/dd.
        Assert.Equal("Run order(s) already exist on " & target.ToString("yyyy/MM/dd") & ". It should be blank", Answer(Sub() f.btnsave.PerformClick()))
        f.btnclose.PerformClick()
        Assert.True(f.IsDisposed)
        tv.Dispose()
        Module1.conn.getqueryresult("delete from slot_master where slot_starttime>=@p0 and slot_starttime<@p1", target, target.AddDays(1))
    End Sub

    <Fact>
    Public Sub Import_Run_Order_checks_the_dates_and_the_source_day()
        Using f As New frmimportrundown
            f.Show()
            f.DateTimePicker1.Value = Date.Today.AddDays(3)
            f.DateTimePicker2.Value = Date.Today.AddDays(3)
            ' The same source and target date is refused.
            Assert.Equal("Please select proper run date", Answer(Sub() f.btnsave.PerformClick()))
            f.DateTimePicker2.Value = Date.Today.AddDays(-3)
            ' A target before today is refused, even when it differs from the source.
            Assert.Equal("Please select proper run date", Answer(Sub() f.btnsave.PerformClick()))
            f.DateTimePicker1.Value = Date.Today.AddDays(30)
            f.DateTimePicker2.Value = Date.Today.AddDays(31)
            ' Both dates are valid here, but the source day has no slots; this message shows the
            ' date as dd/MM/yyyy.
            Assert.Equal("Run order(s) not exist on " & Date.Today.AddDays(30).ToString("dd/MM/yyyy") & ".", Answer(Sub() f.btnsave.PerformClick()))
        End Using
    End Sub
End Class
