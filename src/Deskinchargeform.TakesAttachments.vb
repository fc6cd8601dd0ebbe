' Partial form code behind the story grid's context menu and attachment panel. setversion reads a
' story's comma-separated take codes and lists those stories in DGVmultyversionstory, with fonts
' set by language code and back colours set by assignment and status. get_attachpic shows a
' story's first picture and fills arr_pic_load with every mapped picture path; load_arr_pic later
' replays only that array, so it depends on get_attachpic having run first. The menu handlers copy
' the selected grid row's story code (and heading) into the shared storycode and heading variables
' before assigning the story or opening another form that reads them.
Partial Public Class Deskinchargeform
    Inherits System.Windows.Forms.Form

    Private f As String

    ''' <summary>
    ''' Because head is ByVal, the heading found below replaces it only inside this call. When no
    ''' version-1 row exists, the caller's value is kept.
    ''' </summary>
    Public Function setversion(ByVal head As String, ByVal lancode As String, ByVal stcode As String)
        Try

            ' Each CType conversion that fails throws into the Catch, which shows a message and
            ' returns before anything is shown.
            Dim dtfrm As Date = CType(startingdate(), Date)
            Dim dtto As Date = CType(endingdate(), Date)
            Dim i As Integer
            Dim ds As DataSet
            Dim takecodecount As Integer

            Dim takecodestr As String
            Dim sqlstr As String

            sqlstr = "select Heading from storyinfo where storycode='" & Replace(stcode, "'", "''") & "' and version=1"
            ds = New DataSet
            ds = conn.getqueryresult(sqlstr)
            If ds.Tables(0).Rows.Count > 0 Then
                head = ds.Tables(0).Rows(0).Item("heading").ToString
            End If
            ds.Dispose()
            ds = Nothing

            ' Selects rows for the user's desk or desk code 0 with gdate in the range. The dates
            ' are joined into the SQL through VB's default Date-to-String conversion, so their
            ' text follows the current culture.
            sqlstr = "select slug_title from slug_managment where (deskcode=" & userdeskcode & " or deskcode=0)  and gdate between '" & dtfrm & "' and '" & dtto & "'"
            ds = conn.getqueryresult(sqlstr)
            If ds.Tables(0).Rows.Count > 0 Then
                For i = 0 To ds.Tables(0).Rows.Count - 1
                    sqlstr &= " or z.storycode in (select e.storycode from storyinfo e where upper(e.heading) like '%" & Replace(UCase(ds.Tables(0).Rows(i)("slug_title").ToString), "'", "''") & "%' and charindex('" & Replace(ds.Tables(0).Rows(i)("slug_title").ToString, "'", "''") & "','" & Replace(head, "'", "''") & "')>0)"
                Next
            End If

            ds.Dispose()
            ds = Nothing

            ' The take codes come from the first storytake row only. With no row, Rows(0) throws
            ' and the Catch reports it.
            sqlstr = "select takecode from storytake where storycode='" & Replace(stcode, "'", "''") & "'"
            Dim dstakecode As New DataSet
            dstakecode = conn.getqueryresult(sqlstr)
            takecodecount = Len(dstakecode.Tables(0).Rows(0).Item("takecode").ToString)
            takecodestr = dstakecode.Tables(0).Rows(0).Item("takecode").ToString
            ' Quotes are doubled first, and each comma then becomes a quoted separator to build an
            ' IN list. For example, A1,A2 becomes 'A1','A2', and A1, A2 becomes 'A1',' A2' with
            ' the space kept inside the second code.
            takecodestr = "'" & Replace(Replace(takecodestr, "'", "''"), ",", "','") & "'"
            dstakecode.Dispose()
            dstakecode = Nothing

            ' Column order matters below: ItemArray(2) is languagecode, and Assigned and Status
            ' are read by name.
            sqlstr = "select Heading,storycode,languagecode,status,assigned from storyinfo where storycode in (" & takecodestr & ")"

            Multitakeframe.Visible = True
            Dim ds_version As New DataSet
            ds_version = conn.getqueryresult(sqlstr)
            DGVmultyversionstory.DataSource = ds_version.Tables(0)

            ' Font by language code: "3" and "5" use regionalfont at systemfontsize, and "1" or
            ' any other value uses agencyfont at size 8. Grid row i is styled from table row i,
            ' which matches only while the freshly bound grid is unsorted.
            For i = 0 To ds_version.Tables(0).Rows.Count - 1
                Dim dw As New DataGridViewRow
                If ds_version.Tables(0).Rows(i).ItemArray(2).ToString = "1" Then
                    DGVmultyversionstory.Rows(i).Cells(1).Style.Font = New Font(agencyfont, 8, FontStyle.Regular)
                ElseIf ds_version.Tables(0).Rows(i).ItemArray(2).ToString = "3" Then
                    DGVmultyversionstory.Rows(i).Cells(1).Style.Font = New Font(regionalfont, systemfontsize, FontStyle.Regular)
                ElseIf ds_version.Tables(0).Rows(i).ItemArray(2).ToString = "5" Then
                    DGVmultyversionstory.Rows(i).Cells(1).Style.Font = New Font(regionalfont, systemfontsize, FontStyle.Regular)
                Else
                    DGVmultyversionstory.Rows(i).Cells(1).Style.Font = New Font(agencyfont, 8, FontStyle.Regular)
                End If
            Next
            ' Assigned Y gives SkyBlue unless the status is Submit or Approved, Green for Approved
            ' and Yellow for Submit; any other Assigned value gives White. Modify, Transfer and
            ' Delete then override that colour. For example, Assigned Y with status Transfer is
            ' first set to SkyBlue and then to Purple.
            For i = 0 To ds_version.Tables(0).Rows.Count - 1
                Dim dw As New DataGridViewRow
                If Not IsDBNull(ds_version.Tables(0).Rows(i).Item("Assigned").ToString) Then
                    If ds_version.Tables(0).Rows(i).Item("Assigned").ToString = "Y" Then
                        If ds_version.Tables(0).Rows(i).Item("Status").ToString <> "Submit" And ds_version.Tables(0).Rows(i).Item("Status").ToString <> "Approved" Then
                            DGVmultyversionstory.Rows(i).Cells(1).Style.BackColor = Color.SkyBlue
                        ElseIf ds_version.Tables(0).Rows(i).Item("Status").ToString <> "Submit" Then
                            DGVmultyversionstory.Rows(i).Cells(1).Style.BackColor = Color.Green
                        Else
                            DGVmultyversionstory.Rows(i).Cells(1).Style.BackColor = Color.Yellow
                        End If
                    Else
                        DGVmultyversionstory.Rows(i).Cells(1).Style.BackColor = Color.White
                    End If
                    If ds_version.Tables(0).Rows(i).Item("Status").ToString = "Modify" Then
                        DGVmultyversionstory.Rows(i).Cells(1).Style.BackColor = Color.SkyBlue
                    ElseIf ds_version.Tables(0).Rows(i).Item("Status").ToString = "Transfer" Then
                        DGVmultyversionstory.Rows(i).Cells(1).Style.BackColor = Color.Purple
                    ElseIf ds_version.Tables(0).Rows(i).Item("Status").ToString = "Delete" Then
                        DGVmultyversionstory.Rows(i).Cells(1).Style.BackColor = Color.Gray
                    End If
                End If
            Next

            ' Column 0 stays narrow and column 1 takes 90% of the grid width; columns 2 to 5 are
            ' hidden, leaving only the first two visible.
            DGVmultyversionstory.Columns(0).Width = 20
            ' The Double result is rounded when stored as an Integer width. For example, a width
            ' of 333 gives 299.7, which becomes 300.
            DGVmultyversionstory.Columns(1).Width = DGVmultyversionstory.Width * 90 / 100
            DGVmultyversionstory.Columns(2).Visible = False
            DGVmultyversionstory.Columns(3).Visible = False
            DGVmultyversionstory.Columns(4).Visible = False
            DGVmultyversionstory.Columns(5).Visible = False
        Catch ex As Exception
            ' On failure the grid may already be partly bound and styled. The same text goes to
            ' the message box and to the log.
            MsgBox("setversion " & ex.Message)
            getfunction.createLogFile("setversion :" & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Paths are uppercased, \CENTERSTORIES is replaced by \PICTURES\LARGE, and .TIF by .JPG. For
    ''' example, D:\CenterStories\A1.tif becomes D:\PICTURES\LARGE\A1.JPG before
    ''' changepath.Add_ServerName is applied.
    ''' </summary>
    Private Sub get_attachpic(ByVal picstorycode As String)
        Dim ssqlstr As String
        Dim dspic As New DataSet
        Dim pathpicture As String
        ssqlstr = "select path from storypictures where storycode='" & Replace(picstorycode, "'", "''") & "'"
        dspic = conn.getqueryresult(ssqlstr)
        ' With no picture rows, neither the picture box nor arr_pic_load is touched, so both keep
        ' what the previous story left.
        If dspic.Tables(0).Rows.Count > 0 Then
            pathpicture = dspic.Tables(0).Rows(0).Item("path").ToString.ToUpper.Replace("\CENTERSTORIES", "\PICTURES\LARGE").Replace(".TIF", ".JPG")
            Try
                ' LoadAsync returns at once, and the image arrives in the background, so SizeMode
                ' is set while the load is still in progress.
                pbattachpic.LoadAsync(changepath.Add_ServerName((pathpicture)))
            Catch ex As NotSupportedException
                ' Mono throws while an earlier load still runs (moving fast through the grid); .NET skips the new load.
            End Try
            pbattachpic.SizeMode = PictureBoxSizeMode.Zoom

            ' The array is resized to exactly the row count, and every slot is rewritten in the
            ' loop below. Preserve therefore only keeps entries that are overwritten anyway.
            ReDim Preserve arr_pic_load(dspic.Tables(0).Rows.Count - 1)
            Dim j As Integer
            For j = 0 To dspic.Tables(0).Rows.Count - 1
                arr_pic_load(j) = dspic.Tables(0).Rows(j).Item("path").ToString.ToUpper.Replace("\CENTERSTORIES", "\PICTURES\LARGE").Replace(".TIF", ".JPG")
            Next
        End If
        dspic.Dispose()
    End Sub
    ''' <summary>
    ''' Runs on the UI thread and blocks it: each picture stays for about 1.5 seconds, and a final
    ''' 1.5 second pause then returns to the first one. Three pictures take about 6 seconds in
    ''' total.
    ''' </summary>
    Private Sub load_arr_pic()
        ' Disabling tmrloadpic stops further Tick events during this run. It is not re-enabled
        ' here.
        tmrloadpic.Enabled = False
        Dim i As Integer
        ' arr_pic_load must already be sized by get_attachpic, because this method has no handler
        ' if Length is read on Nothing.
        For i = 0 To arr_pic_load.Length - 1
            pbattachpic.LoadAsync(changepath.Add_ServerName(arr_pic_load(i)))
            ' DoEvents around the Sleep lets the asynchronous load finish and paint before the
            ' next path replaces it.
            Application.DoEvents()
            pbattachpic.SizeMode = PictureBoxSizeMode.Zoom
            System.Threading.Thread.Sleep(1500)
            Application.DoEvents()
        Next

        If arr_pic_load.Length > 0 Then
            System.Threading.Thread.Sleep(1500)
            pbattachpic.LoadAsync(changepath.Add_ServerName(arr_pic_load(0)))
            pbattachpic.SizeMode = PictureBoxSizeMode.Zoom
        End If
    End Sub
    ''' <summary>
    ''' Assigns the selected story to the current employee (Empcode), with the routine chosen by the
    ''' basket code in cavarcode. Only the arc_bas path and the default path use the priority combo;
    ''' the others always pass Low.
    ''' </summary>
    Private Sub SelfassignToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelfassignToolStripMenuItem.Click
        Dim ds As New DataSet
        Try
            Dim currrow As Integer
            Dim sqlstr As String
            Dim vercode As String
            Dim priorty As String = ""
            priorty = cmbpriorty.Text
            ' The row comes from the last cell in the selection. With nothing selected, currrow
            ' stays 0 and the first grid row is used.
            For Each ctl As DataGridViewCell In DataGridViewStory.SelectedCells
                currrow = ctl.RowIndex
            Next
            storycode = getfunction.getgridval(DataGridViewStory, "Storycode", currrow)
            vercode = getfunction.getgridval(DataGridViewStory, "Version", currrow)
            If LCase(cavarcode) = "arc_bas" Then
                ' An empty combo or its "Priority" placeholder text falls back to Low.
                If priorty <> "" And priorty <> "Priority" Then
                    getfunction.CreateNewStory_Archive(storycode, vercode, deskcod, Empcode, priorty)
                Else
                    getfunction.CreateNewStory_Archive(storycode, vercode, deskcod, Empcode, "Low")
                End If

                DataGridViewStory.Rows(currrow).Cells(0).Value = False
                fillstoryassigner()
            ElseIf LCase(cavarcode) = "wir_bas" Then
                storycode = getfunction.getgridval(DataGridViewStory, "Storycode", currrow)
                getfunction.assignstory_Wire_New(storycode, Empcode, "Low")
                fillstoryassigner()
            ElseIf LCase(cavarcode) = "bue_bas" Then
                storycode = getfunction.getgridval(DataGridViewStory, "Storycode", currrow)
                getfunction.assignstory_Bureau_New(storycode, Empcode, "Low")
                fillstoryassigner()
            ElseIf LCase(cavarcode) = "hold_bas" Then
                storycode = getfunction.getgridval(DataGridViewStory, "Storycode", currrow)
                getfunction.assignstory_Bureau_New(storycode, Empcode, "Low")
                fillstoryassigner()
            Else

                ' A missing assigned value reads as N. The query passes through
                ' convertquery.changequery before it runs.
                sqlstr = "select storycode,status,isnull(assigned,'N') as Assigned from storyinfo where storycode='" & Replace(storycode, "'", "''") & "'"
                sqlstr = convertquery.changequery(sqlstr)
                ds = conn.getqueryresult(sqlstr)
                ' Only New, Delete and TempSave stories go further; any other status does nothing.
                ' Rows(0) throws into the Catch when the story code has no row.
                If ds.Tables(0).Rows(0).Item("status").ToString = "New" Or ds.Tables(0).Rows(0).Item("status").ToString = "Delete" Or ds.Tables(0).Rows(0).Item("status").ToString = "TempSave" Then

                    If ds.Tables(0).Rows(0).Item("status").ToString = "Delete" Then
                        conn.executenonquery1("update storyinfo set status='New' where storycode='" & Replace(storycode, "'", "''") & "'")
                        ' A deleted story is reset to New and then jumps straight into the assign
                        ' block, skipping the Assigned check.
                        GoTo lop
                    Else
                        If Not IsDBNull(ds.Tables(0).Rows(0).Item("Assigned").ToString) Then
                            If ds.Tables(0).Rows(0).Item("Assigned").ToString <> "Y" Then
lop:
                                DataGridViewStory.Rows(currrow).Cells(0).Value = False
                                storycode = getfunction.getgridval(DataGridViewStory, "Storycode", currrow)
                                If priorty <> "" And priorty <> "Priority" Then
                                    getfunction.assignstory(storycode, Empcode, priorty, "yes")
                                Else
                                    getfunction.assignstory(storycode, Empcode, "Low", "yes")
                                End If
                                DataGridViewStory.Rows(currrow).Cells(0).Value = False
                                fillstoryassigner()
                            Else
                                ' An assigned story is offered for reassignment only when its row
                                ' is checked, its status is not Transfer, and its grid Assigned
                                ' cell is Y. A Yes answer unchecks the row and refreshes the list;
                                ' no assign call is made on this path.
                                If DataGridViewStory.Rows(currrow).Cells(0).Value = True And _
                                     ds.Tables(0).Rows(0).Item("status").ToString <> "Transfer" And DataGridViewStory.Rows(currrow).Cells("Assigned").Value = "Y" Then
                                    Dim reply As DialogResult
                                    reply = MessageBox.Show("Do you want to ressign this story", " Galvevo ", _
                                    MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                                    If reply = Windows.Forms.DialogResult.Yes Then
                                        storycode = getfunction.getgridval(DataGridViewStory, "Storycode", currrow)
                                        DataGridViewStory.Rows(currrow).Cells(0).Value = False
                                        fillstoryassigner()
                                    End If
                                End If
                            End If
                        Else

                            storycode = getfunction.getgridval(DataGridViewStory, "Storycode", currrow)
                            If priorty <> "" And priorty <> "Priority" Then
                                getfunction.assignstory(storycode, Empcode, priorty, "yes")
                            Else
                                getfunction.assignstory(storycode, Empcode, "Low", "yes")
                            End If
                            DataGridViewStory.Rows(i).Cells(0).Value = False
                            fillstoryassigner()
                        End If

                    End If
                End If

            End If


        Catch ex As Exception
            MsgBox("SelfassignToolStripMenuItem_Click, " & ex.Message)
            getfunction.createLogFile("SelfassignToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub
    Private Sub PicturesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicturesToolStripMenuItem.Click
        Try

            Dim currrow As Integer
            ' Unlike the self-assign and version handlers, this handler takes the row from
            ' getfunction.getgridrowid instead of from SelectedCells.
            currrow = getfunction.getgridrowid(DataGridViewStory)
            storycode = getfunction.getgridval(DataGridViewStory, "Storycode", currrow)

            getfunction.getattachpicture(storycode)
            ' In the str_ass basket, the picture form opens view-only, with its remove and browse
            ' buttons disabled.
            If cavarcode.ToLower = "str_ass" Then
                Attachpicture.Cmdremovepic.Enabled = False
                Attachpicture.Btnbrowse.Enabled = False
                Attachpicture.Show()
            Else
                Attachpicture.Cmdremovepic.Enabled = True
                Attachpicture.Btnbrowse.Enabled = True
                Attachpicture.Show()
            End If
        Catch ex As Exception
            MsgBox("PicturesToolStripMenuItem_Click," & ex.Message)
            getfunction.createLogFile("PicturesToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub
    ' The story's audio/video versions (Showvedio reads the global storycode and heading).
    Private Sub VideosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VideosToolStripMenuItem.Click
        Try
            Dim currrow As Integer
            currrow = getfunction.getgridrowid(DataGridViewStory)
            storycode = getfunction.getgridval(DataGridViewStory, "Storycode", currrow)
            heading = getfunction.getgridval(DataGridViewStory, "Heading", currrow)
            ' Closing a visible instance first makes Show open it again for the newly selected
            ' story, instead of just bringing the old one forward.
            If Showvedio.Visible Then Showvedio.Close()
            Showvedio.Show()
        Catch ex As Exception
            MsgBox("VideosToolStripMenuItem_Click," & ex.Message)
            getfunction.createLogFile("VideosToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub
    ' Attaches a video to the selected story (uplodevedio reads the global storycode).
    Private Sub AttechVedioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AttechVedioToolStripMenuItem.Click
        Try
            Dim currrow As Integer
            currrow = getfunction.getgridrowid(DataGridViewStory)
            ' storycode must be set before Show, because the upload form reads it.
            storycode = getfunction.getgridval(DataGridViewStory, "Storycode", currrow)
            uplodevedio.Show()
        Catch ex As Exception
            MsgBox("AttechVedioToolStripMenuItem_Click," & ex.Message)
            getfunction.createLogFile("AttechVedioToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub
    ' "Media Files" opens the audio/video basket, as the Aud_Bas menu item does.
    Private Sub btnmedia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnmedia.Click
        frmaudiovideo.Show()
    End Sub
    ''' <summary>
    ''' Shows version history for the row of the last selected cell, which is row 0 when nothing is
    ''' selected.
    ''' </summary>
    Private Sub VersionDetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VersionDetailsToolStripMenuItem.Click
        Try
            Dim currrow As Integer
            For Each ctl As DataGridViewCell In DataGridViewStory.SelectedCells
                currrow = ctl.RowIndex
            Next
            storycode = getfunction.getgridval(DataGridViewStory, "Storycode", currrow)
            versionhistory(storycode)
        Catch ex As Exception
            MsgBox("VersionDetailsToolStripMenuItem_Click, " & ex.Message)
            getfunction.createLogFile("VersionDetailsToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub

End Class
