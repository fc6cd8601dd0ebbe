Partial Public Class Deskinchargeform
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the window on the user's baskets, modelled on frmImage's Deshinchargeform_Load: theme,
    ''' tabs and menu from permissioncavar, rights, editions, picture tools, then the story grid
    ''' of the first basket for today's range.
    ''' </summary>
    Private Sub Deskinchargeform_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            formtheem()
            ' The news day from the release hour, through the next: before that hour it is still
            ' yesterday's (functionclass.Get_Current_DateTime).
            DTPfromdate.Value = CDate(getfunction.Get_Current_DateTime(definetime1, 0))
            DTPtodate.Value = DTPfromdate.Value.AddDays(1)
            Gridmouseclick = True
            ' Rows tall enough for the 14 pt regional font of Hindi and TV headings: Mono draws no text
            ' that does not fit its row (setGridFont's 25 for Hindi rows is raised to this minimum).
            DataGridViewStory.RowTemplate.MinimumHeight = 30
            If lefttreeview.Nodes.Count = 0 Then
                Splittreeview.SplitterDistance = 2
            End If

            FillHeadertab()
            ' The other tabs are keyed by their shortname; tab 0 takes the first one, so a tab
            ' change can set cavarcode from the key.
            CustTabStory.TabPages(0).Name = cavarcode
            ' Cut/Copy/Paste/Print of the previewed story.
            StoryViewer.ContextMenuStrip = ContextMenuStrip3
            Permissioncheck()
            filltreeview()
            fillEdition()
            fillPictureTools()
            CreateGrid(0)
            ShowStoryGroup()
        Catch ex As Exception
            MsgBox("Deskinchargeform_Load " & ex.Message)
            getfunction.createLogFile("Deskinchargeform_Load :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The left tree (lefttreeview_AfterSelect): under "Story" the baskets whose tab sits where
    ''' the handler jumps, under "Desk" the desks of the desk-change right ('Br'), under "Bureau"
    ''' the user's own centre (the way back) and the centres of the bureau right ('Ta'), then the
    ''' roots the handler opens a window for.
    ''' </summary>
    Private Sub filltreeview()
        Dim baskets() As String = {"Str_Ass", "My_Bas", "App_bas", "Rej_bas", "For_App", "Arc_Bas"}
        Dim captions() As String = {"Story Basket", "My  Basket", "Approved Basket", "Rejected Basket", "For Approval Basket", "Archive Basket"}
        lefttreeview.Nodes.Clear()
        Dim node As TreeNode = lefttreeview.Nodes.Add("Story")
        For i As Integer = 0 To baskets.Length - 1
            If i < CustTabStory.TabPages.Count AndAlso CustTabStory.TabPages(i).Name = baskets(i) Then node.Nodes.Add(captions(i))
        Next
        node = lefttreeview.Nodes.Add("Desk")
        For Each code As String In ("" & TSCh_desk.Tag).Split("~"c)
            Dim ds As DataSet = conn.getqueryresult("select description from desks where deskcode=@p0", code)
            If ds.Tables(0).Rows.Count > 0 Then node.Nodes.Add(ds.Tables(0).Rows(0).Item("description").ToString)
        Next
        node = lefttreeview.Nodes.Add("Bureau")
        Dim codes As String = CenterCode
        Dim rights As DataSet = conn.getqueryresult("select criteria from userpermissions where permissioncode='Ta' and employeecode=@p0", Empcode)
        If rights.Tables(0).Rows.Count > 0 Then codes = codes & "~" & rights.Tables(0).Rows(0).Item("criteria").ToString
        For Each code As String In codes.Split("~"c).Distinct()
            Dim ds As DataSet = conn.getqueryresult("select description from centers where centercode=@p0", code)
            If ds.Tables(0).Rows.Count > 0 Then node.Nodes.Add(ds.Tables(0).Rows(0).Item("description").ToString)
        Next
        For Each root As String In {"Image", "Event", "Page Preview", "Local Backup", "Preference"}
            lefttreeview.Nodes.Add(root)
        Next
        lefttreeview.ExpandAll()
    End Sub

    ''' <summary>
    ''' Closing the window ends the session as File > Exit does.
    ''' </summary>
    Private Sub Deskinchargeform_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If MessageBox.Show("Do you want to exit from GalveVo?", "Galvevo", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            getfunction.exitcms()
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' KeyPreview brings every key here first: the Shift state is kept in boolshift, as the
    ''' editors' KeyDown handlers keep theirs.
    ''' </summary>
    Private Sub Deskinchargeform_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        boolshift = e.Shift
    End Sub

    ''' <summary>
    ''' Releases what the window holds besides its controls: the sockets of its two TCP clients.
    ''' </summary>
    Private Sub Deskinchargeform_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Client.Close()
        Client1.Close()
    End Sub

    ''' <summary>
    ''' Relabels the menus, tool strips and story grid headers from a caption file
    ''' (1Controlcaption.xml / 2Controlcaption.xml, written at login).
    ''' </summary>
    Public Sub fillLanuageOfControls(ByVal fileName As String)
        Try
            For Each item As ToolStripItem In MenuStrip1.Items
                ' Items without a caption (the spacer menu) have nothing to look up.
                If TypeOf item Is ToolStripMenuItem AndAlso item.Text <> "" Then changeCaptionMenu(CType(item, ToolStripMenuItem), fileName)
            Next
            For Each item As ToolStripItem In assigntool.Items
                changeCaptionToolStrip(item, fileName)
            Next
            For Each item As ToolStripItem In searchingtool.Items
                changeCaptionToolStrip(item, fileName)
            Next
            For Each c As DataGridViewColumn In DataGridViewStory.Columns
                If c.HeaderText <> "" Then changeCaptionGridHeader(c, fileName)
            Next
        Catch ex As Exception
            MsgBox("fillLanuageOfControls " & ex.Message)
            getfunction.createLogFile("fillLanuageOfControls :" & ex.Message)
        End Try
    End Sub
End Class
