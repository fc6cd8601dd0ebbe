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
            ' The same range the date checks fall back to: today through tomorrow, from the
            ' release hour.
            DTPfromdate.Value = Date.Today.AddHours(definetime1)
            DTPtodate.Value = DTPfromdate.Value.AddDays(1)
            Gridmouseclick = True
            ' Rows as tall as setGridFont makes the regional ones, so the 12-14 pt headings fit.
            DataGridViewStory.RowTemplate.Height = 25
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
