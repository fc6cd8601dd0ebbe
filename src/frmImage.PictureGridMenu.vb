' Drives the picture grid of the image form: it decides which right-click menu items a row offers,
' opens the selected picture in the scanner viewer on double click, pulls back checked pictures,
' and reloads the grid from search and desk controls. A right click first stores the clicked row
' in the shared fields rowi and sel_row, and the double-click handler later reads rowi, so the
' mouse-down handler must run before it. Row state comes from fixed cell positions: 0 is the check
' box, 3 the photo date, 4 the status text, 6 the source, 8 the server path and 9 the desk code.
' Each handler catches its own exceptions, shows the message and writes it to the log file.
Imports System.IO

Partial Public Class frmImage
    Inherits System.Windows.Forms.Form


    '############################################################
    '###################### PICTURE CODE  #########################
    '############################################################
    Public Function datagridPictureContextMenu(ByVal rowindex As Integer)
        ' Picks the visible menu items from three tests in turn: does the row's desk match the
        ' user's desk, is its date before the cutoff from getfunction.fromdate, and what is the
        ' first word of its status. Every branch keeps the log item visible and attaches
        ' ContextMenuStrip2 to the grid.
        Try
            Dim conversiondatefrom As String = getfunction.fromdate()
            Dim readstatus As String = ""
            Dim pullstory As String
            ' Only the first word of the status is compared, so "Assigned to desk" is cut to
            ' "Assigned". A status that starts with a space gives IndexOf 0 and is left whole.
            pullstory = DataGridViewPicture.Rows(rowindex).Cells(4).Value
            If pullstory.IndexOf(" ") > 0 Then
                pullstory = pullstory.Substring(0, pullstory.ToString.IndexOf(" "))
            Else
                pullstory = pullstory
            End If


            ' Rows from another desk offer only the workflow and log items, whatever their date or
            ' status.
            If DataGridViewPicture.Rows(rowindex).Cells(9).Value = userdeskcode Then
                ' Both sides go through CDate, so this is a date comparison and not a string one.
                ' Rows older than the cutoff can only have copies pulled, never a pullback.
                If CDate(DataGridViewPicture.Rows(rowindex).Cells(3).Value) < CDate(conversiondatefrom) Then
                    ' Any status other than these four offers only the log.
                    If pullstory = "New" Or pullstory = "Assigned" Then


                        PicturePullbackToolStripMenuItem.Visible = False
                        TSMenuPicPullCDNew.Visible = False
                        TSMenuPullCDModify.Visible = False
                        TSMenuPullCDOrignal.Visible = True
                        TSMenuworkflow.Visible = False
                        TSMenuPhLog.Visible = True
                        ' New or Assigned rows before the cutoff offer the original copy and the
                        ' log.
                        DataGridViewPicture.ContextMenuStrip = ContextMenuStrip2
                    ElseIf pullstory = "Scanned" Or pullstory = "Attached" Then

                        PicturePullbackToolStripMenuItem.Visible = False
                        TSMenuPicPullCDNew.Visible = False
                        TSMenuPullCDModify.Visible = True
                        TSMenuPullCDOrignal.Visible = True
                        TSMenuworkflow.Visible = False
                        TSMenuPhLog.Visible = True
                        ' Scanned or Attached rows before the cutoff also offer the modified copy,
                        ' because a processed image exists for them.
                        DataGridViewPicture.ContextMenuStrip = ContextMenuStrip2
                    Else
                        PicturePullbackToolStripMenuItem.Visible = False
                        TSMenuPicPullCDNew.Visible = False
                        TSMenuPullCDModify.Visible = False
                        TSMenuPullCDOrignal.Visible = False
                        TSMenuworkflow.Visible = False
                        TSMenuPhLog.Visible = True
                        DataGridViewPicture.ContextMenuStrip = ContextMenuStrip2
                    End If
                Else
                    ' A recent Assigned row is the only case that shows the pullback item.
                    If pullstory = "Assigned" Then
                        PicturePullbackToolStripMenuItem.Visible = True
                        TSMenuPicPullCDNew.Visible = False
                        TSMenuPullCDModify.Visible = False
                        TSMenuPullCDOrignal.Visible = False
                        TSMenuworkflow.Visible = False
                        TSMenuPhLog.Visible = True
                        DataGridViewPicture.ContextMenuStrip = ContextMenuStrip2
                    ElseIf LCase(DataGridViewPicture.Rows(rowindex).Cells(6).Value) = "agency" Then

                        PicturePullbackToolStripMenuItem.Visible = False
                        TSMenuPicPullCDNew.Visible = False
                        TSMenuPullCDModify.Visible = False
                        TSMenuPullCDOrignal.Visible = False
                        TSMenuworkflow.Visible = True
                        ' Menunewfile is set only in this branch and no other branch resets it, so
                        ' it stays hidden for later menus.
                        Menunewfile.Visible = False
                        TSMenuPhLog.Visible = True
                        DataGridViewPicture.ContextMenuStrip = ContextMenuStrip2
                    Else
                        PicturePullbackToolStripMenuItem.Visible = False
                        TSMenuPicPullCDNew.Visible = False
                        TSMenuPullCDModify.Visible = False
                        TSMenuPullCDOrignal.Visible = False
                        TSMenuworkflow.Visible = False
                        TSMenuPhLog.Visible = True
                        DataGridViewPicture.ContextMenuStrip = ContextMenuStrip2
                    End If
                End If
            Else
                PicturePullbackToolStripMenuItem.Visible = False
                TSMenuPicPullCDNew.Visible = False
                TSMenuPullCDModify.Visible = False
                TSMenuPullCDOrignal.Visible = False
                TSMenuworkflow.Visible = True
                TSMenuPhLog.Visible = True
                DataGridViewPicture.ContextMenuStrip = ContextMenuStrip2
            End If
        Catch ex As Exception
            MsgBox("datagridPictureContextMenu " & ex.Message)
            getfunction.createLogFile("datagridPictureContextMenu :" & ex.Message)
        End Try
    End Function

    Private Sub DataGridViewPicture_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridViewPicture.CellMouseDown
        Try
            ' Header clicks report row -1 and are ignored, so rowi always holds a data row index.
            If e.RowIndex < 0 Then Exit Sub
            rowi = e.RowIndex
            sel_row = rowi
            If e.Button = MouseButtons.Right Then
                ' Clearing the selection first means a right click leaves exactly the clicked row
                ' selected.
                DataGridViewPicture.ClearSelection()
                DataGridViewPicture.Rows.Item(e.RowIndex).Selected = True
                datagridPictureContextMenu(rowi)
            End If

        Catch ex As Exception
            MsgBox("DataGridViewPicture_CellMouseDown " & ex.Message)
            getfunction.createLogFile("DataGridViewPicture_CellMouseDown :" & ex.Message)
        End Try


    End Sub

    ' Mono raises CellDoubleClick, never CellContentDoubleClick, for a double click on a cell.
    Private Sub DataGridViewPicture_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewPicture.CellDoubleClick
        ' On Windows a double click raises both events, so forwarding only on other systems keeps
        ' the viewer from opening twice for one click.
        If OpratingSystem <> "Window" Then DataGridViewPicture_CellContentDoubleClick(sender, e)
    End Sub
    ''' <summary>
    ''' Looks up the picture's current status, desk, date and caption in the database. Old pictures,
    ''' other desks' pictures and assigned or attached pictures are refused. Otherwise it maps the
    ''' path to the right image folder and opens the viewer with that path, the preview size and the
    ''' caption.
    ''' </summary>
    Private Sub DataGridViewPicture_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewPicture.CellContentDoubleClick
        Dim desccode As String


        Dim tmpDataSet = New DataSet()
        Dim Sql = ""
        Dim rptext = ""
        Dim filename = ""
        Dim extension As String
        Dim v_desk As String
        Dim caption As String
        Dim date1 As String
        Dim serverpath As String
        Dim tmpstatus As String
        Dim height As String
        Dim width As String
        Dim tempstatus As String
        Dim tmpdate As String
        Dim closed As Boolean
        ' Closes any viewer that is already open before a new one is filled. The result is not
        ' checked.
        closed = check_form()
        ' datefrom and enddate are shared fields built from the two date pickers plus the
        ' definetime suffix, and the query uses them for its date range.
        datefrom = DTPpicturefromdate.Value.ToString("yyyy/MM/dd") & definetime
        enddate = DTPpicturetodate.Value.ToString("yyyy/MM/dd") & definetime
        Try
            If DataGridViewPicture.RowCount > 0 Then
                DataGridViewPicture.Rows.Item(e.RowIndex).Selected = True
                ' The path is read from rowi, set by the mouse-down handler, not from e.RowIndex.
                serverpath = DataGridViewPicture.Rows(rowi).Cells(8).Value
                If (db_name = "sql") Then


                    ' SQL Server needs the dbo schema on the scalar function, so it is prefixed
                    ' only when db_name is "sql". Single quotes in the path are doubled so the
                    ' string literal stays closed.
                    Sql = "Select dbo.getphotohead(filepath,'" & datefrom & "','" & enddate & "','" & usercentercode & "') as Status,deskcode,photodate,ISNULL(CAPTION,'') as CAPTION from photoinfo where filepath='" & Replace(serverpath, "'", "''") & "'and photodate>='" & datefrom & "' and photodate<='" & enddate & "'"
                Else
                    Sql = "Select getphotohead(filepath,'" & datefrom & "','" & enddate & "','" & usercentercode & "') as Status,deskcode,photodate,ISNULL(CAPTION,'') as CAPTION from photoinfo where filepath='" & Replace(serverpath, "'", "''") & "'and photodate>='" & datefrom & "' and photodate<='" & enddate & "'"

                End If
                Sql = convertquery.changequery(Sql)
                tmpDataSet = conn.getqueryresult(Sql)
                If tmpDataSet.Tables(0).Rows.Count > 0 Then
                    tmpstatus = tmpDataSet.Tables(0).Rows(0).ItemArray(0).ToString
                    v_desk = tmpDataSet.Tables(0).Rows(0).Item(1).ToString
                    ' The date is reformatted to a fixed year-first string so the string
                    ' comparison below orders it the same way a date comparison would.
                    tmpdate = CDate(tmpDataSet.Tables(0).Rows(0).Item(2).ToString).ToString("yyyy/MM/dd HH:mm:ss")
                    caption = tmpDataSet.Tables(0).Rows(0).Item("CAPTION").ToString
                End If


                ' This is a string comparison against fromdate, so it orders correctly only when
                ' both use the same yyyy/MM/dd HH:mm:ss layout.
                If tmpdate < getfunction.fromdate() Then
                    Exit Sub
                End If


                If v_desk <> userdeskcode Then
                    MsgBox("This picture does not belong to your desk. Switch the desk to transfer this picture", MsgBoxStyle.Information, "Galvevo")
                    Exit Sub
                Else
                    ' Same first-word rule as the context menu, but here the whole status is
                    ' trimmed when it has no space.
                    If tmpstatus.IndexOf(" ") > 0 Then
                        tempstatus = tmpstatus.Substring(0, tmpstatus.ToString.IndexOf(" "))
                    Else
                        tempstatus = tmpstatus.Trim
                    End If

                    If tempstatus.ToLower = "assigned" Or tempstatus.ToLower = "attached" Then
                        MsgBox("This picture is already assigned, pull the picture and then reassign", MsgBoxStyle.Information, "Galvevo")
                        Exit Sub
                    Else
                        If tempstatus.ToLower = "new" Then
                            ' The folder is swapped according to status. For example,
                            ' \\srv\CENTERSTORIES\a.tif with status "new" becomes
                            ' \\srv\PICTURES\LARGE\a.tif, and with "scanned" it becomes
                            ' \\srv\PROCESSEDIMAGE\a.tif. Any other status keeps the original
                            ' path.
                            serverpath = Replace(serverpath, "CENTERSTORIES", "PICTURES\LARGE")
                        ElseIf tempstatus.ToLower = "scanned" Then
                            serverpath = Replace(serverpath, "CENTERSTORIES", "PROCESSEDIMAGE")
                        End If
                    End If
                End If
                tmpDataSet.Dispose()

                ' The size comes from the image already loaded in pbxPreview. If no preview is
                ' loaded, this throws and the catch reports it.
                width = pbxPreview.Image.Width
                height = pbxPreview.Image.Height
                Dim savedpath As String

                ' The converted path is used only to get the file name for the title and the
                ' extension used below.
                savedpath = changepath.pathchnage(serverpath)
                Dim strDestinationFile As String = Path.GetFileName(savedpath)
                extension = Path.GetExtension(strDestinationFile)
                frmtoscanner.Text = strDestinationFile


                frmtoscanner.PB_image.Tag = ""
                ' The viewer receives path, width and height joined by tildes, for example
                ' "\\srv\PROCESSEDIMAGE\a.tif~1024~768".
                frmtoscanner.PB_image.Tag = serverpath & "~" & width & "~" & height

                ' With an empty or blank caption, the file name is shown in its place.
                If caption.Trim = "" Then
                    caption = strDestinationFile
                End If

                frmtoscanner.RTBCaption.Text = caption

                ' The viewer is shown before the image load starts, so it may appear empty for a
                ' moment.
                frmtoscanner.Show()
                ' The viewer always loads the .jpg of the same name. LoadAsync returns before it arrives.
                frmtoscanner.PB_image.LoadAsync(changepath.pathchnage(changepath.Add_ServerName(serverpath.Replace(extension, ".JPG"))))
            End If


        Catch ex As Exception
            MsgBox("DataGridViewPicture_CellContentDoubleClick :" & ex.Message)
            getfunction.createLogFile("DataGridViewPicture_CellContentDoubleClick :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Walks OpenForms from the end because Close removes the form from the collection. It closes
    ''' only the first form whose name contains "frmtoscanner". It then exits, which returns False,
    ''' the Boolean default. It returns True when no such form is open.
    ''' </summary>
    Private Function check_form() As Boolean
        Dim i As Integer
        For i = Application.OpenForms.Count - 1 To 0 Step -1
            If Application.OpenForms.Item(i).Name.IndexOf("frmtoscanner") >= 0 Then
                Application.OpenForms.Item(i).Close()
                Exit Function
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' An empty box reloads every picture. Otherwise the text is trimmed and its single quotes are
    ''' doubled before it goes to fillpictures.
    ''' </summary>
    Private Sub Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If txtsearch.Text = "" Then
                fillpictures("")
            Else
                fillpictures(Trim(Replace(txtsearch.Text, "'", "''")))
            End If
        Catch ex As Exception
            MsgBox("Search_Click :" & ex.Message)
            getfunction.createLogFile("Search_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub Searchpic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Searchpic.Click
        Try

            ' The column choice is cleared before the search. This path doubles quotes but does
            ' not trim the text.
            comcolunm.Text = ""
            fillpictures(Replace(txtsearch.Text, "'", "''"))
        Catch ex As Exception
            MsgBox("Searchpic_Click " & ex.Message)
            getfunction.createLogFile("Searchpic_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub MessAgeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            frmMessage.Show()
        Catch ex As Exception
            MsgBox("MessAgeToolStripMenuItem_Click :" & ex.Message)
            getfunction.createLogFile("MessAgeToolStripMenuItem_Click :" & ex.Message)
        End Try

    End Sub

    Private Sub mnuStrip_SGridHeader_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mnuStrip_SGridHeader.Opening
        Try
            ' The icon is loaded and disposed at once. If the file is missing, every opening of
            ' the header menu ends in the catch message.
            Using bitmap As Bitmap = New Bitmap(Application.StartupPath & "\ProgressSkip.ico")
                If cavarcode = "Str_Ass" Then
                End If
            End Using
        Catch ex As Exception
            MsgBox("mnuStrip_SGridHeader_Opening :" & ex.Message)
            getfunction.createLogFile("mnuStrip_SGridHeader_Opening :" & ex.Message)
        End Try
    End Sub

    Private Sub YesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' A splitter distance of 150 shows the tree panel, and 2 below nearly collapses it.
            Splittreeview.SplitterDistance = 150

        Catch ex As Exception
            MsgBox("YesToolStripMenuItem_Click " & ex.Message)
            getfunction.createLogFile("YesToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub NoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            Splittreeview.SplitterDistance = 2
        Catch ex As Exception
            MsgBox("NoToolStripMenuItem_Click " & ex.Message)
            getfunction.createLogFile("NoToolStripMenuItem_Click :" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Works on every row whose check box is ticked, not only the selected row. Rows before the
    ''' cutoff, rows from another desk and rows not in Assigned status are skipped one by one. Each
    ''' pullback is written to the photo log with the employee name and time.
    ''' </summary>
    Private Sub PicturePullbackToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicturePullbackToolStripMenuItem.Click


        Dim count As Integer = 0
        Try
            Dim n As Integer
            Dim tempdate As String
            Dim tempDesk As String
            Dim status As String
            Dim filepath As String
            Dim staus_array() As String
            Dim path As String
            Dim logtext As String
            For n = 0 To DataGridViewPicture.Rows.Count - 1

                If CBool(DataGridViewPicture.Rows(n).Cells(0).Value) Then
                    tempdate = CDate(DataGridViewPicture.Rows(n).Cells(3).Value).ToString("yyyy/MM/dd HH:mm:ss")
                    If tempdate < getfunction.fromdate() Then
                        Continue For
                    Else
                        status = DataGridViewPicture.Rows(n).Cells(4).Value
                        If status.IndexOf(" ") > 0 Then
                            status = status.Substring(0, status.ToString.IndexOf(" "))
                        Else
                            status = status.Trim
                        End If
                        tempDesk = DataGridViewPicture.Rows(n).Cells(9).Value
                        ' This compares against deskcod, while the context menu compares against
                        ' userdeskcode.
                        If tempDesk = deskcod Then
                            If status.ToLower = "assigned" Then
                                filepath = DataGridViewPicture.Rows(n).Cells("filepath").Value
                                getfunction.picturePullBack(filepath)
                                logtext = "-> Image pull back by " & EmployeeName & " at :" & Now.ToLongTimeString
                                getfunction.photolog(filepath, logtext)
                                count = count + 1
                            End If
                        End If
                    End If
                End If
            Next

            ' The grid reloads only if at least one picture was pulled back. Otherwise the user is
            ' told that no selected row qualified.
            If count > 0 Then
                fillpictures("")
            Else
                MsgBox("Select a valid picture to pull back", MsgBoxStyle.Information, "Galvevo")
            End If


        Catch ex As Exception
            MsgBox("PicturePullbackToolStripMenuItem_Click_1 :" & ex.Message)
            getfunction.createLogFile("PicturePullbackToolStripMenuItem_Click_1 :" & ex.Message)
        End Try
    End Sub

    Private Sub btnnewstory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            FrmNewStory.Show()
        Catch ex As Exception
            MsgBox("btnnewstory_Click :" & ex.Message)
            getfunction.createLogFile("btnnewstory_Click :" & ex.Message)
        End Try

    End Sub


    Private Sub ch_pass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The position is set before Show so the form opens at 100,100.
        Frmchange_pass.Top = 100
        Frmchange_pass.Left = 100
        Frmchange_pass.Show()
    End Sub

    Private Sub cmdpreferences_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub OpenFIleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub CloseEditorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub CreateSuchiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A new instance is created on each click, so repeated clicks open separate news list
        ' windows.
        Dim x As New frmNewslist
        x.Show()
    End Sub
    Private Sub txtsearchtext_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    End Sub
    Private Sub txtsearchtext_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

    End Sub

    Private Sub comsource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub comcategory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Fills the advanced-sorting list with "All" first, then each nextstatus value in prioryty
    ''' order. The list is cleared first, so calling this again does not add duplicates.
    ''' </summary>
    Private Sub fillPictureTools()
        Dim tmpsql As String = ""
        Dim tmpDataSet As DataSet
        Try
            tmpsql = "SELECT * FROM picturestatusinfo order by prioryty"
            tmpDataSet = conn.getqueryresult(tmpsql)
            cmdadvsorting.Items.Clear()
            cmdadvsorting.Items.Add("All")
            If tmpDataSet.Tables(0).Rows.Count > 0 Then
                For i = 0 To tmpDataSet.Tables(0).Rows.Count - 1
                    cmdadvsorting.Items.Add(tmpDataSet.Tables(0).Rows(i).Item("nextstatus").ToString)
                Next


            End If
        Catch ex As Exception
            MsgBox("fillPictureTools," & ex.Message)
            getfunction.createLogFile("fillPictureTools :" & ex.Message)
        End Try

    End Sub

    Private Sub cmddesk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddesk.Click

    End Sub
    Private Sub cmddesk_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmddesk.SelectedIndexChanged
        Try
            ' The placeholder "text search" and the word "all" are compared case-insensitively and
            ' count as an empty search, so both reload every picture.
            If LCase(txtsearch.Text) = "" Or LCase(txtsearch.Text) = "text search" Or LCase(txtsearch.Text) = "all" Then
                fillpictures("")
            Else
                fillpictures(Trim(Replace(txtsearch.Text, "'", "''")))
            End If
        Catch ex As Exception
            MsgBox("cmddesk_SelectedIndexChanged :" & ex.Message)
            getfunction.createLogFile("cmddesk_SelectedIndexChanged :" & ex.Message)
        End Try
    End Sub

    Private Sub RecoverRejectStoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecoverRejectStoryToolStripMenuItem.Click

    End Sub


    Private Sub MerageAssignToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MerageAssignToolStripMenuItem.Click

    End Sub
End Class
