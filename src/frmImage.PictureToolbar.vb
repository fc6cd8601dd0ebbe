' Handles the picture grid's toolbar and context-menu commands: page assignment, release, refresh,
' saving copies to disk, pulling pictures into the current date, and opening a picture's log. Most
' handlers walk DataGridViewPicture by fixed column positions: 0 is the check box, 3 is the photo
' date, 4 is the status text, 8 is the stored file path and 9 is the desk code. Most handlers that
' change pictures call fillpictures afterwards, so the grid shows the new statuses. Each step is
' recorded through getfunction.photolog. Errors are shown in a message box and written with
' getfunction.createLogFile rather than rethrown.
Imports System.IO

Partial Public Class frmImage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works as a toggle driven by pageassignflag: the first click opens the page-assign tool and
    ''' the next click closes it. The flag is only set once a valid selection has been found, so a
    ''' rejected selection leaves the tool closed and the next click tries again.
    ''' </summary>
    Private Sub PageAssign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageAssign.Click
        Dim ds As New DataSet
        Dim photodate, deskcode, status, query As String
        Dim i, k As Integer
        Try
            If Not pageassignflag Then
                ' The path list is rebuilt from scratch on every open. VB treats Nothing as equal
                ' to "", so the emptiness test below also catches the case where no row qualifies.
                pageassignpath = Nothing
                ' Fetches the editions this employee may compose for; single quotes are doubled so
                ' the employee code cannot break the SQL string literal.
                query = "select distinct edutitle from quarkcomposingright where cperson='" & Replace(Empcode, "'", "''") & "'"
                query = CStr(convertquery.changequery(query))
                ds = conn.getqueryresult(query)
                ' An empty edition list means the user has no composing right, and no picture is
                ' examined.
                If ds.Tables(0).Rows.Count > 0 Then
                    For i = 0 To DataGridViewPicture.Rows.Count - 1
                        If CBool(DataGridViewPicture.Rows(i).Cells(0).Value) Then
                            photodate = CDate(DataGridViewPicture.Rows(i).Cells(3).Value).ToString("yyyy/MM/dd HH:mm:ss")
                            ' Dates are compared as strings. The zero-padded year-first format
                            ' makes string order follow time order, provided the other side uses
                            ' the same layout. Rows older than this limit are skipped.
                            If photodate < getfunction.fromdate() Then Continue For
                            status = CStr(DataGridViewPicture.Rows(i).Cells(4).Value)
                            deskcode = CStr(DataGridViewPicture.Rows(i).Cells(9).Value)
                            If deskcode = deskcod Then
                                ' Only pictures whose status mentions none of "assigned",
                                ' "attached" or "new" are offered, tested case-insensitively as
                                ' substrings. For example, "Scanned by desk" passes, while
                                ' "Attached to page 3" does not.
                                If Not (status.ToLower().IndexOf("assigned") >= 0 Or status.ToLower().IndexOf("attached") >= 0 Or status.ToLower().IndexOf("new") >= 0) Then
                                    ' Each entry is written as separator, path, "~", status, so
                                    ' the list begins with a separator, and a consumer splitting
                                    ' on it gets an empty first element.
                                    pageassignpath = pageassignpath & "®" & DataGridViewPicture.Rows(i).Cells("filepath").Value & "~" & DataGridViewPicture.Rows(i).Cells(4).Value
                                End If
                            End If
                        End If
                    Next
                    If pageassignpath = "" Then
                        MsgBox("Please select a valid picture", MsgBoxStyle.Information, "Galvevo")
                        Exit Sub
                    End If
                    My.Forms.Frm_Pageassign_Tool.Top = 120
                    My.Forms.Frm_Pageassign_Tool.Left = 180
                    ' The flag is set before showing the tool. Once it is set, the next click on
                    ' this button takes the close branch.
                    pageassignflag = True
                    My.Forms.Frm_Pageassign_Tool.Show()
                    My.Forms.Frm_Pageassign_Tool.TopMost = True
                    ' The combo is filled after the form is shown, one item per distinct edition
                    ' returned by the rights query.
                    For k = 0 To ds.Tables(0).Rows.Count - 1
                        My.Forms.Frm_Pageassign_Tool.Cmb_page_edition.Items.Add(ds.Tables(0).Rows(k).ItemArray(0))
                    Next
                Else
                    MsgBox("You don't have rights to assign article to page", MsgBoxStyle.Information, "Galvevo")
                    Exit Sub
                End If
            Else
                ' The close branch does not re-read the grid or the rights, so the tool simply
                ' closes and the flag is cleared.
                My.Forms.Frm_Pageassign_Tool.Close()
                pageassignflag = False
            End If
        Catch ex As Exception
            MsgBox("PageAssign_Click :" & ex.Message)
            getfunction.createLogFile("PageAssign_Click :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Releases checked, attached pictures on the user's current desk; any other checked row on
    ''' that desk produces its own warning message.
    ''' </summary>
    Private Sub Relese_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Release.Click
        Dim filepath, photodate, deskcode, status As String
        Dim i As Integer
        Dim logtext As String
        Try
            For i = 0 To DataGridViewPicture.Rows.Count - 1
                If CBool(DataGridViewPicture.Rows(i).Cells(0).Value) Then
                    photodate = CDate(DataGridViewPicture.Rows(i).Cells(3).Value).ToString("yyyy/MM/dd HH:mm:ss")
                    If photodate < getfunction.fromdate() Then Continue For
                    status = CStr(DataGridViewPicture.Rows(i).Cells(4).Value)
                    ' Keeps only the first word of the status. For example, "Attached page1"
                    ' becomes "Attached". A status with no space, or one starting with a space
                    ' (IndexOf returns 0), is just trimmed.
                    If status.IndexOf(" ") > 0 Then
                        status = status.Substring(0, status.ToString().IndexOf(" "))
                    Else
                        status = status.Trim()
                    End If
                    deskcode = CStr(DataGridViewPicture.Rows(i).Cells(9).Value)
                    ' Rows belonging to another desk are skipped silently, without the warning.
                    If deskcode = deskcod Then
                        If status.ToLower() = "attached" Then
                            filepath = CStr(DataGridViewPicture.Rows(i).Cells("filepath").Value)
                            getfunction.pictureRelease(filepath)
                            logtext = "-> Image released by " & EmployeeName & " at :" & Now.ToLongTimeString()
                            getfunction.photolog(filepath, logtext)
                        Else
                            MsgBox("Sorry, picture can't be released", MsgBoxStyle.Information, "Galvevo")
                        End If
                    End If
                End If
            Next
            ' Reloads with an empty search so the released pictures show their new status.
            fillpictures("")
        Catch ex As Exception
            MsgBox("Relese_Click :" & ex.Message)
            getfunction.createLogFile("Relese_Click :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the column chooser but keeps the typed search text, so the reload applies the search
    ''' across all columns.
    ''' </summary>
    Private Sub Refresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Refresh.Click
        Try
            comcolunm.Text = ""
            fillpictures(txtsearch.Text)
        Catch ex As Exception
            MsgBox("Refresh_Click " & ex.Message)
            getfunction.createLogFile("Refresh_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Save.Click
        Dim paths As String = ""
        Dim files() As String
        Dim i As Integer
        Dim fi As FileInfo
        Dim j As Integer
        Dim result As DialogResult
        Dim sfd As SaveFileDialog
        Dim logtext As String
        Try
            ' Collects the stored paths (column 8) of all checked rows, each prefixed by a
            ' separator. The first element after the split is therefore always empty and is
            ' skipped below.
            For i = 0 To DataGridViewPicture.Rows.Count - 1
                If DataGridViewPicture.Rows(i).Cells(0).Value = True Then paths = paths & "©" & DataGridViewPicture.Rows(i).Cells(8).Value
            Next
            ' Nothing checked means no dialog is opened at all.
            If paths = "" Then
                MsgBox("Sorry, there are no pictures selected to save", MsgBoxStyle.Critical, "Galvevo")
                Exit Sub
            End If
            files = paths.Split("©"c)
            For j = 0 To UBound(files)
                If files(j) = "" Then Continue For
                ' Shows one save dialog per picture. The suggested name is the file name part of
                ' the server-resolved path, and the copy reads from that same resolved path.
                fi = New FileInfo(files(j))
                sfd = New SaveFileDialog
                sfd.DefaultExt = ".jpg"
                sfd.Filter = "Picture Document|*.jpg"
                sfd.FileName = Path.GetFileName(CStr(changepath.pathchnage(CStr(changepath.Add_ServerName(files(j))))))
                result = sfd.ShowDialog()
                If result = DialogResult.OK Then
                    ' Overwrites an existing target file. The download is logged only after the
                    ' copy succeeds, because a failed copy jumps to the Catch.
                    File.Copy(CStr(changepath.pathchnage(changepath.Add_ServerName(files(j)))), sfd.FileName, True)
                    logtext = "-> Image download by " & EmployeeName & " at :" & Now.ToLongTimeString()
                    getfunction.photolog(files(j), logtext)
                Else
                    ' A cancelled dialog skips only this picture; the remaining pictures still get
                    ' their own dialogs.
                    Continue For
                End If
            Next
        Catch ex As Exception
            MsgBox("Save_Click " & ex.Message)
            getfunction.createLogFile("Save_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub today_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles today.Click
        Dim fromdt, todt, filepath, status, photodate, answer As String
        Dim i As Integer
        Dim lognew, logscanned, logattached, logother As String
        Try
            ' MsgBox results are standard: Cancel is 2, Yes is 6 and No is 7. CStr turns the
            ' result into its numeric text, and the comparisons below convert it back.
            answer = CStr(MsgBox("Click yes if you want to pull orignal picture and Click No if you want modify picture", MsgBoxStyle.YesNoCancel, "Galvevo"))
            If answer = 2 Then Exit Sub
            ' No selects "modify". Yes, or any other result, selects "orignal". This choice is
            ' used only for scanned and attached pictures.
            If answer = 7 Then
                answer = "modify"
            Else
                answer = "orignal"
            End If
            For i = 0 To DataGridViewPicture.Rows.Count - 1
                ' Uses the selection state of the first cell, not the check box value, so rows
                ' whose check-box cell is highlighted are processed.
                If DataGridViewPicture.Rows(i).Cells(0).Selected Then
                    photodate = CDate(DataGridViewPicture.Rows(i).Cells(3).Value).ToString("yyyy/MM/dd HH:mm:ss")
                    ' This handler acts on the opposite set from the others: only rows older than
                    ' the from-date limit, on the user's desk, and dated before today.
                    If photodate < getfunction.fromdate() Then
                        If DataGridViewPicture.Rows(i).Cells(9).Value = deskcod Then
                            If CDate(DataGridViewPicture.Rows(i).Cells(3).Value) < Date.Today Then
                                ' Status tests run in order, so the first match wins. "new" always
                                ' pulls as "orignal", "scanned" and "attached" use the user's
                                ' choice, and anything else pulls as "orignal".
                                If InStr(LCase(DataGridViewPicture.Rows(i).Cells(4).Value), "new") > 0 Then
                                    filepath = CStr(DataGridViewPicture.Rows(i).Cells(8).Value)
                                    ' The pull window is the photo's calendar day from 04:00:00 to
                                    ' 04:00:00 the next day. For example, a photo at 15:30 on day
                                    ' D gives D 04:00:00 to D+1 04:00:00; the photo's own time of
                                    ' day is dropped.
                                    fromdt = CDate(DataGridViewPicture.Rows(i).Cells(3).Value).ToString("yyyy/MM/dd 04:00:00")
                                    todt = CDate(fromdt).AddDays(1).ToString("yyyy/MM/dd 04:00:00")
                                    status = CStr(DataGridViewPicture.Rows(i).Cells(4).Value)
                                    getfunction.currentDatePull(filepath, fromdt, todt, status, "orignal")
                                    lognew = "-> Image pull in current date by " & EmployeeName & " at :" & Now.ToLongTimeString()
                                    getfunction.photolog(filepath, lognew)
                                ElseIf InStr(LCase(DataGridViewPicture.Rows(i).Cells(4).Value), "scanned") > 0 Then
                                    filepath = CStr(DataGridViewPicture.Rows(i).Cells(8).Value)
                                    fromdt = CDate(DataGridViewPicture.Rows(i).Cells(3).Value).ToString("yyyy/MM/dd 04:00:00")
                                    todt = CDate(fromdt).AddDays(1).ToString("yyyy/MM/dd 04:00:00")
                                    status = CStr(DataGridViewPicture.Rows(i).Cells(4).Value)
                                    getfunction.currentDatePull(filepath, fromdt, todt, status, answer)
                                    logscanned = "-> Image pull in current date by " & EmployeeName & " at :" & Now.ToLongTimeString()
                                    getfunction.photolog(filepath, logscanned)
                                ElseIf InStr(LCase(DataGridViewPicture.Rows(i).Cells(4).Value), "attached") > 0 Then
                                    filepath = CStr(DataGridViewPicture.Rows(i).Cells(8).Value)
                                    fromdt = CDate(DataGridViewPicture.Rows(i).Cells(3).Value).ToString("yyyy/MM/dd 04:00:00")
                                    todt = CDate(fromdt).AddDays(1).ToString("yyyy/MM/dd 04:00:00")
                                    status = CStr(DataGridViewPicture.Rows(i).Cells(4).Value)
                                    getfunction.currentDatePull(filepath, fromdt, todt, status, answer)
                                    logattached = "-> Image pull in current date by " & EmployeeName & " at :" & Now.ToLongTimeString()
                                    getfunction.photolog(filepath, logattached)
                                Else
                                    filepath = CStr(DataGridViewPicture.Rows(i).Cells(8).Value)
                                    fromdt = CDate(DataGridViewPicture.Rows(i).Cells(3).Value).ToString("yyyy/MM/dd 04:00:00")
                                    todt = CDate(fromdt).AddDays(1).ToString("yyyy/MM/dd 04:00:00")
                                    status = CStr(DataGridViewPicture.Rows(i).Cells(4).Value)
                                    getfunction.currentDatePull(filepath, fromdt, todt, status, "orignal")
                                    logother = "-> Image pull in current date by " & EmployeeName & " at :" & Now.ToLongTimeString()
                                    getfunction.photolog(filepath, logother)
                                End If
                            End If
                        End If
                    End If
                End If
            Next
            ' Reloads once after all rows are processed, not after each pull.
            fillpictures("")
        Catch ex As Exception
            MsgBox("today_Click " & ex.Message)
            getfunction.createLogFile("today_Click :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Pulls one picture into the current date with mode "New", after checking that it belongs to
    ''' the user's desk.
    ''' </summary>
    Private Sub TSMenuPicPullCDNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMenuPicPullCDNew.Click
        Dim deskno As Integer
        Dim photodate As String
        Dim ds As DataSet
        Dim fromdt, todt, filepath, status, query, logtext, selpath As String
        Dim cell As DataGridViewCell
        Try
            If DataGridViewPicture.RowCount > 0 Then
                ' Leaves mrow holding the row of the last cell in the SelectedCells enumeration,
                ' then highlights that row.
                For Each cell In DataGridViewPicture.SelectedCells
                    mrow = CStr(cell.RowIndex)
                Next
                DataGridViewPicture.Rows(CInt(mrow)).Selected = True
                selpath = CStr(DataGridViewPicture.Rows(CInt(mrow)).Cells(8).Value)
                ' The SQL Server branch needs the dbo schema prefix on the getphotohead function;
                ' the other branch calls it unqualified. The status is computed for the
                ' datefrom..enddate range and the user's center code.
                If db_name = "sql" Then
                    query = "Select dbo.getphotohead(filepath,'" & Replace(datefrom, "'", "''") & "','" & Replace(enddate, "'", "''") & "','" & Replace(usercentercode, "'", "''") & "') as Status,deskcode,photodate,ISNULL(CAPTION,'') as CAPTION from photoinfo where filepath='" & Replace(selpath, "'", "''") & "'and photodate>='" & Replace(datefrom, "'", "''") & "' and photodate<='" & Replace(enddate, "'", "''") & "'"
                Else
                    query = "Select getphotohead(filepath,'" & Replace(datefrom, "'", "''") & "','" & Replace(enddate, "'", "''") & "','" & Replace(usercentercode, "'", "''") & "') as Status,deskcode,photodate,ISNULL(CAPTION,'') as CAPTION from photoinfo where filepath='" & Replace(selpath, "'", "''") & "'and photodate>='" & Replace(datefrom, "'", "''") & "' and photodate<='" & Replace(enddate, "'", "''") & "'"
                End If
                query = CStr(convertquery.changequery(query))
                ds = conn.getqueryresult(query)
                ' Column 1 of the result is the desk code and column 2 the photo date. With no
                ' matching record, both keep their defaults before the checks below.
                If ds.Tables(0).Rows.Count > 0 Then
                    deskno = CInt(ds.Tables(0).Rows(0)(1).ToString())
                    photodate = CDate(ds.Tables(0).Rows(0)(2).ToString()).ToString("yyyy/MM/dd HH:mm:ss")
                End If
                ' Stops silently for pictures older than the from-date limit.
                If photodate < getfunction.fromdate() Then
                    Exit Sub
                End If
                ' The desk comes from the database record, not from the grid. A mismatch blocks
                ' the pull with a message.
                If deskno <> userdeskcode Then
                    MsgBox("This picture does not belong to your desk. Switch the desk to transfer this picture", MsgBoxStyle.Information, "Galvevo")
                    Exit Sub
                End If
            End If
            ' The pull itself reads row rowi. The day window is built the same way as in
            ' today_Click.
            filepath = CStr(DataGridViewPicture.Rows(rowi).Cells(8).Value)
            fromdt = CDate(DataGridViewPicture.Rows(rowi).Cells(3).Value).ToString("yyyy/MM/dd 04:00:00")
            todt = CDate(fromdt).AddDays(1).ToString("yyyy/MM/dd 04:00:00")
            status = CStr(DataGridViewPicture.Rows(rowi).Cells(4).Value)
            getfunction.currentDatePull(filepath, fromdt, todt, status, "New")
            logtext = "-> Image pull in current date by " & EmployeeName & " at :" & Now.ToLongTimeString()
            getfunction.photolog(filepath, logtext)
            fillpictures("")
        Catch ex As Exception
            MsgBox("TSMenuPicPullCDNew_Click " & ex.Message)
            getfunction.createLogFile("TSMenuPicPullCDNew_Click :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Pulls the row at rowi into the current date with mode "orignal" and reloads the grid.
    ''' </summary>
    Private Sub TSMenuPullCDOrignal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMenuPullCDOrignal.Click
        Dim fromdt, todt, filepath, status, logtext As String
        Try
            filepath = CStr(DataGridViewPicture.Rows(rowi).Cells(8).Value)
            fromdt = CDate(DataGridViewPicture.Rows(rowi).Cells(3).Value).ToString("yyyy/MM/dd 04:00:00")
            todt = CDate(fromdt).AddDays(1).ToString("yyyy/MM/dd 04:00:00")
            status = CStr(DataGridViewPicture.Rows(rowi).Cells(4).Value)
            getfunction.currentDatePull(filepath, fromdt, todt, status, "orignal")
            logtext = "-> Image pull in current date as New by " & EmployeeName & " at :" & Now.ToLongTimeString()
            getfunction.photolog(filepath, logtext)
            fillpictures("")
        Catch ex As Exception
            MsgBox("TSMenuPullCDOrignal_Click " & ex.Message)
            getfunction.createLogFile("TSMenuPullCDOrignal_Click :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the "orignal" pull except for the mode "modify" and the log wording.
    ''' </summary>
    Private Sub TSMenuPullCDModify_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMenuPullCDModify.Click
        Dim fromdt, todt, filepath, status, logtext As String
        Try
            filepath = CStr(DataGridViewPicture.Rows(rowi).Cells(8).Value)
            fromdt = CDate(DataGridViewPicture.Rows(rowi).Cells(3).Value).ToString("yyyy/MM/dd 04:00:00")
            todt = CDate(fromdt).AddDays(1).ToString("yyyy/MM/dd 04:00:00")
            status = CStr(DataGridViewPicture.Rows(rowi).Cells(4).Value)
            getfunction.currentDatePull(filepath, fromdt, todt, status, "modify")
            logtext = "-> Image pull in current date with same status by " & EmployeeName & " at :" & Now.ToLongTimeString()
            getfunction.photolog(filepath, logtext)
            fillpictures("")
        Catch ex As Exception
            MsgBox("TSMenuPullCDModify_Click " & ex.Message)
            getfunction.createLogFile("TSMenuPullCDModify_Click :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Passes the picture's stored path to the log form on the Tag of its RTBLog control, and sets
    ''' it before the form is shown.
    ''' </summary>
    Private Sub TSMenuPhLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMenuPhLog.Click
        Try
            Dim filepath As String = CStr(DataGridViewPicture.Rows(rowi).Cells(8).Value)
            My.Forms.Frmphotolog.RTBLog.Tag = filepath
            My.Forms.Frmphotolog.Show()
        Catch ex As Exception
            MsgBox("TSMenuPhLog_Click " & ex.Message)
            getfunction.createLogFile("TSMenuPhLog_Click :" & ex.Message)
        End Try
    End Sub
End Class
