' Handles caption editing, photo history and the batch pull-back, transfer and scanner actions for
' pictures on frmImage, with pbxPreview.Tag holding the path of the picture being previewed.
' Btn_Ccaption_Click checks that the selected grid picture belongs to the user's desk and opens an
' edit mode; Btn_cap_save_Click closes it, writes the new caption to photoinfo and Storypictures,
' and files the previous caption in photoversion. The right-click handler on the preview decides
' whether the pull-back menu item is offered. PullBack, Transfer and Scaner act on every grid row
' whose checkbox column is ticked, filter by date, desk and status, and then reload the grid
' through fillpictures. The form-level fields ds, datefrom, enddate and transfarimagepath are
' shared between these handlers.
Imports System.io
Imports Galvevo.DataGridViewEx
Imports System.Drawing.Drawing2D
Imports System.IO.Compression
Imports testopratingsysytem.BrowseForFolderSHGetFolderPath
Imports Microsoft.office.interop
Imports System.IO.Path
Imports System.Net.Mail
Partial Public Class frmImage
    Inherits System.Windows.Forms.Form

    Private Sub Btn_Ccaption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ccaption.Click
        Try
            Dim dstemp As New DataSet
            If DataGridViewPicture.RowCount > 0 Then
                Dim rowIndex As String
                ' After the loop, rowIndex holds the row of the last cell enumerated from the
                ' selection.
                For Each cell As DataGridViewCell In DataGridViewPicture.SelectedCells
                    rowIndex = cell.RowIndex
                Next
                ' The form-level datefrom and enddate are rebuilt from the two pickers with a
                ' fixed invariant date format, and definetime is appended to each.
                datefrom = DTPpicturefromdate.Value.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) + definetime
                enddate = DTPpicturetodate.Value.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) + definetime
                If DataGridViewPicture.RowCount > 0 Then
                    Dim deskcode As String
                    Dim photopath As String
                    DataGridViewPicture.Rows(rowIndex).Selected = True
                    photopath = DataGridViewPicture.Rows(rowIndex).Cells(8).Value
                    Dim SQL As String
                    ' Both branches build the same query. The "sql" backend calls getphotohead
                    ' with the dbo schema prefix, and the other backend calls it unqualified.
                    If db_name = "sql" Then
                        SQL = "Select dbo.getphotohead(filepath,'" + datefrom + "','" + enddate + "','" + usercentercode + "') as Status,deskcode,photodate,ISNULL(CAPTION,'') as CAPTION from photoinfo where filepath='" + Replace(photopath, "'", "''") + "'and photodate>='" + datefrom + "' and photodate<='" + enddate + "'"
                    Else
                        SQL = "Select getphotohead(filepath,'" + datefrom + "','" + enddate + "','" + usercentercode + "') as Status,deskcode,photodate,ISNULL(CAPTION,'') as CAPTION from photoinfo where filepath='" + Replace(photopath, "'", "''") + "'and photodate>='" + datefrom + "' and photodate<='" + enddate + "'"
                    End If
                    SQL = convertquery.changequery(SQL)
                    dstemp = conn.getqueryresult(SQL)
                    Dim deskcodetTemp As String
                    Dim dateTemp As String
                    If dstemp.Tables(0).Rows.Count > 0 Then
                        deskcodetTemp = dstemp.Tables(0).Rows(0).Item(1).ToString
                        ' The photo date is reformatted to the zero-padded yyyy/MM/dd HH:mm:ss
                        ' form so that the plain string comparison below orders it by time,
                        ' provided getfunction.fromdate() returns the same format.
                        dateTemp = CDate(dstemp.Tables(0).Rows(0).Item(2).ToString).ToString("yyyy/MM/dd HH:mm:ss")
                    End If
                    If dateTemp < getfunction.fromdate() Then
                        Exit Sub
                    End If
                    ' Only pictures owned by userdeskcode may be edited. A picture on another desk
                    ' stops the handler before edit mode opens.
                    If deskcodetTemp <> userdeskcode Then
                        MsgBox("This picture does not belong to your desk. Switch the desk to transfer this picture", MsgBoxStyle.Information, "Galvevo")
                        Exit Sub
                    End If
                End If
            End If
            ' Edit mode opens for any previewed image, including when the grid is empty and the
            ' desk checks above were skipped.
            If pbxPreview.Tag <> "" Then
                txtcaption.ReadOnly = False
                txtcaption.Focus()
                txtchangecaption.Visible = True
                ' txtchangecaption shows the current caption, preceded by a blank line, as a
                ' reference while txtcaption itself becomes editable. Btn_cap_save_Click hides it
                ' and swaps the two background colours back.
                txtchangecaption.Text = vbNewLine + txtcaption.Text
                txtchangecaption.Font = New System.Drawing.Font(txtcaption.Font.Name, 11, Drawing.FontStyle.Regular)
                txtchangecaption.Width = txtcaption.Width
                comfontchange.Visible = True
                Btn_cap_save.Visible = True
                btncancel.Visible = True
                txtchangecaption.BackColor = lightcolor
                txtcaption.BackColor = Color.White
                ' The language picker starts at "English". Its text is later looked up against
                ' language.description when the caption is saved.
                comfontchange.Text = "English"
            Else
                MsgBox("Select an image first", MsgBoxStyle.MsgBoxHelp, "Galvevo")
            End If
        Catch ex As Exception
            MsgBox("Btn_Ccaption_Click :" + ex.Message)
            getfunction.createLogFile("Btn_Ccaption_Click :" + ex.Message)
        End Try
    End Sub
    Private Sub Btn_cap_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_cap_save.Click
        Try
            Dim photopath As String = pbxPreview.Tag
            ' These locals shadow the form-level date fields, so the save uses the window from
            ' startingdate() and endingdate(), not the pickers.
            Dim datefrom As String = startingdate()
            Dim dateto As String = endingdate()
            ' Preview paths are mapped to the CENTERSTORIES folder because photoinfo is queried by
            ' that path. SEMIPROCESSEDIMAGE must be replaced before PROCESSEDIMAGE, which is a
            ' substring of it; in the other order "SEMIPROCESSEDIMAGE" would become
            ' "SEMICENTERSTORIES".
            photopath = Replace(photopath, "PICTURES\LARGE", "CENTERSTORIES")
            photopath = Replace(photopath, "SEMIPROCESSEDIMAGE", "CENTERSTORIES")
            photopath = Replace(photopath, "PROCESSEDIMAGE", "CENTERSTORIES")
            Dim SQL As String
            Dim caption As String
            Dim langvalue As Integer
            SQL = ""
            ' Reads the caption and language as they are before the edit, with strict date bounds.
            ' A null languagecode is read back as 1. These values become the photoversion entry
            ' below.
            SQL = "Select caption,CONVERT(VARCHAR(10),isnull(languagecode,'1')) as languagecode from photoinfo where filepath='" + Replace(photopath, "'", "''") + "' and photodate >'" + datefrom + "' and photodate <'" + dateto + "'"
            SQL = convertquery.changequery(SQL)
            ds = conn.getqueryresult(SQL)
            If ds.Tables(0).Rows.Count > 0 Then
                caption = ds.Tables(0).Rows(0).Item(0).ToString
                ' When no row matches, caption stays Nothing and langvalue stays 0.
                langvalue = Convert.ToInt16(ds.Tables(0).Rows(0).Item(1))
            End If
            ' ds is a shared form field, so it is cleared and disposed before being reassigned to
            ' the language lookup.
            ds.Clear()
            ds.Dispose()
            Dim changecaption As String
            Dim langcode As String
            Dim sqlselectlang As String
            sqlselectlang = "Select * from language where description='" + Replace(comfontchange.Text, "'", "''") + "'"
            ds = conn.getqueryresult(sqlselectlang)

            If ds.Tables(0).Rows.Count > 0 Then
                ' The language code comes from the row whose description equals the picker text.
                ' When none matches, 2 is used, implicitly converted to the string "2".
                langcode = ds.Tables(0).Rows(0).Item("languagecode").ToString
            Else
                langcode = 2
            End If
            txtchangecaption.Visible = False
            txtchangecaption.BackColor = Color.White
            txtcaption.BackColor = lightcolor
            comfontchange.Visible = False
            ' The saved caption is the edited text of txtcaption. Its quotes are doubled, and the
            ' N prefix keeps it a Unicode literal.
            changecaption = txtcaption.Text
            changecaption = Replace(changecaption, "'", "''")
            ' The caption and language are updated only for photoinfo rows in the save window.
            ' Storypictures rows with the same path and a currentdate in that window then get both
            ' caption and imagecaption set to the same text.
            SQL = "Update photoinfo set caption=N'" + changecaption + "',languagecode='" + Replace(langcode, "'", "''") + "' where filepath='" + Replace(photopath, "'", "''") + "' and photodate >'" + datefrom + "' and photodate <'" + dateto + "'"
            conn.executenonquery1(SQL)
            SQL = "Update Storypictures set caption=N'" + changecaption + "',imagecaption=N'" + changecaption + "' where path='" + Replace(photopath, "'", "''") + "' and currentdate >'" + datefrom + "' and currentdate <'" + dateto + "'"
            conn.executenonquery1(SQL)
            ' The next version number is the highest stored for the path plus one. For example, a
            ' max of 3 gives 4, and a null max (empty text) starts at 1.
            SQL = "select max(version) from photoversion where photopath='" + Replace(photopath, "'", "''") + "'"
            SQL = convertquery.changequery(SQL)
            ds = conn.getqueryresult(SQL)
            Dim Verson As Integer
            If ds.Tables(0).Rows.Count = 0 Or ds.Tables(0).Rows(0).Item(0).ToString = "" Then
                Verson = 1

            Else
                Verson = CInt(ds.Tables(0).Rows(0).Item(0)) + 1
            End If
            ' An absent old caption is written to photoversion as an empty string instead of
            ' Nothing.
            caption = Replace(caption, "'", "''")
            If caption = Nothing Then
                caption = ""
            End If

            ' The photoversion row keeps the previous caption and language code, so the history
            ' holds what was replaced, stamped with Empcode and the server time from getdate().
            SQL = "insert into photoversion(photopath,caption,version,Action_by,languagecode,changetime) values('" + Replace(photopath, "'", "''") + "',N'" + caption + "','" + Verson.ToString + "','" + Empcode + "','" + CStr(langvalue) + "',getdate())"
            conn.executenonquery1(SQL)
            txtcaption.ReadOnly = True
            Btn_cap_save.Visible = False
            btncancel.Visible = False

            Dim caplog As String

            ' The log line records the editor's name and the local time of the save against the
            ' CENTERSTORIES path.
            caplog = "-> Picture caption has changed by : " + EmployeeName + " at :" + Now.ToLongTimeString
            getfunction.photolog(photopath, caplog)
        Catch ex As Exception
            MsgBox("Btn_cap_save_Click :" + ex.Message)
            getfunction.createLogFile("Btn_cap_save_Click :" + ex.Message)
        End Try
    End Sub
    Private Sub btn_history_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_history.Click
        Try
            If pbxPreview.Tag <> "" Then
                Dim filename As String

                ' The window title uses only the file name of the path returned by
                ' changepath.pathchnage. The raw preview path is handed over through Lab_cap.Tag
                ' for the history form to use.
                filename = System.IO.Path.GetFileName(changepath.pathchnage(pbxPreview.Tag))
                Frm_photohistory.Text = "History of photo: " + filename + ""
                Frm_photohistory.Lab_cap.Tag = pbxPreview.Tag
                Frm_photohistory.Show()
            End If
        Catch ex As Exception
            MsgBox("btn_history_Click :" + ex.Message)
            getfunction.createLogFile("btn_history_Click :" + ex.Message)
        End Try
    End Sub
    Private Sub pbxPreview_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxPreview.MouseDown
        Dim ds1 As New DataSet
        Try
            ' Only a right-click rebuilds the pull-back menu, and it does so before the context
            ' menu strip is shown.
            If e.Button = Windows.Forms.MouseButtons.Right Then
                datefrom = getfunction.fromdate()
                enddate = getfunction.dateend()
                Dim photopath As String
                Dim sql As String
                Dim status1 As String
                photopath = pbxPreview.Tag
                ' Same folder mapping as the caption save, with SEMIPROCESSEDIMAGE again replaced
                ' before PROCESSEDIMAGE.
                photopath = Replace(photopath, "SEMIPROCESSEDIMAGE", "CENTERSTORIES")
                photopath = Replace(photopath, "PICTURES\LARGE", "CENTERSTORIES")
                photopath = Replace(photopath, "PROCESSEDIMAGE", "CENTERSTORIES")
                ' photoinfo is matched by path alone. The date window is passed only to
                ' getphotohead to compute the status.
                sql = "Select deskcode,dbo.getphotohead(filepath,'" + datefrom + "','" + enddate + "','" + usercentercode + "') as Status,filepath from photoinfo where filepath='" + Replace(photopath, "'", "''") + "'"
                sql = convertquery.changequery(sql)
                ds1 = conn.getqueryresult(sql)
                ' A picture with no photoinfo row gets every pull-back entry hidden.
                If ds1.Tables(0).Rows.Count > 0 Then
                    status1 = ds1.Tables(0).Rows(0).ItemArray(1).ToString
                Else
                    PicturePullbackToolStripMenuItem.Visible = False
                    TSMenuPicPullCDNew.Visible = False
                    TSMenuPullCDModify.Visible = False
                    TSMenuPullCDOrignal.Visible = False
                    pbxPreview.ContextMenuStrip = ContextMenuStrip2
                    Exit Sub
                End If
                ' The menu is changed only when the picture's deskcode equals deskcod.
                If ds1.Tables(0).Rows(0).ItemArray(0).ToString = deskcod Then
                    If status1.ToLower = "assigned" Then
                        ' The cutoff is the most recent 04:00. At 02:30 on the 10th, AddHours(-4)
                        ' gives 22:30 on the 9th, so the cutoff is the 9th at 04:00. At 09:00 on
                        ' the 10th, it is the 10th at 04:00.
                        sql = "select storycode from storypictures where path='" + Replace(photopath, "'", "''") + "' and currentdate>'" + Date.Now.AddHours(-4).ToString("yyyy/MM/dd 04:00:00") + "'"
                        sql = convertquery.changequery(sql)
                        ds = conn.getqueryresult(sql)
                        ' Pull-back is offered only for an assigned picture with no story code
                        ' attached since the cutoff. The three CD entries stay hidden in every
                        ' branch.
                        If ds.Tables(0).Rows.Count = 0 OrElse ds.Tables(0).Rows(0).Item("storycode").ToString = "" Then
                            PicturePullbackToolStripMenuItem.Visible = True
                            TSMenuPicPullCDNew.Visible = False
                            TSMenuPullCDModify.Visible = False
                            TSMenuPullCDOrignal.Visible = False
                            pbxPreview.ContextMenuStrip = ContextMenuStrip2
                        Else
                            PicturePullbackToolStripMenuItem.Visible = False
                            TSMenuPicPullCDNew.Visible = False
                            TSMenuPullCDModify.Visible = False
                            TSMenuPullCDOrignal.Visible = False
                            pbxPreview.ContextMenuStrip = ContextMenuStrip2
                        End If
                    Else
                        PicturePullbackToolStripMenuItem.Visible = False
                        TSMenuPicPullCDNew.Visible = False
                        TSMenuPullCDModify.Visible = False
                        TSMenuPullCDOrignal.Visible = False
                        pbxPreview.ContextMenuStrip = ContextMenuStrip2
                    End If
                End If
                ds1.Dispose()
            End If
        Catch ex As Exception
            MsgBox("pbxPreview_MouseDown :" + ex.Message)
            getfunction.createLogFile("pbxPreview_MouseDown :" + ex.Message)
        End Try
    End Sub
    Private Sub PullBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PullBack.Click
        Dim Checking As String
        Dim c As Integer = 0
        Try
            ' Each ticked row (checkbox column 0) is handled on its own, so one click can pull
            ' back several pictures.
            For i As Integer = 0 To DataGridViewPicture.Rows.Count - 1
                If DataGridViewPicture.Rows(i).Cells(0).Value Then
                    Dim datetemp As String
                    datetemp = CDate(DataGridViewPicture.Rows(i).Cells(3).Value).ToString("yyyy/MM/dd HH:mm:ss")
                    ' Rows dated before the window start are skipped. This is a string comparison
                    ' and relies on the same zero-padded format on both sides.
                    If datetemp < getfunction.fromdate() Then
                        Continue For
                    End If
                    Dim status1 As String
                    status1 = DataGridViewPicture.Rows(i).Cells(4).Value
                    ' Only the first word of the status is kept, so "Assigned to X" becomes
                    ' "Assigned". A status with a leading space fails the > 0 test and is trimmed
                    ' instead.
                    If status1.IndexOf(" ") > 0 Then
                        status1 = status1.Substring(0, status1.ToString.IndexOf(" "))
                    Else
                        status1 = status1.Trim()
                    End If
                    Dim deskcodeTemp As String
                    deskcodeTemp = DataGridViewPicture.Rows(i).Cells(9).Value
                    ' A row is pulled back only when it sits on deskcod and its first status word
                    ' is "assigned". Each success is logged and counted.
                    If deskcodeTemp = deskcod Then
                        If status1.ToLower = "assigned" Then
                            Dim photopath As String
                            photopath = DataGridViewPicture.Rows(i).Cells("filepath").Value
                            getfunction.picturePullBack(photopath)
                            Dim caplog As String
                            caplog = "-> Image pull back by " + EmployeeName + " at :" + Now.ToLongTimeString
                            getfunction.photolog(photopath, caplog)
                            c += 1
                        End If
                    End If
                End If
            Next
            ' The grid is reloaded only when at least one picture was pulled back. Otherwise the
            ' user is told the selection was not valid.
            If c > 0 Then
                fillpictures("")
            Else
                MsgBox("Select a valid picture to pull back", MsgBoxStyle.Information, "Galvevo")
            End If
        Catch ex As Exception
            MsgBox("PullBack_Click :" + ex.Message)
            getfunction.createLogFile("PullBack_Click :" + ex.Message)
        End Try
    End Sub
    Private Sub Transfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Transfer.Click
        Try
            ' transfarimagepath is reset and then filled with one "©path~status" entry per
            ' eligible row. For example, two rows give "©pathA~statusA©pathB~statusB".
            transfarimagepath = ""
            For i As Integer = 0 To DataGridViewPicture.Rows.Count - 1
                If DataGridViewPicture.Rows(i).Cells(0).Value Then
                    Dim datetemp As String
                    datetemp = CDate(DataGridViewPicture.Rows(i).Cells(3).Value).ToString("yyyy/MM/dd HH:mm:ss")
                    If datetemp < getfunction.fromdate() Then
                        Continue For
                    End If
                    Dim status As String
                    status = DataGridViewPicture.Rows(i).Cells(4).Value
                    Dim deskcodeTemp As String
                    deskcodeTemp = DataGridViewPicture.Rows(i).Cells(9).Value
                    If deskcodeTemp = deskcod Then
                        ' Here the full status text is compared, not its first word. Rows on
                        ' deskcod that are assigned or attached are left out of the transfer.
                        If status.ToLower = "assigned" Or status.ToLower = "attached" Then
                            Continue For
                        Else
                            transfarimagepath = transfarimagepath + "©" & DataGridViewPicture.Rows(i).Cells("filepath").Value
                            transfarimagepath = transfarimagepath + "~" & DataGridViewPicture.Rows(i).Cells("Status").Value
                        End If
                    End If
                End If
            Next
            ' frmSelectdesk is shown only when at least one entry was collected. It is forced on
            ' top so it stays above this form.
            If transfarimagepath <> "" Then
                frmSelectdesk.Show()
                frmSelectdesk.TopMost = True
            Else
                MsgBox("Select a valid picture to transfer", MsgBoxStyle.Exclamation, "Galvevo")
            End If
            ' The grid reload runs right after Show, whichever branch was taken.
            fillpictures("")

        Catch ex As Exception
            MsgBox("Transfer_Click :" + ex.Message)
            getfunction.createLogFile("Transfer_Click :" + ex.Message)
        End Try
    End Sub
    Private Sub Scaner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Scaner.Click
        Try
            ' A target column must be chosen before anything is sent, because each picture is
            ' passed to toScanner with that column.
            If comcolunm.Text = "" Then
                MsgBox("Select column first", MsgBoxStyle.Information, "Galvevo")
                Exit Sub
            End If
            ' The caption lookup window is taken once, with inclusive bounds. The row-date filter
            ' below calls fromdate() again for each row.
            Dim formdate As String = getfunction.fromdate()
            Dim todate As String = getfunction.dateend()
            For i As Integer = 0 To DataGridViewPicture.Rows.Count - 1
                If DataGridViewPicture.Rows(i).Cells(0).Value Then
                    Dim dateTemp As String = CDate(DataGridViewPicture.Rows(i).Cells(3).Value).ToString("yyyy/MM/dd HH:mm:ss")
                    If dateTemp < getfunction.fromdate() Then
                        Continue For
                    End If
                    Dim status As String = DataGridViewPicture.Rows(i).Cells(4).Value
                    If status.IndexOf(" ") > 0 Then
                        status = status.Substring(0, status.ToString.IndexOf(" "))
                    Else
                        status = status.Trim()
                    End If

                    Dim deskcodeTemp As String = DataGridViewPicture.Rows(i).Cells(9).Value
                    If deskcodeTemp = deskcod Then
                        ' Only pictures on deskcod whose first status word is not assigned,
                        ' attached or scanned are sent. This keeps a picture from being sent
                        ' twice.
                        If status.ToLower <> "assigned" And status.ToLower <> "attached" And _
                            status.ToLower <> "scanned" Then
                            Dim filepath As String = DataGridViewPicture.Rows(i).Cells("filepath").Value
                            Dim captiontemp As String
                            Dim Sql As String = "select caption from photoinfo where filepath='" + Replace(filepath, "'", "''") + "' and photodate>='" + formdate + "' and photodate<='" + todate + "'"
                            Sql = convertquery.changequery(Sql)
                            ds = conn.getqueryresult(Sql)
                            ' The current caption goes to the scanner with the picture, and an
                            ' empty string is used when photoinfo has no row in the window.
                            If ds.Tables(0).Rows.Count > 0 Then
                                captiontemp = ds.Tables(0).Rows(0).Item(0).ToString
                            Else
                                captiontemp = ""
                            End If

                            getfunction.toScanner(filepath, captiontemp, "none", comcolunm.Text)
                            Dim caplog As String
                            caplog = "-> Image assigned by " + EmployeeName + " at :" + Now.ToLongTimeString
                            getfunction.photolog(filepath, caplog)
                        End If
                    End If
                End If
            Next
            ' The column choice is cleared so the next batch needs a new selection. The grid is
            ' then reloaded to show the new statuses.
            comcolunm.Text = ""
            fillpictures("")
        Catch ex As Exception
            MsgBox("Scaner_Click :" + ex.Message)
            getfunction.createLogFile("Scaner_Click :" + ex.Message)
        End Try
    End Sub

End Class
