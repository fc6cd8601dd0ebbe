' Handles the picture grid's right-click menu and double-click, plus a few story-grid and layout
' actions. CellMouseDown stores the clicked row in rowi and, on a right click, calls
' datagridPictureContextMenu, which sets which menu items are visible. The pull, log and
' double-click handlers then read that row. Each action that changes a picture's state writes a
' line through getfunction.photolog and refreshes the grid with fillpictures(""). Every handler
' catches its own exceptions, shows the message and writes it to the log file.
Imports System.IO
Imports System.Drawing.Color
Imports System.Drawing.Drawing2D
Partial Public Class Deskinchargeform
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the row stored in rowi by the last CellMouseDown: cell 8 as the picture path, cell 3
    ''' as the photo date and cell 4 as the status text. It passes mode "New" to currentDatePull.
    ''' The three current-date pull handlers differ only in that mode string and their log text.
    ''' </summary>
    Private Sub TSMenuPicPullCDNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMenuPicPullCDNew.Click
        Try
            Dim user, fd, td, stName, str As String
            user = DataGridViewPicture.Rows(rowi).Cells(8).Value
            ' Only the date part of the photo date is kept. The digits and the 04:00:00 text are
            ' copied into the format as literals, while "/" and ":" take the culture's separators.
            ' For example, a photo at 15:30 gives that day at 04:00:00.
            fd = CDate(DataGridViewPicture.Rows(rowi).Cells(3).Value).ToString("yyyy/MM/dd 04:00:00")
            ' fd is parsed back to a date and moved ahead one day, so the window runs from 04:00
            ' on the photo's day to 04:00 on the next day. This holds whatever the photo's time
            ' was.
            td = CDate(fd).AddDays(1).ToString("yyyy/MM/dd 04:00:00")
            stName = DataGridViewPicture.Rows(rowi).Cells(4).Value
            getfunction.currentDatePull(user, fd, td, stName, "New")
            str = "-> Image pull in current date by " + EmployeeName + " at :" + Now.ToLongTimeString()
            getfunction.photolog(user, str)
            fillpictures("")
        Catch ex As Exception
            MsgBox("TSMenuPicPullCDNew_Click " & ex.Message)
            getfunction.createLogFile("TSMenuPicPullCDNew_Click :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as the "New" pull, but this one passes mode "orignal" and logs the text "as New".
    ''' </summary>
    Private Sub TSMenuPullCDOrignal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMenuPullCDOrignal.Click
        Try
            Dim user, fd, td, stName, str As String
            user = DataGridViewPicture.Rows(rowi).Cells(8).Value
            fd = CDate(DataGridViewPicture.Rows(rowi).Cells(3).Value).ToString("yyyy/MM/dd 04:00:00")
            td = CDate(fd).AddDays(1).ToString("yyyy/MM/dd 04:00:00")
            stName = DataGridViewPicture.Rows(rowi).Cells(4).Value
            getfunction.currentDatePull(user, fd, td, stName, "orignal")
            str = "-> Image pull in current date as New by " + EmployeeName + " at :" + Now.ToLongTimeString()
            getfunction.photolog(user, str)
            fillpictures("")
        Catch ex As Exception
            MsgBox("TSMenuPullCDOrignal_Click " & ex.Message)
            getfunction.createLogFile("TSMenuPullCDOrignal_Click :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps again with mode "modify". Its log text says the status is kept.
    ''' </summary>
    Private Sub TSMenuPullCDModify_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMenuPullCDModify.Click
        Try
            Dim user, fd, td, stName, str As String
            user = DataGridViewPicture.Rows(rowi).Cells(8).Value
            fd = CDate(DataGridViewPicture.Rows(rowi).Cells(3).Value).ToString("yyyy/MM/dd 04:00:00")
            td = CDate(fd).AddDays(1).ToString("yyyy/MM/dd 04:00:00")
            stName = DataGridViewPicture.Rows(rowi).Cells(4).Value

            getfunction.currentDatePull(user, fd, td, stName, "modify")
            str = "-> Image pull in current date with same status by " + EmployeeName + " at :" + Now.ToLongTimeString()
            getfunction.photolog(user, str)
            fillpictures("")
        Catch ex As Exception
            MsgBox("TSMenuPullCDModify_Click " & ex.Message)
            getfunction.createLogFile("TSMenuPullCDModify_Click :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Sends the picture path in cell 8 of row rowi to the photo log form. The path is handed over
    ''' through the RichTextBox's Tag before the form is shown.
    ''' </summary>
    Private Sub TSMenuPhLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMenuPhLog.Click
        Try
            Dim filepath As String
            filepath = DataGridViewPicture.Rows(rowi).Cells(8).Value
            Frmphotolog.RTBLog.Tag = filepath
            Frmphotolog.Show()
        Catch ex As Exception
            MsgBox("TSMenuPhLog_Click " & ex.Message)
            getfunction.createLogFile("TSMenuPhLog_Click :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Decides which items of ContextMenuStrip2 are visible for one row. The choice depends on the
    ''' desk in cell 9, whether the photo date in cell 3 falls before getfunction.fromdate(), the
    ''' first word of the status in cell 4, and cell 6. The view-log item is shown in every branch,
    ''' and every branch attaches ContextMenuStrip2 to the grid. The function sets no return value.
    ''' </summary>
    Public Function datagridPictureContextMenu(ByVal rowindex As Integer)

        Try
            Dim datefrom As String
            datefrom = getfunction.fromdate()
            Dim Status1 As String
            Status1 = DataGridViewPicture.Rows(rowindex).Cells(4).Value
            ' Only the first word of the status is compared. For example, "Scanned by desk" gives
            ' "Scanned". A leading space makes IndexOf return 0, so the whole text is kept
            ' untrimmed. A null cell throws here, and the handler reports it. Unlike the
            ' double-click handler, the comparisons below match case.
            If Status1.IndexOf(" ") > 0 Then
                Status1 = Status1.Substring(0, Status1.ToString().IndexOf(" "))
            Else
                Status1 = Status1
            End If
            'CONTEXT MENU

            If DataGridViewPicture.Rows(rowindex).Cells(9).Value = userdeskcode Then
                ' Older pictures, dated before fromdate, can only be pulled into the current date.
                ' New or Assigned pictures offer the "New" pull. Scanned or Attached pictures
                ' offer the modify and original pulls. Any other status offers only the log.
                If CDate(DataGridViewPicture.Rows(rowindex).Cells(3).Value) < CDate(datefrom) Then
                    If Status1 = "New" Or Status1 = "Assigned" Then
                        PicturePullbackToolStripMenuItem.Visible = False
                        TSMenuPicPullCDNew.Visible = True
                        TSMenuPullCDModify.Visible = False
                        TSMenuPullCDOrignal.Visible = False
                        TSMenuworkflow.Visible = False
                        TSMenuPhLog.Visible = True
                        DataGridViewPicture.ContextMenuStrip = ContextMenuStrip2
                    ElseIf Status1 = "Scanned" Or Status1 = "Attached" Then
                        PicturePullbackToolStripMenuItem.Visible = False
                        TSMenuPicPullCDNew.Visible = False
                        TSMenuPullCDModify.Visible = True
                        TSMenuPullCDOrignal.Visible = True
                        TSMenuworkflow.Visible = False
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

                Else

                    ' Within the current range, only an Assigned picture on this desk offers
                    ' pullback.
                    If Status1 = "Assigned" Then
                        PicturePullbackToolStripMenuItem.Visible = True
                        TSMenuPicPullCDNew.Visible = False
                        TSMenuPullCDModify.Visible = False
                        TSMenuPullCDOrignal.Visible = False
                        TSMenuworkflow.Visible = False
                        TSMenuPhLog.Visible = True
                        DataGridViewPicture.ContextMenuStrip = ContextMenuStrip2
                    Else
                        ' The agency check ignores case. This is the only branch that touches
                        ' Menunewfile, so the other branches leave it as it was.
                        If LCase(DataGridViewPicture.Rows(rowindex).Cells(6).Value) = "agency" Then
                            PicturePullbackToolStripMenuItem.Visible = False
                            TSMenuPicPullCDNew.Visible = False
                            TSMenuPullCDModify.Visible = False
                            TSMenuPullCDOrignal.Visible = False
                            TSMenuworkflow.Visible = True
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
                End If
            Else
                ' A picture on another desk gets the workflow and log items only, whatever its
                ' date or status.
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
    ''' <summary>
    ''' Runs before the context menu opens and before the double-click events. It stores rowi for
    ''' every mouse button, and the other handlers rely on this. Header clicks have RowIndex -1 and
    ''' are ignored.
    ''' </summary>
    Private Sub DataGridViewPicture_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridViewPicture.CellMouseDown
        Try
            If e.RowIndex < 0 Then Exit Sub
            rowi = e.RowIndex
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' Right-clicking makes the clicked row the only selected row, and then rebuilds
                ' the menu for it.
                DataGridViewPicture.ClearSelection()
                DataGridViewPicture.Rows(e.RowIndex).Selected = True
                datagridPictureContextMenu(rowi)

            End If
        Catch ex As Exception
            MsgBox("DataGridViewPicture_CellMouseDown " & ex.Message)
            getfunction.createLogFile("DataGridViewPicture_CellMouseDown :" & ex.Message)
        End Try
    End Sub
    ' Mono raises CellDoubleClick, never CellContentDoubleClick, for a double click on a cell.
    Private Sub DataGridViewPicture_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewPicture.CellDoubleClick
        ' On Windows, CellContentDoubleClick already fires on its own. Forwarding only on other
        ' systems keeps the handler from running twice.
        If OpratingSystem <> "Window" Then DataGridViewPicture_CellContentDoubleClick(sender, e)
    End Sub
    ''' <summary>
    ''' Opens the scanner form for a picture on this desk that is in the current range and not yet
    ''' assigned or attached. The status is re-read from the database instead of trusting the grid.
    ''' </summary>
    Private Sub DataGridViewPicture_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewPicture.CellContentDoubleClick
        Dim vsSql, Status, FilePath As String
        Dim Desk As String
        Dim ds As New DataSet
        Dim width, height As String
        Dim fileName, fileExtn As String

        ' The form-level datefrom and enddate are overwritten from the picture date pickers.
        ' pbxPreview_DoubleClick shares and resets these same fields.
        datefrom = DTPpicturefromdate.Value.ToString("yyyy/MM/dd") & definetime 'DATEFORMAT
        enddate = DTPpicturetodate.Value.ToString("yyyy/MM/dd") & definetime
        Dim currentdatepart As String
        Dim statuspartpic As String
        Dim str As String
        Try
            If DataGridViewPicture.RowCount > 0 Then
                DataGridViewPicture.Rows(e.RowIndex).Selected = True
                ' The row highlighted is e.RowIndex, but the path is read from rowi. rowi was set
                ' by the CellMouseDown of the same double click.
                FilePath = DataGridViewPicture.Rows(rowi).Cells(8).Value
                ' Quotes in the path are doubled, and both date bounds are inclusive. Column 0 is
                ' the status returned by getphotohead for the range and the user's center.
                vsSql = "Select getphotohead(filepath,'" & datefrom & "','" & enddate & "','" & usercentercode & "') as Status,deskcode,photodate,ISNULL(CAPTION,'') from photoinfo where filepath='" & Replace(FilePath, "'", "''") & "'and photodate>='" & datefrom & "' and photodate<='" & enddate & "'"
                vsSql = convertquery.changequery(vsSql)
                ds = conn.getqueryresult(vsSql)
                If ds.Tables(0).Rows.Count > 0 Then
                    Status = ds.Tables(0).Rows(0).ItemArray(0).ToString
                    Desk = ds.Tables(0).Rows(0).Item(1).ToString
                    ' The photo date is put in yyyy/MM/dd HH:mm:ss form so that the text
                    ' comparison below follows date order. This holds only when fromdate returns
                    ' the same layout.
                    currentdatepart = CDate(ds.Tables(0).Rows(0).Item(2).ToString).ToString("yyyy/MM/dd HH:mm:ss")

                End If
                ' If no row matched, currentdatepart stays Nothing. VB compares Nothing as empty
                ' text, so it sorts before a non-empty fromdate and the handler exits without a
                ' message.
                If currentdatepart < getfunction.fromdate() Then
                    Exit Sub
                End If
                If Desk <> userdeskcode Then
                    MsgBox("This picture is not belongs to your desk kindly switch the desk or transfer this pictures", MsgBoxStyle.Information, "Galvevo")
                    Exit Sub
                End If

                ' The first word of the status is taken and lowercased. For example, "Assigned to
                ' desk" gives "assigned" and is refused.
                If Status.IndexOf(" ") > 0 Then
                    statuspartpic = Status.Substring(0, Status.ToString().IndexOf(" "))
                Else
                    statuspartpic = Status.Trim
                End If
                If statuspartpic.ToLower = "assigned" Or statuspartpic.ToLower = "attached" Then
                    MsgBox("This picture is already assigned pull the picture and send again ", MsgBoxStyle.Information, "Galvevo")
                    Exit Sub
                ElseIf statuspartpic.ToLower = "new" Then
                    ' A New picture is opened from the PICTURES\LARGE folder and a Scanned one
                    ' from PROCESSEDIMAGE. For example, ...\CENTERSTORIES\a.png becomes
                    ' ...\PICTURES\LARGE\a.png.
                    str = Replace(FilePath, "CENTERSTORIES", "PICTURES\LARGE")
                ElseIf statuspartpic.ToLower = "scanned" Then
                    str = Replace(FilePath, "CENTERSTORIES", "PROCESSEDIMAGE")
                Else
                    str = FilePath
                End If
                ds.Dispose()
                ' The size comes from the preview image already loaded, so pbxPreview must hold an
                ' image. Otherwise this throws and is reported.
                width = pbxPreview.Image.Width
                height = pbxPreview.Image.Height



                fileName = System.IO.Path.GetFileName(CStr(changepath.pathchnage(str)))
                fileExtn = System.IO.Path.GetExtension(fileName)
                frmtoscanner.Text = fileName
                ' The scanner form receives its path and size packed as path~width~height.
                frmtoscanner.PB_image.Tag = str & "~" & width & "~" & height
                frmtoscanner.RTBCaption.Text = txtcaption.Text
                frmtoscanner.Show()
                'FOR VIEWING
                frmtoscanner.PB_image.LoadAsync(CStr(changepath.pathchnage(CStr(changepath.Add_ServerName(str.Replace(fileExtn, ".JPG"))))))
            End If
        Catch ex As Exception
            MsgBox("DataGridViewPicture_CellContentDoubleClick :" & ex.Message)
            getfunction.createLogFile("DataGridViewPicture_CellContentDoubleClick :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Empty search text reloads the full list. Otherwise, quotes are doubled before the text is
    ''' trimmed and passed on as the filter.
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

    ''' <summary>
    ''' Clears the chosen column first, then filters with the raw search text. Its quotes are
    ''' doubled, but it is not trimmed.
    ''' </summary>
    Private Sub Searchpic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Searchpic.Click
        Try
            comcolunm.Text = ""
            fillpictures(Replace(txtsearch.Text, "'", "''"))
        Catch ex As Exception
            MsgBox("Searchpic_Click " & ex.Message)
            getfunction.createLogFile("Searchpic_Click :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the chat form first, then fills its user list from employees who have a LOGTRACK row,
    ''' joining first, middle and last names with spaces.
    ''' </summary>
    Private Sub MessAgeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MessAgeToolStripMenuItem.Click
        Dim vssql As String
        Dim ds As DataSet
        Dim i As Integer
        Try
            Formchat.Show()
            ds = New DataSet
            vssql = "Select (firstname + ' ' + middlename + ' ' + lastname) as users from employee,LOGTRACK where employeecode=LOGIN_NAME order by firstname"
            vssql = convertquery.changequery(vssql)
            ds = conn.getqueryresult(vssql)
            If ds.Tables(0).Rows.Count > 0 Then
                ' The list is cleared only when rows came back, so an empty result leaves the
                ' earlier entries in place.
                Formchat.comusers.Items.Clear()
                For i = 0 To ds.Tables(0).Rows.Count - 1
                    Formchat.comusers.Items.Add(ds.Tables(0).Rows(i).ItemArray(0).ToString)
                Next
            End If
        Catch ex As Exception
            MsgBox("MessAgeToolStripMenuItem_Click :" & ex.Message)
            getfunction.createLogFile("MessAgeToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the story-grid column whose header matches the clicked item's text, ignoring case.
    ''' Only the first match changes. A shown column gets the icon and a hidden one loses it. The
    ''' icon is loaded from the startup folder on every click, and a missing file throws before any
    ''' change.
    ''' </summary>
    Private Sub mnuStrip_SGridHeader_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnuStrip_SGridHeader.ItemClicked
        Try
            Dim deleteIcon As New Bitmap(Application.StartupPath & filepathspretor & "ProgressSkip.ico")
            If e.ClickedItem.Visible Then
                For i = 0 To DataGridViewStory.ColumnCount - 1
                    If (DataGridViewStory.Columns(i).HeaderText.ToString.ToLower = e.ClickedItem.Text.ToLower) Then
                        If DataGridViewStory.Columns(i).Visible Then
                            DataGridViewStory.Columns(i).Visible = False
                            e.ClickedItem.Image = Nothing
                        Else
                            DataGridViewStory.Columns(i).Visible = True
                            e.ClickedItem.Image = deleteIcon
                        End If
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox("mnuStrip_SGridHeader_ItemClicked :" & ex.Message)
            getfunction.createLogFile("mnuStrip_SGridHeader_ItemClicked :" & ex.Message)
        End Try
    End Sub

    Private Sub mnuStrip_SGridHeader_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mnuStrip_SGridHeader.Opening
        ' DISABLED FOR THE USER CONVENIENCE
        Try
            Using deleteIcon As New Bitmap(Application.StartupPath & filepathspretor & "ProgressSkip.ico")
                If cavarcode = "Str_Ass" Then
                End If
            End Using
        Catch ex As Exception
            MsgBox("mnuStrip_SGridHeader_Opening :" & ex.Message)
            getfunction.createLogFile("mnuStrip_SGridHeader_Opening :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Colors each story's Heading cell. The flow check runs after the scount check and sets a
    ''' color in both of its branches, so the final color comes from flow alone: "N" gives white and
    ''' anything else gives light green. A null scount or flow cell throws, and the rows after it
    ''' stay uncolored.
    ''' </summary>
    Private Sub Fill_Color_Archive()
        Try
            For i = 0 To DataGridViewStory.Rows.Count - 1
                If (CDbl(DataGridViewStory.Rows(i).Cells("scount").Value.ToString)) >= 1 Then
                    DataGridViewStory.Rows(i).Cells("Heading").Style.BackColor = Color.Pink
                End If
                If DataGridViewStory.Rows(i).Cells("flow").Value.ToString = "N" Then
                    DataGridViewStory.Rows(i).Cells("Heading").Style.BackColor = Color.White
                Else
                    DataGridViewStory.Rows(i).Cells("Heading").Style.BackColor = Color.LightGreen
                End If
            Next
        Catch ex As Exception
            MsgBox("Fill_Color_Archive " & ex.Message)
            getfunction.createLogFile("Fill_Color_Archive :" & ex.Message)
        End Try
    End Sub


    Private Sub YesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles YesToolStripMenuItem.Click
        Try
            ' Opens the tree pane to 150 pixels.
            Me.Splittreeview.SplitterDistance = 150
        Catch ex As Exception
            MsgBox("YesToolStripMenuItem_Click " & ex.Message)
            getfunction.createLogFile("YesToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub


    Private Sub NoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NoToolStripMenuItem.Click
        Try
            ' Collapses the tree pane to 2 pixels.
            Me.Splittreeview.SplitterDistance = 2
        Catch ex As Exception
            MsgBox("NoToolStripMenuItem_Click " & ex.Message)
            getfunction.createLogFile("NoToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Pulls back every row whose checkbox in cell 0 is ticked, regardless of which row was
    ''' right-clicked. A row is pulled only when its photo date is not before fromdate, it belongs
    ''' to deskcod, and the first word of its status is "assigned" in any case.
    ''' </summary>
    Private Sub PicturePullbackToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicturePullbackToolStripMenuItem.Click
        Dim rowcount As Integer = 0
        Dim desk, l_Image_Pos, filepath As String
        Dim photodate As Date, fromDate As String
        Dim i As Integer
        Dim logMessage As String
        Try
            For i = 0 To DataGridViewPicture.Rows.Count - 1
                If CBool(DataGridViewPicture.Rows(i).Cells(0).Value) = True Then
                    photodate = DataGridViewPicture.Rows(i).Cells(3).Value
                    ' The date is formatted as text so that the string comparison follows date
                    ' order. This requires fromdate to use the same layout.
                    fromDate = photodate.ToString("yyyy/MM/dd HH:mm:ss")
                    If fromDate < getfunction.fromdate() Then
                        Continue For
                    Else
                        l_Image_Pos = DataGridViewPicture.Rows(i).Cells(4).Value
                        If l_Image_Pos.IndexOf(" ") > 0 Then
                            l_Image_Pos = l_Image_Pos.Substring(0, l_Image_Pos.ToString().IndexOf(" "))
                        Else
                            l_Image_Pos = l_Image_Pos.Trim
                        End If
                        desk = DataGridViewPicture.Rows(i).Cells(9).Value
                        If desk = deskcod Then
                            If l_Image_Pos.ToLower = "assigned" Then
                                ' The path comes from the column named "filepath". The other
                                ' handlers read the path from cell index 8 instead.
                                filepath = DataGridViewPicture.Rows(i).Cells("filepath").Value
                                getfunction.picturePullBack(filepath)
                                logMessage = "-> Image pull back by " & EmployeeName & " at :" & Now.ToLongTimeString()
                                getfunction.photolog(filepath, logMessage)
                                rowcount = rowcount + 1
                            End If
                        End If
                    End If
                End If
            Next
            ' The grid is refreshed only if at least one picture was pulled. Otherwise the user is
            ' asked to select a valid picture.
            If rowcount > 0 Then
                fillpictures("")
            Else
                MsgBox("Select a valid picture to pullback", MsgBoxStyle.Information, "Galvevo")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("PicturePullbackToolStripMenuItem_Click_1 :" & ex.Message)
            getfunction.createLogFile("PicturePullbackToolStripMenuItem_Click_1 :" & ex.Message)
        End Try
    End Sub

    Private Sub btnnewstory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnnewstory.Click
        Try
            ' Shows the new-story form.
            FrmNewStory.Show()
        Catch ex As Exception
            MsgBox("btnnewstory_Click :" & ex.Message)
            getfunction.createLogFile("btnnewstory_Click :" & ex.Message)
        End Try
    End Sub
End Class
