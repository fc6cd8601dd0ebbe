' Builds a rundown desk screen around two trees. lststlot lists slot_master slots for each day of
' the dtpRunFrom–dtpRunTo range. Desktrview lists each publication's desks for each day of the
' dtpfrom–dtpto range, with their latest story versions filtered by cmbstatus. Checking a slot
' node adds a getslot panel to slotpanel2 and unchecking disposes it, and seresize shares the
' panel height evenly among the open panels. Each panel carries a '~'-separated key whose field 1
' is the slot_id used to find it again. Stories already in runorder_info are painted red and
' cannot be dragged, and btnstart hands the key fields of the panel matching ctrlname to
' GetSlotObj's export calls.
Imports System.Windows.Forms.TreeView
Imports System.Windows.Forms.TreeNode
Imports System.Text
Imports System
Imports Microsoft.VisualBasic
Imports System.IO
Imports MySql.Data.MySqlClient

Imports System.Drawing
Public Class frmtvad

    ''' <summary>
    ''' Reads appSettings entries; Load uses it once to fetch the connection string that every
    ''' cn.getresult call receives.
    ''' </summary>
    Private confappsettingreader As System.Configuration.AppSettingsReader = New System.Configuration.AppSettingsReader
    ''' <summary>
    ''' Scratch query text shared by the query methods; each one sets it just before running its own
    ''' query.
    ''' </summary>
    Dim sql As String
    Public deskcode As String
    Dim cn As New queryclass
    ''' <summary>
    ''' Gate for lststlot_AfterCheck; Load sets it, and both gettree and Load clear it.
    ''' </summary>
    Dim startflag As Boolean
    ''' <summary>
    ''' Form-wide getslot instance that receives btnstart's export calls and supplies deskcode to
    ''' createXmlPlayOrder; unlike the per-slot panels from getallslot, it is not added to
    ''' slotpanel2.
    ''' </summary>
    Dim GetSlotObj As getslot
    ''' <summary>
    ''' Late-bound writer used by Xml_tagwriter; it must hold an XML writer before that method runs.
    ''' </summary>
    Dim xmlwrite As Object
    Dim ismodified As Boolean

    Private Sub frmtvad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetSlotObj = New getslot
        ' While startflag is True, lststlot_AfterCheck ignores check changes. gettree clears it
        ' before fill_slot, so the current slot that getdefaultslot checks opens its panel.
        startflag = True
       
        ' Both ranges start as today through tomorrow, which gives fill_slot one day node and
        ' gettree one whole day (ts.Days = 1).
        dtpfrom.Value = Date.Today
        dtpto.Value = Date.Today.AddDays(1)
        dtpRunFrom.Value = Date.Today
        dtpRunTo.Value = Date.Today.AddDays(1)

        ' Must come before the SelectedIndex assignment, because that raises
        ' cmbstatus_SelectedIndexChanged and gettree queries with ConString.
        ConString = confappsettingreader.GetValue("constring", GetType(String))

        ' Assigning index 1 fires SelectedIndexChanged, so the story tree is built here, before
        ' the slot tree, with the second status entry as the filter.
        cmbstatus.SelectedIndex = 1


        fill_slot()
        startflag = False

    End Sub
    ''' <summary>
    ''' Rebuilds lststlot as Rundowns &gt; day &gt; slot. It adds one day node per day, starting at
    ''' dtpRunFrom, for as long as the running value stays before dtpRunTo. It then checks the
    ''' current half-hour slot through getdefaultslot. Example: From today 00:00 and To tomorrow
    ''' 00:00 give one day node, while To tomorrow 09:00 gives two, because tomorrow 00:00 is still
    ''' before the end.
    ''' </summary>
    Sub fill_slot()

        lststlot.Nodes.Clear()
        lststlot.Nodes.Add("Rundowns")

        Textviewer.Height = slotpanel2.Height
        Dim fromdt As DateTime = dtpRunFrom.Value
        Dim i As Integer = 0
        While (fromdt < dtpRunTo.Value)


            ' i counts the day nodes added so far, so Nodes(i) is the one just added; this holds
            ' because Nodes(0) was cleared at the top.
            lststlot.Nodes(0).Nodes.Add(fromdt.ToShortDateString)

            Dim ds As New DataSet
            ' Matches slots whose start time falls anywhere in the calendar day of fromdt, from
            ' 00:00:00 to 23:59:59, whatever fromdt's own time of day.
            sql = "select slot_description,slot_id from slot_master where slot_starttime between '" & Convert.ToDateTime(fromdt).ToString("yyyy/MM/dd") & " 00:00:00' and '" & Convert.ToDateTime(fromdt).ToString("yyyy/MM/dd") & " 23:59:59' "
            ds = cn.getresult(sql, ConString)
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    For j As Integer = 0 To ds.Tables(0).Rows.Count - 1
                        ' Key = slot_id (column 1), text = slot_description (column 0).
                        ' AfterCheck, getallslot and RemoveRunOrder rely on slot nodes having a
                        ' non-empty key, while day nodes and the root have none.
                        lststlot.Nodes(0).Nodes(i).Nodes.Add(ds.Tables(0).Rows(j)(1).ToString, ds.Tables(0).Rows(j)(0).ToString)
                    Next
                End If
            End If

            ds.Dispose()

            fromdt = fromdt.AddDays(1)
            i = i + 1
        End While

        lststlot.ExpandAll()
        getdefaultslot()
    End Sub
    ''' <summary>
    ''' Rounds the current time down to the half-hour and writes it as the slot start in lblroup,
    ''' with the start plus 30 minutes in lblrodown. It then checks and selects the slot under
    ''' today's day node whose text equals the rounded 'HH:mm'. Example: at 9:47 slottime is
    ''' '09:30', lblroup '09:30:00' and lblrodown '10:00:00'. At 14:12 they are '14:00', '14:00:00'
    ''' and '14:30:00'. A match needs the slot_description itself to read like '09:30'.
    ''' </summary>
    Private Sub getdefaultslot()
        Dim hour As Integer = Now.Hour
        Dim min As Integer = Now.Minute
        Dim slottime As String
        ' The leading zero is added by hand for hours 0–9 so the text has the two-digit 'HH:mm'
        ' shape.
        If min >= 30 Then
            If Now.Hour < 10 Then
                slottime = "0" & hour & ":" & "30"
            Else
                slottime = hour & ":" & "30"
            End If

        Else
            If Now.Hour < 10 Then
                slottime = "0" & hour & ":" & "00"
            Else
                slottime = hour & ":" & "00"
            End If

        End If

        lblroup.Text = slottime & ":" & "00"
        Dim nextroup As Date
        ' Both branches give the same result, lblroup plus 30 minutes, since adding one hour and
        ' subtracting 30 minutes nets +30.
        If Now.Minute >= 30 Then
            nextroup = CDate(Date.Today.ToShortDateString & " " & lblroup.Text).AddHours(1).AddMinutes(-30)
        Else
            nextroup = CDate(Date.Today.ToShortDateString & " " & lblroup.Text).AddMinutes(30)
        End If
        lblrodown.Text = Format(nextroup, "HH:mm:ss")
        ' Exit For leaves only the inner loop; the outer loop still visits the remaining day
        ' nodes, but only today's node can match.
        For Each dn As TreeNode In lststlot.Nodes(0).Nodes
        For Each no As TreeNode In dn.Nodes

            If no.Text = slottime And dn.Text = Date.Today.ToShortDateString Then
                no.Checked = True
                lststlot.SelectedNode = no
                Exit For
            End If

        Next
        Next


    End Sub
    ''' <summary>
    ''' Walks root &gt; day &gt; desk &gt; story in Desktrview and colours each story red when
    ''' runorder_info has a row whose refrence_id equals the story's key (its storycode), otherwise
    ''' black. It runs one query per story node, after every gettree and after each drag.
    ''' Desktrview_ItemDrag tests this colour to decide whether a drag may start.
    ''' </summary>
    Private Sub getrefreshnode()

        For Each no As TreeNode In Desktrview.Nodes(0).Nodes

            For Each no1 As TreeNode In no.Nodes

                For Each no2 As TreeNode In no1.Nodes
                    If no2.Name <> "" And no2.Text <> "" Then


                        sql = "select * from runorder_info where refrence_id='" & MySqlHelper.EscapeString(no2.Name) & "'"

                        Dim ds As New DataSet
                        ds = cn.getresult(sql, ConString)

                        If ds.Tables(0).Rows.Count > 0 Then
                            no2.ForeColor = Color.Red
                        Else
                            no2.ForeColor = Color.Black
                        End If

                    End If
                Next

            Next

        Next
    End Sub

    Private Sub Desktrview_BeforeExpand(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles Desktrview.BeforeExpand


        Dim expandnode As TreeNode = e.Node
        Dim na As String = expandnode.Text

    End Sub

    ''' <summary>
    ''' DoDragDrop returns only after the drop ends, so the recolouring that follows picks up any
    ''' runorder_info row written during the drop.
    ''' </summary>
    Private Sub Desktrview_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles Desktrview.ItemDrag
        treedraged = True

        If DirectCast(e.Item, TreeNode).ForeColor <> Color.Red Then
            Me.DoDragDrop(e.Item, DragDropEffects.Copy)
            getrefreshnode()
        End If

    End Sub
    ''' <summary>
    ''' Adds a getslot panel for one slot. value is the slot description, slot_id is its key and
    ''' dt_from is the day node's text. Slot_StartTime is read first, so slot_id must exist in
    ''' slot_master. The panel's fromdate and todate cover dt_from through the next day, in
    ''' yyyy-MM-dd.
    ''' </summary>
    Private Sub getallslot(ByVal value As String, ByVal slot_id As String, ByVal dt_from As String)

        Dim getslotObje As New getslot
        Dim ds As New DataSet
        sql = "select * from slot_master where slot_id='" & MySqlHelper.EscapeString(slot_id) & "'"
        ds = cn.getresult(sql, ConString)
        Dim slottime As String = ds.Tables(0).Rows(0).Item("Slot_StartTime")
        ds.Dispose()
        If slot_id.Trim <> "" Then
            getslotObje.deskcode = slot_id
            getslotObje.fromdate = Convert.ToDateTime(dt_from).ToString("yyyy-MM-dd")
            getslotObje.todate = Convert.ToDateTime(dt_from).AddDays(1).ToString("yyyy-MM-dd")
            getslotObje.lblslotname.Text = value & "-" & dt_from
            ' Packs date~slot_id~description~starttime into the label's Name. AfterCheck and
            ' btnstart_Click split keys of this layout on '~' and compare field 1, the slot_id.
            getslotObje.lblslotname.Name = dt_from & "~" & slot_id & "~" & value & "~" & slottime
            ' Docked top and hooked to seresize so the open panels share slotpanel2's height;
            ' seresize takes no arguments and attaches to Resize through a relaxed delegate.
            getslotObje.Dock = DockStyle.Top
            AddHandler getslotObje.Resize, AddressOf seresize
            slotpanel2.Controls.Add(getslotObje)
        End If

    End Sub
    ''' <summary>
    ''' Sets every control in slotpanel2 to the panel height divided by the count, rounded to an
    ''' Integer on assignment. Example: 600 px with 4 panels gives 150 each, and 500 px with 3 gives
    ''' 166.67, stored as 167. With no controls the loop body never runs, so the zero count is never
    ''' used.
    ''' </summary>
    Private Sub seresize()
        Dim cnt As Integer = slotpanel2.Controls.Count
        For Each cont As Control In slotpanel2.Controls
            cont.Height = slotpanel2.Height / cnt

        Next
    End Sub

    ''' <summary>
    ''' Changing lblcurrent each tick raises lblcurrent_TextChanged, which refreshes the countdown.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        lblcurrent.Text = Format(Now, "HH:mm:ss")
    End Sub

    ''' <summary>
    ''' Shows the time left until the end of the half-hour starting at lblroup, cutting the
    ''' fractional seconds at the first '.'. Example: lblroup '10:00:00' at 10:17:20.4 gives
    ''' '00:12:39'. lblroup changes only in getdefaultslot, so once that end has passed the span is
    ''' negative and reads with a leading '-'.
    ''' </summary>
    Private Sub lblcurrent_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblcurrent.TextChanged
        Dim nextroup As Date
        If Now.Minute >= 30 Then
            nextroup = CDate(Date.Today.ToShortDateString & " " & lblroup.Text).AddHours(1).AddMinutes(-30)
        Else
            nextroup = CDate(Date.Today.ToShortDateString & " " & lblroup.Text).AddMinutes(+30)
        End If
        Dim ts As TimeSpan = nextroup.Subtract(Now)
        lblcurrentout.Text = ts.ToString.Split(".")(0)
    End Sub


    ''' <summary>
    ''' Keeps slotpanel2 in step with checked slots by scanning each panel for a ToolStrip whose
    ''' first item's key field 1 equals the node's slot_id. A found panel is disposed if the node
    ''' was unchecked, and the method ends either way, so re-checking an open slot adds no
    ''' duplicate. With no match, a checked slot node gets a new panel from getallslot, which uses
    ''' the parent day node's text as the date. Day and root nodes have empty keys and add nothing.
    ''' </summary>
    Private Sub lststlot_AfterCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles lststlot.AfterCheck
        If startflag = False Then

            Dim no As TreeNode = e.Node
            For Each cont As Control In slotpanel2.Controls

                For i As Integer = 0 To cont.Controls.Count - 1
                    If cont.Controls(i).Controls.Count > 0 Then
                        ' Panels are recognised by shape: a child control whose second child is a
                        ' ToolStrip, the same layout btnremove_Click and btnstart_Click search.
                        If TypeOf (cont.Controls(i).Controls(1)) Is ToolStrip Then

                            Dim tool As ToolStrip = DirectCast(cont.Controls(i).Controls(1), ToolStrip)

                            If Trim(tool.Items(0).Name.Split("~")(1)) = no.Name Then
                                If Not no.Checked Then
                                    ' Exit Sub right after Dispose also stops the For Each before
                                    ' it continues over the Controls collection that Dispose has
                                    ' just changed.
                                    cont.Dispose()
                                    seresize()
                                End If

                                Exit Sub
                            End If
                        End If
                    End If
                Next

            Next
            If no.Checked And no.Name <> "" Then
                getallslot(no.Text, no.Name, no.Parent.Text)
                seresize()
            End If


        End If


    End Sub

    Private Sub RightTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RightTool.Click

        ' Places the panes side by side, with the second pane a third of the width less 30 px:
        ' width 900 gives a splitter at 900 − (300 − 30) = 630.
        SplitContainer2.Orientation = Orientation.Vertical
        SplitContainer2.SplitterDistance = SplitContainer2.Width - (SplitContainer2.Width / 3 - 30)



    End Sub

    Private Sub BottomTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BottomTool.Click
        SplitContainer2.Orientation = Orientation.Horizontal
        ' Stacks the panes, with the lower pane a third of the height plus 100 px: height 600
        ' gives a splitter at 600 − (200 + 100) = 300.
        SplitContainer2.SplitterDistance = SplitContainer2.Height - (SplitContainer2.Height / 3 + 100)

    End Sub

    Private Sub DefaltTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaltTool.Click
        btnstart.ButtonStyle = VistaButtonTest.VistaButton.Style.Default
        btnremove.ButtonStyle = VistaButtonTest.VistaButton.Style.Default

    End Sub

    Private Sub FlatTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlatTool.Click
        btnremove.ButtonStyle = VistaButtonTest.VistaButton.Style.Flat
        btnstart.ButtonStyle = VistaButtonTest.VistaButton.Style.Flat
    End Sub

    Private Sub MaskedTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaskedTextBox1.TextChanged
        ' Mono raises TextChanged while the designer sets Mask, with the prompt characters in Text.
        If MaskedTextBox1.Text.Contains(MaskedTextBox1.PromptChar) Then Exit Sub
        ' Accepts hh:mm:ss on a 12-hour clock. An hour above 12, or minutes or seconds above 59,
        ' shows a five-second tooltip and clears the box, so '13:05:00' is rejected and '12:59:59'
        ' is kept. Parts still empty skip the check.
        Dim timestring As String() = Split(MaskedTextBox1.Text, ":")
        If timestring.Length > 2 Then
            If timestring(0) <> "" And timestring(1) <> "" And timestring(2) <> "" Then
                If CInt(timestring(0)) > 12 Or CInt(timestring(1)) > 59 Or CInt(timestring(2)) > 59 Then
                    ToolTip1.ToolTipTitle = "Invalid Time"
                    ToolTip1.Show("The data you supplied must be a valid time in the format hh:mm:ss.", MaskedTextBox1, 0, -20, 5000)
                    MaskedTextBox1.Clear()
                End If
            End If
        End If


    End Sub

    Private Sub cmbstatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbstatus.SelectedIndexChanged
        ' Every status change rebuilds the whole story tree with the new filter.
        gettree()
      

    End Sub
    ''' <summary>
    ''' Rebuilds Desktrview as root &gt; day &gt; desk &gt; story. For each publication row k and
    ''' each of the i whole days from dtpfrom, it appends a day node and fills it with that
    ''' publication's desks, keyed 'treenode'+deskcode. Under each desk it lists that day's stories,
    ''' keyed by storycode. Day nodes are appended publication by publication, so each date appears
    ''' once per publication. Recolouring, clearing startflag and expanding happen only when the
    ''' publication query returns rows.
    ''' </summary>
    Private Sub gettree()
        Dim fromdt As DateTime = dtpfrom.Value
        Dim todt As DateTime = dtpto.Value

        Dim ts As System.TimeSpan = todt.Subtract(fromdt)
        ' ts.Days counts whole days only. From today 00:00 to tomorrow 00:00 gives 1, and so does
        ' tomorrow 18:00. A To value less than a full day after From gives 0 and no day nodes.
        Dim i As Integer = ts.Days
        Dim j As Integer

        For Each node As TreeNode In Desktrview.Nodes(0).Nodes

            Desktrview.Nodes(0).Nodes.Remove(node)

        Next


        Desktrview.Nodes(0).Nodes.Clear()
        Dim ds As New DataSet
        Dim dsst As New DataSet
        sql = "select publication,id from publication"
        ds = cn.getresult(sql, ConString)
        If ds.Tables(0).Rows.Count > 0 Then

            For k As Integer = 0 To ds.Tables(0).Rows.Count - 1

                For j = 0 To i - 1


                    Desktrview.Nodes(0).Nodes.Add(CStr(dtpfrom.Value.AddDays(j).Date))
                    sql = "select description,deskcode from desks where publicationcode='" & MySqlHelper.EscapeString(ds.Tables(0).Rows(k)(1).ToString()) & "'"
                    dsst = cn.getresult(sql, ConString)
                    If dsst.Tables.Count > 0 Then
                        If dsst.Tables(0).Rows.Count > 0 Then

                            For l As Integer = 0 To dsst.Tables(0).Rows.Count - 1
                                Dim fromdtime As Date = dtpfrom.Value.AddDays(j)
                                Dim todtime As Date = dtpfrom.Value.AddDays(j + 1)

                                ' Index k*i + j is the day node just appended: with 2 publications
                                ' and i = 3, publication 1 day 0 is node 3. Desk index l matches
                                ' row order because each day node starts empty.
                                Desktrview.Nodes(0).Nodes(k * i + j).Nodes.Add("treenode" & dsst.Tables(0).Rows(l)(1).ToString(), dsst.Tables(0).Rows(l)(0).ToString())

                                'GET STORY
                                If cmbstatus.Text = "" Or cmbstatus.Text = "All" Then
                                    ' A blank or 'All' status lists every status except Delete,
                                    ' while any other choice must match exactly. Both queries keep
                                    ' only the latest version per getmaxversion, versions above 1
                                    ' and non-empty headings, dated between this day and the next.
                                    ' Headings are cut to 50 characters after line feeds and
                                    ' double spaces are removed.
                                    sql = "SELECT storycode,SUBSTR( replace(replace(heading,char(10),''),'  ','') , 1, 50 ) AS Heading,referenceinfo FROM storyinfo where storydate between '" & Format(fromdtime, "yyyy-MM-dd") & "' and '" & Format(todtime, "yyyy-MM-dd") & "' and deskcode='" & MySqlHelper.EscapeString(dsst.Tables(0).Rows(l)(1).ToString()) & "' and status<>'Delete' and version=getmaxversion(storycode) and version>1 and heading<>''"
                                Else
                                    sql = "SELECT storycode,SUBSTR( replace(replace(heading,char(10),''),'  ','') , 1, 50 ) AS Heading,referenceinfo FROM storyinfo where storydate between '" & Format(fromdtime, "yyyy-MM-dd") & "' and '" & Format(todtime, "yyyy-MM-dd") & "' and deskcode='" & MySqlHelper.EscapeString(dsst.Tables(0).Rows(l)(1).ToString()) & "' and status='" & MySqlHelper.EscapeString(cmbstatus.Text) & "' and version=getmaxversion(storycode) and version>1 and heading<>''"
                                    

                                End If

                                Dim dst As DataSet
                                dst = cn.getresult(sql, ConString)
                                If dst.Tables.Count > 0 Then

                                    If dst.Tables(0).Rows.Count > 0 Then

                                        For Each dr As DataRow In dst.Tables(0).Rows

                                            If dr(2).ToString() <> "" Then
                                                ' Stories with reference info show a '¶~' prefix;
                                                ' the key stays the storycode either way, which
                                                ' getrefreshnode and Desktrview_AfterSelect look up.
                                                Desktrview.Nodes(0).Nodes(k * i + j).Nodes(l).Nodes.Add(dr(0).ToString, "¶" & "~" & dr(1).ToString)
                                            Else
                                                Desktrview.Nodes(0).Nodes(k * i + j).Nodes(l).Nodes.Add(dr(0).ToString, dr(1).ToString)
                                            End If

                                        Next
                                        dst.Dispose()
                                    End If
                                End If

                            Next 'slot
                        End If
                    End If

                Next
            Next 'publication

            ' After a For loop the counter sits one past its end, so j equals i here. This expands
            ' the last day of the first publication, e.g. node 2 when i = 3; with i = 0 nothing
            ' expands.
            If j > 0 Then
                Desktrview.Nodes(0).Nodes(j - 1).Expand()
            End If
            getrefreshnode()
            dsst.Dispose()
            startflag = False
            Desktrview.Nodes(0).Expand()
        End If

    End Sub

    Private Sub Desktrview_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Desktrview.KeyDown
        If e.KeyCode = Keys.ControlKey Then
            ctrlkeyvalue = True
        End If

    End Sub

    ''' <summary>
    ''' Reloads stories and resets the preview by stopping and hiding the player and giving
    ''' Textviewer the full panel height; btnRefreshstory_Click repeats the same steps.
    ''' </summary>
    Public Sub btrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btrefresh.Click
        gettree()
        player.Ctlcontrols.stop()
        player.Visible = False
        Textviewer.Height = slotpanel2.Height
        Textviewer.Clear()
     

    End Sub

 
  
    Private Sub Textviewer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Textviewer.TextChanged
        ' Clear in the refresh handlers raises this too whenever text was present.
        ismodified = True
    End Sub

    ''' <summary>
    ''' Applies the chosen font to both trees, four labels, both buttons and each slot panel that
    ''' has a nested child; the panels' children take it unless they set their own font.
    ''' </summary>
    Private Sub SetFontToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetFontToolStripMenuItem.Click
        Dim foobar As New FontDialog
        If foobar.ShowDialog <> Windows.Forms.DialogResult.Cancel Then

            lststlot.Font = foobar.Font
            Desktrview.Font = foobar.Font
            Label1.Font = foobar.Font
            Label2.Font = foobar.Font
            Label3.Font = foobar.Font
            Label4.Font = foobar.Font

            btnremove.Font = foobar.Font
            btnstart.Font = foobar.Font
            For Each cont As Control In slotpanel2.Controls
                For i As Integer = 0 To cont.Controls.Count - 1
                    If cont.Controls(i).Controls.Count > 0 Then
                        cont.Font = foobar.Font

                    End If
                Next
            Next

        End If
    End Sub

    ''' <summary>
    ''' Swaps the button states, then finds the panel whose first ToolStrip item's trimmed Text
    ''' equals ctrlname and casts that panel's first child to DataGridView. This matches on Text,
    ''' while btnstart_Click matches on field 1 of the item's Name.
    ''' </summary>
    Private Sub btnremove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnremove.Click
        btnremove.Enabled = False
        btnstart.Enabled = True

        For Each cont As Control In slotpanel2.Controls

            For i As Integer = 0 To cont.Controls.Count - 1
                If cont.Controls(i).Controls.Count > 0 Then
                    If TypeOf (cont.Controls(i).Controls(1)) Is ToolStrip Then

                        Dim tool As ToolStrip = DirectCast(cont.Controls(i).Controls(1), ToolStrip)
                        If Trim(tool.Items(0).Text) = Trim(ctrlname) Then
                            Dim grid As DataGridView = DirectCast(cont.Controls(i).Controls(0), DataGridView)
                        End If

                    End If

                End If
            Next

        Next

    End Sub

    ''' <summary>
    ''' Finds the open panel whose key field 1 equals ctrlname, and the last match wins. It sends
    ''' fields 0–2 (date, slot_id, description, as packed by getallslot) to GetSlotObj's export
    ''' calls, with create_playlist receiving description first and then slot_id. The success
    ''' message appears only when create_xmlPlayOUT returns the string 'True'. With no match,
    ''' nothing is sent.
    ''' </summary>
    Private Sub btnstart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnstart.Click
        
        Dim getslotObje As New getslot
        Dim retres As String
        Dim selectedslot As String = ""

        For Each cont As Control In slotpanel2.Controls

            For i As Integer = 0 To cont.Controls.Count - 1
                If cont.Controls(i).Controls.Count > 0 Then
                    If TypeOf (cont.Controls(i).Controls(1)) Is ToolStrip Then

                        Dim tool As ToolStrip = DirectCast(cont.Controls(i).Controls(1), ToolStrip)

                        If Trim(tool.Items(0).Name.Split("~")(1)) = Trim(ctrlname) Then
                            selectedslot = tool.Items(0).Name
                        End If

                    End If

                End If
            Next

        Next
        retres = "False"
        If selectedslot <> "" Then
          
            GetSlotObj.create_xmlForSamwad(selectedslot.Split("~")(0), selectedslot.Split("~")(1), selectedslot.Split("~")(2))

            retres = GetSlotObj.create_xmlPlayOUT(selectedslot.Split("~")(0), selectedslot.Split("~")(1), selectedslot.Split("~")(2))

            GetSlotObj.create_playlist(selectedslot.Split("~")(2), selectedslot.Split("~")(1))

        Else
            MsgBox("Please select the slot", MsgBoxStyle.Information, "NRCS")
            Exit Sub
        End If
        If retres = "True" Then
            MsgBox("Successfully send")
        End If


    End Sub
    ''' <summary>
    ''' Public entry that rebuilds the story tree.
    ''' </summary>
    Public Sub getrefresh()
        gettree()

        
    End Sub

    ''' <summary>
    ''' Unchecking then rechecking each checked slot makes AfterCheck dispose its panel and build a
    ''' fresh one, so every open panel reloads before the story tree is rebuilt. With startflag
    ''' True, both check changes are ignored.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        For Each dn As TreeNode In lststlot.Nodes(0).Nodes
        For Each no As TreeNode In dn.Nodes
            If no.Checked Then

                no.Checked = False
                no.Checked = True
            End If
        Next
        Next
        getrefresh()
    End Sub

    ''' <summary>
    ''' For any node with a key, looks up runorder_info by Refrence_ID and, on a hit, sets the
    ''' tree's tooltip to the run-order date. Desk nodes carry a 'treenode' key, so they are queried
    ''' too. This lookup goes through conn.getqueryresult, not cn with ConString.
    ''' </summary>
    Private Sub Desktrview_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Desktrview.AfterSelect
        Dim node As TreeNode = e.Node
        If node.Name = "" Then
        Else
            sql = "select runorder_date from runorder_info where Refrence_ID='" & MySqlHelper.EscapeString(node.Name) & "'"

            Dim ds As New DataSet
            ds = conn.getqueryresult(sql)
            If ds.Tables(0).Rows.Count > 0 Then

                Dim dtrt As Date = ds.Tables(0).Rows(0).Item(0)
                dtrt = dtrt.Date
                ToolTip1.SetToolTip(Desktrview, "Runorder : " & ds.Tables(0).Rows(0).Item(0).ToString)


            End If
        End If

    End Sub

    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        FrmNewStory.Show() ''STORY CREATION
    End Sub

    Private Sub RefreshToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshToolStripMenuItem.Click
        ' Resets only the player and Textviewer; neither tree is reloaded.
        player.Ctlcontrols.stop()
        player.URL = Nothing
        Textviewer.Clear()

      
    End Sub

 
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' Panels already open stay in place; when getdefaultslot re-checks the current slot,
        ' AfterCheck finds its panel and adds no second one.
        fill_slot()
    End Sub

  
    Private Sub dtp_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpRunFrom.Leave

    End Sub

    ''' <summary>
    ''' Writes an XML play order to the startup folder, named from the current date and short time
    ''' with separators and AM/PM removed, so calls within the same minute write the same file. It
    ''' first reads GetSlotObj.deskcode's run-order rows from dtpRunFrom's date to the next day. It
    ''' then picks a detail query by the Content_Format of row xcam: 'AD' takes Description as the
    ''' slug, and other formats take the story heading and video data by Refrence_ID. The XML is
    ''' written whether or not rows were found.
    ''' </summary>
    Function createXmlPlayOrder()
        
        Dim FILE_NAME As String = Application.StartupPath & "\" & "\" & Date.Now.ToShortDateString.Replace("/", "").Replace("-", "") & " " & Date.Now.ToShortTimeString.Replace(":", "").Replace("AM", "").Replace("PM", "") & ".xml"
        Dim tdatfrom As Date = dtpRunFrom.Value
        Dim RUNORDERsql As String = "select Program_ID,(select replace(heading,char(10),'') from storyinfo where storycode=Refrence_ID and version=getmaxversion(storycode)) as Slug,Runorder_date,Status,Refrence_ID,Flag,Content_Format,Video_ID,Plan_Duration,(select videoduration from videoinfo where videocode=video_id) as Video_Duration from runorder_info where runorder_date between '" & Format(dtpRunFrom.Value, "yyyy-MM-dd") & "' and '" & Format(tdatfrom.AddDays(1), "yyyy-MM-dd") & "' and program_id='" & MySqlHelper.EscapeString(GetSlotObj.deskcode.ToString()) & "'"

         
        Dim ds As New DataSet
        ds = cn.getresult(RUNORDERsql, ConString)
        If ds.Tables(0).Rows.Count > 0 Then

            If String.Compare(ds.Tables(0).Rows(xcam)(6).ToString(), "AD") <> 0 Then

                sql = "select Program_ID,(select replace(heading,char(10),'') from storyinfo where storycode=Refrence_ID and version=getmaxversion(storycode)) as Slug,Runorder_date,Status,Refrence_ID,Flag,Content_Format, (select videocode from videoinfo where videocode=Refrence_id) as Video_ID,Plan_Duration,(select videoduration from videoinfo where videocode=Refrence_ID) as Video_Duration from runorder_info where runorder_date between '" & Format(dtpRunFrom.Value, "yyyy-MM-dd") & "' and '" & Format(tdatfrom.AddDays(1), "yyyy-MM-dd") & "' and program_id='" & MySqlHelper.EscapeString(GetSlotObj.deskcode.ToString()) & "'"

            Else
                sql = "select Program_ID,Description as Slug,Runorder_date,Status,Refrence_ID,Flag,Content_Format,Video_ID,Plan_Duration,(select videoduration from videoinfo where videocode=video_id) as Video_Duration from runorder_info where runorder_date between '" & Format(dtpRunFrom.Value, "yyyy-MM-dd") & "' and '" & Format(tdatfrom.AddDays(1), "yyyy-MM-dd") & "' and program_id='" & MySqlHelper.EscapeString(GetSlotObj.deskcode.ToString()) & "'"

            End If
            Dim dscam As New DataSet
            dscam = cn.getresult(sql, ConString)
            If dscam.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To dscam.Tables(0).Rows.Count - 1
                    For l As Integer = 1 To dscam.Tables(0).Columns.Count

                    Next
                Next
            End If


        End If
        Dim xmlfile As System.Xml.XmlTextWriter = New System.Xml.XmlTextWriter(FILE_NAME, System.Text.Encoding.UTF8)

        ' WriteStartDocument(True) marks the declaration standalone. Under the Loop root, four
        ' MediaItem elements with fixed values are written per control in slotpanel2, so three
        ' open panels give twelve.
        xmlfile.WriteStartDocument(True)
        xmlfile.WriteStartElement("Loop", "")
        For Each cont As Control In slotpanel2.Controls
            For j As Integer = 0 To 3


                xmlfile.WriteStartElement("MediaItem", "")
                xmlfile.WriteElementString("GUID", "", "123" & j)
                xmlfile.WriteElementString("Path", "", "abc.com" & j)
                xmlfile.WriteElementString("IN", "", "-1")
                xmlfile.WriteElementString("OUT", "", "-1")
                xmlfile.WriteElementString("LOOP", "", "0")
                xmlfile.WriteElementString("SwapFields", "", "0")
                ' This WriteElementString overload takes local name, namespace and value, so each
                ' Metadata element gets its second argument as namespace and has empty content.
                xmlfile.WriteElementString("Metadata", "#START_POSITION", "")
                xmlfile.WriteElementString("Metadata", "#STOP_POSITION", "")
                xmlfile.WriteElementString("Metadata", "Meta1", "")
                xmlfile.WriteElementString("Metadata", "Meta2", "")
                xmlfile.WriteElementString("Metadata", "Obs1", "")
                xmlfile.WriteEndElement()

            Next
        Next
        xmlfile.WriteEndElement()
        xmlfile.WriteEndDocument()
        xmlfile.Close()


    End Function
    ''' <summary>
    ''' Writes &lt;tagname&gt;value&lt;/tagname&gt; through xmlwrite, with the calls resolved
    ''' late-bound at run time, so xmlwrite must already hold an open XML writer.
    ''' </summary>
    Public Function Xml_tagwriter(ByVal tagname As String, ByVal value As String)
        xmlwrite.WriteStartElement(tagname)
        xmlwrite.WriteString(value)
        xmlwrite.WriteEndElement()

    End Function

    Private Sub CreateRunOrderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateRunOrderToolStripMenuItem.Click
        Dim frm As New frmCreateRundown
        frm.Show()

    End Sub

    ''' <summary>
    ''' Deletes the selected slot from slot_master only when it is a slot node with a non-empty key
    ''' and no runorder_info row has program_id equal to that slot_id; in every other case it shows
    ''' a message. The slot tree reloads after a delete.
    ''' </summary>
    Private Sub RemoveRunOrderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveRunOrderToolStripMenuItem.Click
        If lststlot.SelectedNode Is Nothing Then
            MsgBox("Please Select Proper Rundown.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "NRCS")
            Exit Sub
        ElseIf lststlot.SelectedNode.Name = "" Then
            MsgBox("Please Select Proper Rundown.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "NRCS")
            Exit Sub
        End If



        Dim sqlq As String
        sqlq = "select * from runorder_info where program_id='" & MySqlHelper.EscapeString(lststlot.SelectedNode.Name) & "'"
        ' This local cn is a Class1 and hides the form's queryclass field for the rest of the
        ' method.
        Dim cn As New Class1
        Dim ds As New DataSet

        ds = cn.getqueryresult(sqlq)

        If ds.Tables(0).Rows.Count > 0 Then
            MsgBox("Please Delete Story first from Rundown", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "NRCS")
        Else
            ds.Dispose()

            sqlq = "delete from slot_master where Slot_id='" & MySqlHelper.EscapeString(lststlot.SelectedNode.Name) & "'"
            cn.executenonquery1(sqlq)
            fill_slot()
        End If

    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Dim FRM As New frmimportrundown
        FRM.Show()
    End Sub

    Private Sub btnRefreshRunorder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshRunorder.Click
        ' Reloads the slot tree the same way ToolStripButton3_Click does.
        fill_slot()
    End Sub

    Private Sub btnRefreshstory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshstory.Click
        gettree()
        player.Ctlcontrols.stop()
        player.Visible = False
        Textviewer.Height = slotpanel2.Height
        Textviewer.Clear()

    End Sub

    Private Sub lststlot_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles lststlot.AfterSelect
      
    
    End Sub
End Class
