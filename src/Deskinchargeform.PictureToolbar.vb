' Gives the picture grid's toolbar and the preview's right-click menu their behaviour. Each
' toolbar handler walks DataGridViewPicture and acts only on rows that are checked in column 0
' (Save and today use cell selection instead), were created on or after getfunction.fromdate(),
' and whose column 9 equals deskcod. It then filters on the status in column 4, calls one
' getfunction helper per picture, writes a photolog entry and reloads the grid through
' fillpictures. Transfer and PageAssign pass their picks on in the form-level strings
' transfarimagepath and pageassignpath, and pageassignflag makes PageAssign open and close the
' tool on alternate clicks. SQL built here puts path values through SqlText and then
' convertquery.changequery before conn.getqueryresult.
Partial Public Class Deskinchargeform
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a '...' SQL literal, so O'Neil becomes
    ''' O''Neil. Nothing is returned as Nothing, which concatenates as an empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then
            Return Nothing
        End If
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Runs only on a right click and decides which pull-back items the preview's context menu
    ''' shows before it opens. Other buttons do nothing here.
    ''' </summary>
    Private Sub pbxPreview_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxPreview.MouseDown
        Dim ds As New DataSet
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' The working-day bounds are read again on every right click and passed to
                ' getphotohead in the query below.
                datefrom = getfunction.fromdate()
                enddate = getfunction.dateend()
                ' The Tag holds the previewed file's path. SEMIPROCESSEDIMAGE must be replaced
                ' before PROCESSEDIMAGE because the second is part of the first. Reversing the
                ' order would turn "...\SEMIPROCESSEDIMAGE\a.jpg" into
                ' "...\SEMICENTERSTORIES\a.jpg", which no photoinfo row matches.
                Dim PicPath As String = pbxPreview.Tag
                PicPath = Replace(PicPath, "SEMIPROCESSEDIMAGE", "CENTERSTORIES")
                PicPath = Replace(PicPath, "PICTURES\LARGE", "CENTERSTORIES")
                PicPath = Replace(PicPath, "PROCESSEDIMAGE", "CENTERSTORIES")
                ' Later code reads the result by position: index 0 is deskcode, index 1 is the
                ' getphotohead status and index 2 is filepath.
                Dim StrQuery As String = ("Select deskcode,getphotohead(filepath,'" & datefrom & "','" & enddate & "','" & usercentercode & "') as Status,filepath from photoinfo where filepath='" & SqlText(PicPath) & "'")
                StrQuery = convertquery.changequery(StrQuery)
                ds = conn.getqueryresult(StrQuery)
                Dim strAss As String
                If ds.Tables(0).Rows.Count > 0 Then
                    strAss = ds.Tables(0).Rows(0).ItemArray(1).ToString
                Else
                    ' A path with no photoinfo row gets every pull-back item hidden, and the
                    ' handler leaves at once.
                    PicturePullbackToolStripMenuItem.Visible = False
                    TSMenuPicPullCDNew.Visible = False
                    TSMenuPullCDModify.Visible = False
                    TSMenuPullCDOrignal.Visible = False
                    pbxPreview.ContextMenuStrip = ContextMenuStrip2
                    Exit Sub
                End If
                ' The menu items are changed only when the picture belongs to this desk. For
                ' another desk's picture, the items keep whatever visibility the previous right
                ' click set.
                If ds.Tables(0).Rows(0).ItemArray(0).ToString = deskcod Then
                    If strAss.ToLower = "assigned" Then
                        ' The day counts from 04:00. Only a story link made after 04:00 on the
                        ' current working day keeps an assigned picture from being pulled back.
                        StrQuery = ("select storycode from storypictures where path='" & SqlText(PicPath) & "' and currentdate>'" & Date.Now.AddHours(-4).ToString("yyyy/MM/dd 04:00:00") & "'")
                        ' The four-hour shift matters just after midnight. At 02:00 it moves back
                        ' to the previous calendar day, so the bound stays at that day's 04:00.
                        StrQuery = convertquery.changequery(StrQuery)
                        Me.ds = conn.getqueryresult(StrQuery)

                        ' Pull back is offered when no story link was made in the current working
                        ' day, or when the first link found has an empty storycode.
                        If Me.ds.Tables(0).Rows.Count = 0 OrElse (Me.ds.Tables(0).Rows(0)("storycode").ToString = "") Then
                            PicturePullbackToolStripMenuItem.Visible = True
                            TSMenuPicPullCDNew.Visible = False
                            TSMenuPullCDModify.Visible = False
                            TSMenuPullCDOrignal.Visible = False
                            pbxPreview.ContextMenuStrip = ContextMenuStrip2
                        Else
                            ' A picture already linked to a story today gets every item hidden.
                            PicturePullbackToolStripMenuItem.Visible = False
                            TSMenuPicPullCDNew.Visible = False
                            TSMenuPullCDModify.Visible = False
                            TSMenuPullCDOrignal.Visible = False
                            pbxPreview.ContextMenuStrip = ContextMenuStrip2
                        End If
                    Else
                        ' Any status other than "assigned" also hides every item.
                        PicturePullbackToolStripMenuItem.Visible = False
                        TSMenuPicPullCDNew.Visible = False
                        TSMenuPullCDModify.Visible = False
                        TSMenuPullCDOrignal.Visible = False
                        pbxPreview.ContextMenuStrip = ContextMenuStrip2
                    End If
                End If
                ds.Dispose()
            End If
        Catch ex As Exception
            ' Every failure is shown and logged here and goes no further, so the menu may be left
            ' as it was before this click.
            MsgBox("pbxPreview_MouseDown :" & ex.Message)
            getfunction.createLogFile("pbxPreview_MouseDown :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Pulls back each eligible checked picture. counter decides whether the grid is reloaded or a
    ''' hint is shown.
    ''' </summary>
    Private Sub PullBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PullBack.Click
        Dim i As Integer
        Try
            Dim counter As Integer = 0
            For i = 0 To DataGridViewPicture.Rows.Count - 1

                If CType(DataGridViewPicture.Rows(i).Cells(0).Value, Boolean) = True Then

                    Dim createdate As Date = CType(DataGridViewPicture.Rows(i).Cells(3).Value, Date)
                    Dim CreateInArray As String = createdate.ToString("yyyy/MM/dd HH:mm:ss")
                    ' The comparison is done on text. The year-first, zero-padded layout makes
                    ' text order follow time order, so older rows are skipped without a message.
                    If CreateInArray < getfunction.fromdate() Then
                        Continue For
                    End If
                    Dim status As String = DataGridViewPicture.Rows(i).Cells(4).Value
                    ' Only the first word of the status counts, so "Assigned to desk" becomes
                    ' "Assigned". A status that starts with a space has IndexOf = 0, so it goes to
                    ' the Trim branch instead.
                    If status.IndexOf(" ") > 0 Then
                        status = status.Substring(0, status.ToString.IndexOf(" "))
                    Else
                        status = status.Trim
                    End If
                    Dim ucode As String = DataGridViewPicture.Rows(i).Cells(9).Value
                    If ucode = deskcod Then

                        If status.ToLower = "assigned" Then
                            Dim PictureName As String = DataGridViewPicture.Rows(i).Cells("filepath").Value
                            getfunction.picturePullBack(PictureName)
                            Dim zrLog As String = "-> Image pull back by " & EmployeeName & " at :" & Now.ToLongTimeString
                            getfunction.photolog(PictureName, zrLog)
                            ' Only pictures actually pulled back are counted. Rows skipped by the
                            ' date, desk or status checks add nothing.
                            counter = counter + 1
                        End If
                    End If
                End If
            Next
            If counter > 0 Then
                ' The empty argument reloads the grid without the search text. Refresh_Click is
                ' the only handler here that passes txtsearch.Text.
                fillpictures("")
            Else
                MsgBox("Select a valid picture to pullback", MsgBoxStyle.Information, "Galvevo")
            End If
        Catch ex As Exception
            MsgBox("PullBack_Click :" & ex.Message)
            getfunction.createLogFile("PullBack_Click :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Collects the checked pictures of this desk that are neither assigned nor attached. Each one
    ''' is appended as "$path~status", so two rows give "$a.jpg~New$b.jpg~New", and the string then
    ''' waits in transfarimagepath for frmSelectdesk.
    ''' </summary>
    Private Sub Transfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Transfer.Click
        Try
            ' The field is cleared first so that picks from an earlier click are not sent again.
            transfarimagepath = ""
            Dim i As Integer
            For i = 0 To DataGridViewPicture.Rows.Count - 1
                If CType(DataGridViewPicture.Rows(i).Cells(0).Value, Boolean) = True Then
                    Dim createdate As Date = CType(DataGridViewPicture.Rows(i).Cells(3).Value, Date)
                    Dim CreateInArray As String = createdate.ToString("yyyy/MM/dd HH:mm:ss")
                    If CreateInArray < getfunction.fromdate() Then
                        Continue For
                    End If
                    Dim status As String = DataGridViewPicture.Rows(i).Cells(4).Value
                    Dim ucode As String = DataGridViewPicture.Rows(i).Cells(9).Value
                    If ucode = deskcod Then
                        ' Here the whole status is compared, with no cut at the first space as in
                        ' PullBack. A status with trailing words is therefore not excluded by this
                        ' check.
                        If status.ToLower = "assigned" Or status.ToLower = "attached" Then
                        Else
                            transfarimagepath = transfarimagepath & "$" & DataGridViewPicture.Rows(i).Cells("filepath").Value
                            transfarimagepath = transfarimagepath & "~" & DataGridViewPicture.Rows(i).Cells("Status").Value
                        End If
                    End If
                End If
            Next
            If Not transfarimagepath = "" Then
                ' Show does not wait for the form to close, so fillpictures below runs at once,
                ' and also runs when nothing was selected.
                frmSelectdesk.Show()
                frmSelectdesk.TopMost = True
            Else
                MsgBox("Select a valid picture for transfer", MsgBoxStyle.Exclamation, "Galvevo")
            End If
            fillpictures("")
        Catch ex As Exception
            MsgBox("Transfer_Click :" & ex.Message)
            getfunction.createLogFile("Transfer_Click :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sends each eligible checked picture to the scanner column chosen in comcolunm, passing its
    ''' caption from photoinfo.
    ''' </summary>
    Private Sub Scaner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Scaner.Click
        Try
            If comcolunm.Text = "" Then
                MsgBox("Select column first", MsgBoxStyle.Information, "Galvevo")
                Exit Sub
            End If
            ' fdate and edate are read once and bound the caption lookup. The row date filter
            ' calls fromdate() again for every row.
            Dim fdate As String = getfunction.fromdate()
            Dim edate As String = getfunction.dateend()
            Dim i As Integer
            For i = 0 To DataGridViewPicture.Rows.Count - 1
                If CType(DataGridViewPicture.Rows(i).Cells(0).Value, Boolean) = True Then


                    Dim createdate As Date = CType(DataGridViewPicture.Rows(i).Cells(3).Value, Date)
                    Dim CreateInArray As String = createdate.ToString("yyyy/MM/dd HH:mm:ss")
                    If CreateInArray < getfunction.fromdate() Then
                        Continue For
                    End If
                    Dim status As String = DataGridViewPicture.Rows(i).Cells(4).Value
                    If status.IndexOf(" ") > 0 Then
                        status = status.Substring(0, status.ToString.IndexOf(" "))
                    Else
                        status = status.Trim
                    End If
                    Dim ucode As String = DataGridViewPicture.Rows(i).Cells(9).Value
                    If ucode = deskcod Then
                        ' Pictures that are already assigned, attached or scanned are left out.
                        ' The status is cut to its first word as in PullBack.
                        If status.ToLower <> "assigned" And status.ToLower <> "attached" And status.ToLower <> "scanned" Then


                            Dim PictureName As String = DataGridViewPicture.Rows(i).Cells("filepath").Value

                            Dim StrQuery As String = ("select caption from photoinfo where filepath='" & SqlText(PictureName) & "' and photodate>='" & fdate & "' and photodate<'" & edate & "'")
                            StrQuery = convertquery.changequery(StrQuery)
                            ds = conn.getqueryresult(StrQuery)
                            Dim caption As String
                            ' A picture with no photoinfo row inside the day window goes out with
                            ' an empty caption rather than being skipped.
                            If ds.Tables(0).Rows.Count > 0 Then
                                caption = ds.Tables(0).Rows(0).Item(0).ToString
                            Else
                                caption = ""
                            End If
                            getfunction.toScanner(PictureName, caption, "none", comcolunm.Text)
                            Dim zrLog As String = "-> Image assigned by " & EmployeeName & " at :" & Now.ToLongTimeString
                            getfunction.photolog(PictureName, zrLog)
                        End If
                    End If
                End If
            Next
            ' The column choice is cleared after the run, so the next scan needs a column to be
            ' picked again.
            comcolunm.Text = ""
            fillpictures("")
        Catch ex As Exception
            MsgBox("Scaner_Click :" & ex.Message)
            getfunction.createLogFile("Scaner_Click :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Works as a toggle. When pageassignflag is False it opens Frm_Pageassign_Tool, provided the
    ''' employee has rows in quarkcomposingright. When it is True it closes the tool and resets the
    ''' flag.
    ''' </summary>
    Private Sub PageAssign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageAssign.Click
        Dim i As Integer
        Dim ds As New DataSet
        Try
            If pageassignflag = False Then
                Dim StrQuery As String
                ' Cleared so that each opening builds its list from this click's selection only.
                pageassignpath = Nothing
                StrQuery = ("select distinct edutitle from quarkcomposingright where cperson='" & SqlText(Empcode) & "'")
                StrQuery = convertquery.changequery(StrQuery)
                ds = conn.getqueryresult(StrQuery)
                If ds.Tables(0).Rows.Count > 0 Then
                    For i = 0 To DataGridViewPicture.Rows.Count - 1

                        If CType(DataGridViewPicture.Rows(i).Cells(0).Value, Boolean) = True Then

                            Dim createdate As Date = CType(DataGridViewPicture.Rows(i).Cells(3).Value, Date)
                            Dim CreateInArray As String = createdate.ToString("yyyy/MM/dd HH:mm:ss")
                            If CreateInArray < getfunction.fromdate() Then
                                Continue For
                            End If
                            Dim status As String = DataGridViewPicture.Rows(i).Cells(4).Value
                            Dim ucode As String = DataGridViewPicture.Rows(i).Cells(9).Value
                            If ucode = deskcod Then
                                If status.ToLower = "assigned" Or status.ToLower = "attached" Then
                                Else
                                    ' Builds "®path~status" per picture (the tool splits on "®"). pageassignpath starts as
                                    ' Nothing, which concatenates as empty.
                                    pageassignpath = pageassignpath & "®" & DataGridViewPicture.Rows(i).Cells("filepath").Value _
                                    & "~" & DataGridViewPicture.Rows(i).Cells(4).Value
                                End If
                            End If
                        End If
                    Next
                    ' In Visual Basic, Nothing = "" is True, so this catches both the case where
                    ' nothing was appended and an empty string. pageassignflag stays False, so the
                    ' next click tries again.
                    If pageassignpath = "" Then
                        MsgBox("Please select a valid picture", MsgBoxStyle.Information, "Galvevo")
                        Exit Sub
                    End If
                    Frm_Pageassign_Tool.Top = 70
                    Frm_Pageassign_Tool.Left = 180
                    ' The flag is set before Show so that the next click on this button closes the
                    ' tool instead of opening a second one.
                    pageassignflag = True
                    Frm_Pageassign_Tool.Show()
                    Frm_Pageassign_Tool.TopMost = True
                    Dim j As Integer
                    ' Every distinct edutitle the employee may compose is appended to the tool's
                    ' edition list. The list is not cleared here, so only what the tool's own
                    ' lifetime brings keeps entries from being repeated.
                    For j = 0 To ds.Tables(0).Rows.Count - 1
                        Frm_Pageassign_Tool.Cmb_page_edition.Items.Add(ds.Tables(0).Rows(j).ItemArray(0))
                    Next

                Else
                    ' A user without composing rights gets only this message. The grid selection
                    ' is not read at all.
                    MsgBox("You don't have right for pageassignment", MsgBoxStyle.Information, "Galvevo")
                    Exit Sub
                End If

            Else
                Frm_Pageassign_Tool.Close()
                pageassignflag = False
            End If

        Catch ex As Exception
            MsgBox("PageAssign_Click :" & ex.Message)
            getfunction.createLogFile("PageAssign_Click :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Releases checked pictures of this desk whose first status word is "attached". Every other
    ''' checked row of this desk shows its own refusal message, so several bad picks mean several
    ''' dialogs.
    ''' </summary>
    Private Sub Relese_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Relese.Click
        Try
            Dim i As Integer
            For i = 0 To DataGridViewPicture.Rows.Count - 1

                If CType(DataGridViewPicture.Rows(i).Cells(0).Value, Boolean) = True Then

                    Dim createdate As Date = CType(DataGridViewPicture.Rows(i).Cells(3).Value, Date)
                    Dim CreateInArray As String = createdate.ToString("yyyy/MM/dd HH:mm:ss")
                    If CreateInArray < getfunction.fromdate() Then
                        Continue For
                    End If
                    Dim status As String = DataGridViewPicture.Rows(i).Cells(4).Value
                    If status.IndexOf(" ") > 0 Then
                        status = status.Substring(0, status.ToString.IndexOf(" "))
                    Else
                        status = status.Trim
                    End If
                    Dim ucode As String = DataGridViewPicture.Rows(i).Cells(9).Value
                    If ucode = deskcod Then

                        If status.ToLower = "attached" Then

                            Dim PictureName As String = DataGridViewPicture.Rows(i).Cells("filepath").Value
                            getfunction.pictureRelease(PictureName)
                            Dim zrLog As String = "-> Image released by " & EmployeeName & " at :" & Now.ToLongTimeString
                            getfunction.photolog(PictureName, zrLog)
                        Else
                            MsgBox("Sorry,picture cann't be released", MsgBoxStyle.Information, "Galvevo")
                        End If

                    End If
                End If
            Next

            fillpictures("")
        Catch ex As Exception
            MsgBox("Relese_Click :" & ex.Message)
            getfunction.createLogFile("Relese_Click :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the scanner column choice and reloads the grid, keeping the current search text.
    ''' </summary>
    Private Sub Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Refresh.Click
        Try
            comcolunm.Text = ""
            fillpictures(txtsearch.Text)
        Catch ex As Exception
            MsgBox("Refresh_Click " & ex.Message)
            getfunction.createLogFile("Refresh_Click :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Chooses pictures by whether the column 0 cell is selected, not by whether its check box is
    ''' ticked, and joins the column 8 paths as "$p1$p2".
    ''' </summary>
    Private Sub Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save.Click
        Dim path As String = ""
        Try

            Dim i As Integer
            For i = 0 To DataGridViewPicture.Rows.Count - 1
                If DataGridViewPicture.Rows(i).Cells(0).Selected Then
                    path = path & "$" & DataGridViewPicture.Rows(i).Cells(8).Value
                End If
            Next
            If path = "" Then
                MsgBox("Sorry, there aren't select any picture to save", MsgBoxStyle.Critical, "Galvevo")
                Exit Sub
            End If
            ' The leading "$" makes the first element empty, and that element is skipped below.
            Dim pname As String() = path.Split("$"c)
            Dim pnum As Integer
            For pnum = 0 To UBound(pname)
                If pname(pnum) = "" Then
                Else
                    Dim fi As New IO.FileInfo(pname(pnum))
                    Dim sfd As New SaveFileDialog
                    sfd.DefaultExt = ".jpeg"
                    sfd.Filter = "Picture Document|*.jpg"
                    ' The path is passed through changepath.Add_ServerName and then
                    ' changepath.pathchnage before use. The same transformed path gives both the
                    ' suggested file name and the copy source.
                    sfd.FileName = IO.Path.GetFileName(changepath.pathchnage(changepath.Add_ServerName(pname(pnum))))
                    ' Each picture gets its own dialog. Cancelling one skips only that picture and
                    ' goes on to the next.
                    Dim res As DialogResult = sfd.ShowDialog()
                    If res = Windows.Forms.DialogResult.OK Then
                        ' The last argument True lets the copy replace an existing file that the
                        ' user chose in the dialog.
                        IO.File.Copy(changepath.pathchnage(changepath.Add_ServerName(pname(pnum))), sfd.FileName, True)
                        Dim zrLog As String = "-> Image download by " & EmployeeName & " at :" & Now.ToLongTimeString
                        getfunction.photolog(pname(pnum), zrLog)
                    Else
                        Continue For

                    End If
                End If

            Next
        Catch ex As Exception
            MsgBox("Save_Click " & ex.Message)
            getfunction.createLogFile("Save_Click :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Moves pictures into the current working day. A row qualifies when its column 0 cell is
    ''' selected, it was created before fromdate() and before today, it belongs to this desk, and
    ''' its status is exactly "New".
    ''' </summary>
    Private Sub today_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles today.Click
        Try
            Dim i As Integer
            For i = 0 To DataGridViewPicture.Rows.Count - 1
                If DataGridViewPicture.Rows(i).Cells(0).Selected Then
                    Dim CreateInArray As String = CDate(DataGridViewPicture.Rows(i).Cells(3).Value).ToString("yyyy/MM/dd HH:mm:ss")
                    If CreateInArray < getfunction.fromdate() Then
                        If DataGridViewPicture.Rows(i).Cells(9).Value = deskcod Then
                            If CDate(DataGridViewPicture.Rows(i).Cells(3).Value) < Date.Today Then
                                If DataGridViewPicture.Rows(i).Cells(4).Value = "New" Then
                                    Dim stcode As String = DataGridViewPicture.Rows(i).Cells(8).Value
                                    ' crt and crt2 give the 04:00-to-04:00 day the picture was
                                    ' created in. A picture made at 13:20 gets a window from 04:00
                                    ' that day to 04:00 the next day, and this window is passed to
                                    ' getfunction.currentDatePull.
                                    Dim crt As String = CDate(DataGridViewPicture.Rows(i).Cells(3).Value).ToString("yyyy/MM/dd 04:00:00")
                                    Dim crt2 As String = CDate(crt).AddDays(1).ToString("yyyy/MM/dd 04:00:00")
                                    Dim ucode As String = DataGridViewPicture.Rows(i).Cells(4).Value
                                    getfunction.currentDatePull(stcode, crt, crt2, ucode, "New")
                                    Dim zrLog As String = "-> Image pull in current date by " & EmployeeName & " at :" & Now.ToLongTimeString
                                    getfunction.photolog(stcode, zrLog)
                                End If
                            End If
                        End If
                    End If
                End If
            Next
            ' The grid is reloaded even when no row qualified, and no message is shown in that
            ' case.
            fillpictures("")
        Catch ex As Exception
            MsgBox("today_Click " & ex.Message)
            getfunction.createLogFile("today_Click :" & ex.Message)
        End Try
    End Sub
End Class
