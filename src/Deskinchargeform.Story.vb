Partial Public Class Deskinchargeform
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Releases the timers, menus and image lists the designer put in components.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Mono clears the grid's selection while disposing it, which would run the story preview on a closing window.
        RemoveHandler DataGridViewStory.CellStateChanged, AddressOf DataGridViewStory_CellStateChanged
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' A tab (clicked, or chosen from Options / the tree) is a basket: its key is the shortname
    ''' (FillHeadertab; tab 0 gets the first one at load). The grid moves into the tab and is
    ''' reloaded with that basket's query.
    ''' </summary>
    Private Sub CustTabStory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustTabStory.SelectedIndexChanged
        Try
            If CustTabStory.SelectedIndex < 0 Then Exit Sub
            cavarcode = CustTabStory.SelectedTab.Name
            ' "Pull Story" (ContextMenuStrip4) pulls back a story submitted for approval.
            DataGridViewStory.ContextMenuStrip = If(cavarcode = "For_App", ContextMenuStrip4, Nothing)
            CreateGrid(CustTabStory.SelectedIndex)
            clearData()
            ShowStoryGroup()
        Catch ex As Exception
            MsgBox("CustTabStory_SelectedIndexChanged," & ex.Message)
            getfunction.createLogFile("CustTabStory_SelectedIndexChanged :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A right click selects the clicked row first, so the grid menu acts on that story.
    ''' </summary>
    Private Sub DataGridViewStory_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridViewStory.CellMouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Right And e.RowIndex >= 0 Then
                rowi = e.RowIndex
                If e.ColumnIndex >= 0 Then
                    DataGridViewStory.CurrentCell = DataGridViewStory.Rows(e.RowIndex).Cells(e.ColumnIndex)
                End If
                mrow = e.RowIndex
                storycode = getfunction.getgridval(DataGridViewStory, "Storycode", e.RowIndex)
            End If
        Catch ex As Exception
            MsgBox("DataGridViewStory_CellMouseDown " & ex.Message)
            getfunction.createLogFile("DataGridViewStory_CellMouseDown :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A right-clicked row keeps the grid menu (ContextMenuStrip1, CellMouseClick); "Pull Story"
    ''' opens elsewhere on the grid and pulls back the selected story.
    ''' </summary>
    Private Sub ContextMenuStrip4_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip4.Opening
        Dim p As Point = DataGridViewStory.PointToClient(Cursor.Position)
        If DataGridViewStory.HitTest(p.X, p.Y).RowIndex >= 0 Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' The header menu lists the grid's columns; ItemClicked hides or shows the clicked one, and
    ''' the icon marks the shown ones.
    ''' </summary>
    Private Sub mnuStrip_SGridHeader_Columns(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mnuStrip_SGridHeader.Opening
        Try
            Dim shownIcon As New Bitmap(Application.StartupPath & filepathspretor & "ProgressSkip.ico")
            mnuStrip_SGridHeader.Items.Clear()
            For Each c As DataGridViewColumn In DataGridViewStory.Columns
                If c.HeaderText <> "" Then
                    mnuStrip_SGridHeader.Items.Add(c.HeaderText, If(c.Visible, shownIcon, Nothing))
                End If
            Next
            e.Cancel = mnuStrip_SGridHeader.Items.Count = 0
        Catch ex As Exception
            MsgBox("mnuStrip_SGridHeader_Columns :" & ex.Message)
            getfunction.createLogFile("mnuStrip_SGridHeader_Columns :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Mono raises ColumnHeaderMouseClick, not CellMouseClick, for a header click, so the header
    ''' menu CellMouseClick opens on a right click is opened here when it is not open yet.
    ''' </summary>
    Private Sub DataGridViewStory_HeaderMenu(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridViewStory.ColumnHeaderMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right And Not mnuStrip_SGridHeader.Visible Then
            mnuStrip_SGridHeader.Show(Me, PointToClient(Cursor.Position))
        End If
    End Sub

    Private Sub PreviewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewToolStripMenuItem.Click
        Splitstoryview.Panel2Collapsed = Not Splitstoryview.Panel2Collapsed
        PreviewToolStripMenuItem.Checked = Not Splitstoryview.Panel2Collapsed
    End Sub

    Private Sub TreeViewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TreeViewToolStripMenuItem.Click
        If Splittreeview.SplitterDistance > 2 Then
            Splittreeview.SplitterDistance = 2
        Else
            Splittreeview.SplitterDistance = 150
        End If
        TreeViewToolStripMenuItem.Checked = Splittreeview.SplitterDistance > 2
    End Sub

    ''' <summary>
    ''' "Local Save": the files saved locally under userfolder\Empcode (BackUp's bal1=False mode).
    ''' </summary>
    Private Sub cmdlocalsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdlocalsave.Click
        bal1 = False
        BackUp.Show()
    End Sub

    ''' <summary>
    ''' Runs the chosen saved search (fillstoryassigner uses savesearchstr in the Story Assigner).
    ''' </summary>
    Private Sub comsavesearch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comsavesearch.SelectedIndexChanged
        Try
            If comsavesearch.SelectedIndex < 0 Then Exit Sub
            Dim ds As DataSet = conn.getqueryresult("select serchstring from savesearch where searchrefrence=@p0 and empcode=@p1", comsavesearch.Text, Empcode)
            If ds.Tables(0).Rows.Count > 0 Then
                savesearchstr = ds.Tables(0).Rows(0).Item("serchstring").ToString
                fillstoryassigner()
            End If
        Catch ex As Exception
            MsgBox("comsavesearch_SelectedIndexChanged," & ex.Message)
            getfunction.createLogFile("comsavesearch_SelectedIndexChanged :" & ex.Message)
        End Try
    End Sub

    Private Sub btnclearsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclearsearch.Click
        clearData()
        comgo_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The ticked stories as comma lists of codes and versions; with none ticked, the selected one.
    ''' </summary>
    Private Sub TickedStories(ByRef codes As String, ByRef versions As String)
        codes = ""
        versions = ""
        For i As Integer = 0 To DataGridViewStory.Rows.Count - 1
            If DataGridViewStory.Rows(i).Cells(0).Value = True Then
                codes = codes & IIf(codes = "", "", ",") & getfunction.getgridval(DataGridViewStory, "Storycode", i)
                versions = versions & IIf(versions = "", "", ",") & getfunction.getgridval(DataGridViewStory, "Version", i)
            End If
        Next
        If codes = "" And storycode <> "" Then
            codes = storycode
            For i As Integer = 0 To DataGridViewStory.Rows.Count - 1
                If getfunction.getgridval(DataGridViewStory, "Storycode", i) = storycode Then
                    versions = getfunction.getgridval(DataGridViewStory, "Version", i)
                End If
            Next
        End If
    End Sub

    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        ' A compare window still open on another story is closed, so the new one loads this story.
        If VersionCompare.Visible Then VersionCompare.Close()
        VersionCompare.lblstoryCode.Text = storycode
        VersionCompare.Show()
    End Sub

    ''' <summary>
    ''' SendToCenter sends the previewed story (sty_code_for_com, comm_ver, comm_lancod).
    ''' </summary>
    Private Sub ToWebToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToWebToolStripMenuItem.Click
        SendToCenter.Show()
    End Sub

    Private Sub FacebookCommentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FacebookCommentToolStripMenuItem.Click
        SendToFacebook.txthedden.Text = storycode
        SendToFacebook.txthidden_head.Text = txtheading.Text
        SendToFacebook.txtcontent.Text = StoryViewer.Text.Replace(vbLf, Environment.NewLine)
        SendToFacebook.ShowDialog()
    End Sub

    Private Sub MToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MToolStripMenuItem.Click
        Dim codes As String = "", versions As String = ""
        TickedStories(codes, versions)
        frm_movenextdate.txtstcode.Text = codes
        frm_movenextdate.Show()
    End Sub

    Private Sub ChangeCategoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeCategoryToolStripMenuItem.Click
        Dim codes As String = "", versions As String = ""
        TickedStories(codes, versions)
        If frmchangecategory.Visible Then frmchangecategory.Close()
        frmchangecategory.txthedden.Text = storycode
        frmchangecategory.txthidden_storycodes.Text = codes
        frmchangecategory.txthiddenver.Text = versions
        frmchangecategory.Show()
    End Sub

    Private Sub FileTransmisionReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileTransmisionReportToolStripMenuItem.Click
        frm_comm_news.Show()
    End Sub

    Private Sub toolchnagepub_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolchnagepub.Click
        frm_change_Publication.Show()
    End Sub

    Private Sub Toolcenterstory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolcenterstory.Click
        Frm_Centers_News.Show()
    End Sub

    ' "Page Progress" opens the page preview (the reporter page preview right 'Bi' keeps the button);
    ' the Page_prev basket itself opens the page manager.
    Private Sub btnpageprogress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpageprogress.Click
        frmpagepreview.Show()
    End Sub
End Class
