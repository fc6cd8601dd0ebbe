' Handles the desk form's date pickers, its picture preview and caption editing. Three
' ValueChanged handlers keep the story range and the picture range in order and under a day limit,
' and they reset the pickers when a change breaks a rule. Setting a picker value inside a handler
' raises that picker's handler again, so each reset lands on values that pass the checks. The
' picture range feeds pbxPreview_DoubleClick, which reads the photo's status from photoinfo before
' handing the photo to frmtoscanner. Btn_Ccaption_Click opens caption editing, and
' Btn_cap_save_Click follows it to store the new caption and record the old one in photoversion.
Imports System.IO
Imports System.Data
Imports System.Drawing
Partial Public Class Deskinchargeform
    Inherits System.Windows.Forms.Form

#Region "picturerange"

    ''' <summary>
    ''' Checks the story date range whenever the end date changes. The upper limit and the messages
    ''' depend on cavarcode, and a rejected range is reset to yesterday through today.
    ''' </summary>
    Private Sub DTPtodate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DTPtodate.ValueChanged

        Try
            ' The limit and the reset depend on cavarcode. Arc_Bas caps the to date at today and
            ' resets to yesterday through today, while every other code resets to today through
            ' tomorrow.
            If cavarcode = "Arc_Bas" Then
                ' Format returns text built from dformat1 and definetime, and the comparison turns
                ' it back into a date, so a to date equal to that moment of today passes.
                If (DTPtodate.Value > Format(Date.Today, dformat1 & definetime)) Then

                    MsgBox("Date cann't be greater then today's date", MsgBoxStyle.Critical, "Galvevo")
                    DTPtodate.Enabled = False
                    DTPfromdate.Enabled = False
                    ' The from date is reset first and the to date is then set from it, so the
                    ' range always comes out as one day. For example, from yesterday to today.
                    DTPfromdate.Value = Format(Date.Today.AddDays(-1), dformat1 & definetime)
                    ' Setting DTPtodate.Value raises this handler again, and the reset pair passes
                    ' both checks, so the second run changes nothing.
                    DTPtodate.Value = DTPfromdate.Value.AddDays(1)
                    DTPtodate.Enabled = True
                    DTPfromdate.Enabled = True

                ElseIf DTPfromdate.Value > DTPtodate.Value Then

                    MsgBox("Fromdate cann't be greater then Todate", MsgBoxStyle.Critical, "Galvevo")
                    DTPtodate.Enabled = False
                    DTPfromdate.Enabled = False
                    DTPfromdate.Value = Format(Date.Today.AddDays(-1), dformat1 & definetime)
                    DTPtodate.Value = DTPfromdate.Value.AddDays(1)
                    DTPtodate.Enabled = True
                    DTPfromdate.Enabled = True


                End If

            ElseIf cavarcode = "App_bas" Then
                ' When the to date is past today, this branch leaves the pickers as they are and
                ' ends. The order check below runs only for to dates up to today.
                If (DTPtodate.Value > Format(Date.Today, dformat1 & definetime)) Then
                ElseIf DTPfromdate.Value > DTPtodate.Value Then
                    MsgBox("Start date cann't be greater then end date", MsgBoxStyle.Critical, "Galvevo")
                    DTPtodate.Enabled = False
                    DTPfromdate.Enabled = False
                    DTPfromdate.Value = Format(Date.Today, dformat1 & definetime)
                    DTPtodate.Value = DTPfromdate.Value.AddDays(1)
                    DTPtodate.Enabled = True
                    DTPfromdate.Enabled = True

                End If

            ElseIf cavarcode = "My_Bas" Then

                ' My_Bas lets the to date reach tomorrow. Beyond that, this branch also leaves the
                ' pickers unchanged.
                If (DTPtodate.Value > Format(Date.Today.AddDays(+1), dformat1 & definetime)) Then

                ElseIf DTPfromdate.Value > DTPtodate.Value Then
                    MsgBox("Start date cann't be greater then end date", MsgBoxStyle.Critical, "Galvevo")
                    DTPtodate.Enabled = False
                    DTPfromdate.Enabled = False
                    DTPfromdate.Value = Format(Date.Today, dformat1 & definetime)
                    DTPtodate.Value = DTPfromdate.Value.AddDays(1)
                    DTPtodate.Enabled = True
                    DTPfromdate.Enabled = True

                End If

            Else
                ' Any other code caps the to date at tomorrow, and on either rule it resets the
                ' range to today through tomorrow.
                If (DTPtodate.Value > Format(Date.Today.AddDays(+1), dformat1 & definetime)) Then
                    MsgBox("Date cann't be greater then today's date", MsgBoxStyle.Critical, "Galvevo")
                    DTPtodate.Enabled = False
                    DTPfromdate.Enabled = False
                    DTPfromdate.Value = Format(Date.Today, dformat1 & definetime)
                    DTPtodate.Value = DTPfromdate.Value.AddDays(1)
                    DTPtodate.Enabled = True
                    DTPfromdate.Enabled = True

                ElseIf DTPfromdate.Value > DTPtodate.Value Then

                    MsgBox("Start date cann't be greater then end date", MsgBoxStyle.Critical, "Galvevo")
                    DTPtodate.Enabled = False
                    DTPfromdate.Enabled = False
                    DTPfromdate.Value = Format(Date.Today, dformat1 & definetime)
                    DTPtodate.Value = DTPfromdate.Value.AddDays(1)
                    DTPtodate.Enabled = True
                    DTPfromdate.Enabled = True

                End If

            End If

        Catch ex As Exception
            ' Each handler in this file shows the error and also writes it through
            ' getfunction.createLogFile. The pickers keep whatever values they had when the error
            ' arose.
            MsgBox("DTPtodate_ValueChanged," & ex.Message)
            getfunction.createLogFile("DTPtodate_ValueChanged :" & ex.Message)
        End Try

    End Sub

    Private Sub DTPpicturefromdate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DTPpicturefromdate.ValueChanged

        Try

            ' The picture range start may be at most today, while DTPpicturetodate_ValueChanged
            ' lets the end reach tomorrow.
            If DTPpicturefromdate.Value > Format(Date.Today, dformat1 & definetime) Then
                MsgBox("DTPpicturefromdate_Date cann't be greater then today's date", MsgBoxStyle.Critical, "Galvevo")

                DTPpicturefromdate.Value = Format(Date.Today, dformat1 & definetime)
            ElseIf DTPpicturefromdate.Value > DTPpicturetodate.Value Then
                MsgBox("Start date cann't be greater then end date", MsgBoxStyle.Critical, "Galvevo")

                ' After both resets the pair is today and tomorrow. Tomorrow is exactly the end
                ' handler's limit and the start is not after it, so the handlers raised by these
                ' assignments accept the pair.
                DTPpicturefromdate.Value = Format(Date.Today, dformat1 & definetime)
                DTPpicturetodate.Value = Format(Date.Today.AddDays(1), dformat1 & definetime)

            End If
        Catch ex As Exception
            MsgBox("DTPpicturefromdate_ValueChanged," & ex.Message)
            getfunction.createLogFile("DTPpicturefromdate_ValueChanged :" & ex.Message)
        End Try
    End Sub

    Private Sub DTPpicturetodate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DTPpicturetodate.ValueChanged
        Try
            ' Only the end is reset here. The order check relies on
            ' DTPpicturefromdate_ValueChanged having kept the start at or before today.
            If DTPpicturetodate.Value > Format(Date.Today.AddDays(+1), dformat1 & definetime) Then
                MsgBox("DTPpicturetodate_Date cann't be greater then today's date", MsgBoxStyle.Critical, "Galvevo")

                DTPpicturetodate.Value = Format(Date.Today.AddDays(+1), dformat1 & definetime)
            ElseIf DTPpicturefromdate.Value > DTPpicturetodate.Value Then
                MsgBox("Start date cann't be greater then end date", MsgBoxStyle.Critical, "Galvevo")

                ' Moving the end to tomorrow restores the order whenever the start is at most
                ' today, which the start handler enforces.
                DTPpicturetodate.Value = Format(Date.Today.AddDays(+1), dformat1 & definetime)

            End If
        Catch ex As Exception
            MsgBox("DTPpicturetodate_ValueChanged," & ex.Message)
            getfunction.createLogFile("DTPpicturetodate_ValueChanged :" & ex.Message)
        End Try
    End Sub
#End Region
#Region "storylog"


    Private Sub ToolStripbuttonevent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripbuttonevent.Click

        Try
            ' Shows the EventViewer form, and no state is passed to it here.
            EventViewer.Show()
        Catch ex As Exception
            MsgBox("ToolStripbuttonevent_Click," & ex.Message)
            getfunction.createLogFile("ToolStripbuttonevent_Click :" & ex.Message)
        End Try
    End Sub
#End Region
#Region "Upsideclickoption"

    Private Sub StoryLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StoryLogToolStripMenuItem.Click
        Try
            ' Closing a visible instance first makes Show open it anew, rather than only bringing
            ' the open window forward.
            If frmstorylog.Visible Then frmstorylog.Close()
            frmstorylog.Show()
        Catch ex As Exception
            MsgBox("StoryLogToolStripMenuItem_Click," & ex.Message)
            getfunction.createLogFile("StoryLogToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub
#End Region
#Region "browsepic"

    Private Sub Browse1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Browse1.Click

        Try
            Dim theDialog As OpenFileDialog = New OpenFileDialog()
            theDialog.DefaultExt = ".jpg"

            theDialog.AddExtension = True
            ' With Multiselect on, FileNames can hold several paths. All of them go into filenm,
            ' which is filled before frmpicinfo opens.
            theDialog.Multiselect = True

            Dim result As Windows.Forms.DialogResult

            result = theDialog.ShowDialog()
            If result <> "2" Then ' 2 for cancel
                filenm = theDialog.FileNames
                frmpicinfo.Show()
            End If
        Catch ex As Exception
            MsgBox("Browse1_Click :" & ex.Message)
            getfunction.createLogFile("Browse1_Click :" & ex.Message)
        End Try
    End Sub
#End Region
#Region "storyeditor"

    Private Sub StoryEditorToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StoryEditorToolStripMenuItem.Click
        Dim str As String
        Try

            ' mrow is the grid row the menu acts on, and both the story code and its languagecode
            ' come from that row.
            storycode = getfunction.getgridval(DataGridViewStory, "Storycode", CInt(mrow))
            ' The font name is looked up in language.xml under the startup folder by matching the
            ' row's languagecode.
            Sel_story_font = getdtafromxml1(Application.StartupPath & filepathspretor & "language.xml", "fontname", "languagecode", getfunction.getgridval(DataGridViewStory, "languagecode", CInt(mrow)))
            str = "-> " + EmployeeName + " Open story at " + Now.ToLongTimeString + vbCrLf
            ' The open is logged against the story before the editor is shown, so the entry exists
            ' even if showing the editor fails.
            getfunction.Storylog(storycode, str)
            editor.Show()
        Catch ex As Exception
            MsgBox("StoryEditorToolStripMenuItem_Click :" & ex.Message)
            getfunction.createLogFile("StoryEditorToolStripMenuItem_Click :" & ex.Message)
        End Try


    End Sub
#End Region

#Region "Copysave"

    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Try

        Catch ex As Exception
            MsgBox("Timer2_Tick," & ex.Message)
            getfunction.createLogFile("Timer2_Tick :" & ex.Message)
        End Try
    End Sub

#End Region

    Private Sub pbxPreview_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxPreview.DoubleClick
        Dim ds1 As New DataSet
        Dim status As String
        Dim test As String
        ' The picture range bounds are written as yyyy/MM/dd in the invariant culture with
        ' definetime appended. They are stored in the shared datefrom and enddate fields.
        datefrom = DTPpicturefromdate.Value.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) & definetime
        enddate = DTPpicturetodate.Value.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) & definetime
        Dim RootPath As String
        Dim imgpath As String
        Dim photodate As String
        Dim qry As String
        Dim RecUserName As String
        Dim height As String
        Dim width As String
        Dim imagename As String

        Try

            ' The preview's Tag holds the image path. An empty Tag means no picture is shown, so
            ' nothing happens.
            imgpath = pbxPreview.Tag

            If imgpath = "" Then
                Exit Sub
            End If

            RootPath = imgpath
            ' photoinfo is matched on the CENTERSTORIES form of the path, so each image folder
            ' name is mapped to it. For example, ...\PICTURES\LARGE\a.jpg becomes
            ' ...\CENTERSTORIES\a.jpg.
            RootPath = Replace(RootPath, "PICTURES\LARGE", "CENTERSTORIES")
            ' SEMIPROCESSEDIMAGE must be replaced before PROCESSEDIMAGE, which is part of it. In
            ' the other order, SEMIPROCESSEDIMAGE would become SEMICENTERSTORIES.
            RootPath = Replace(RootPath, "SEMIPROCESSEDIMAGE", "CENTERSTORIES")
            RootPath = Replace(RootPath, "PROCESSEDIMAGE", "CENTERSTORIES")

            'Check Picture Status
            qry = "Select getphotohead(filepath,'" & datefrom & "','" & enddate & "','" & usercentercode & "') as Status,deskcode,photodate from photoinfo where filepath='" & Replace(RootPath, "'", "''") & "'" _
                & "and photodate>='" & datefrom & "' and photodate<='" & enddate & "'"

            ' Both date bounds are inclusive, as in the grid query, so a listed photo matches.
            qry = convertquery.changequery(qry)

            ds1 = conn.getqueryresult(qry)

            ' With no matching row the handler ends without a message.
            If ds1.Tables(0).Rows.Count = 0 Then Exit Sub
            ' Columns are read by position: 0 is the getphotohead status, 1 the deskcode and 2 the
            ' photodate.
            status = ds1.Tables(0).Rows(0).ItemArray(0).ToString()
            RecUserName = ds1.Tables(0).Rows(0).Item(1).ToString()
            ' photodate is rewritten as year-first text, so the string comparison below follows
            ' date order.
            photodate = CDate(ds1.Tables(0).Rows(0).Item(2).ToString()).ToString("yyyy/MM/dd HH:mm:ss")

            'Date Validation For Pictures
            If photodate < getfunction.fromdate() Then
                ' Pictures dated before getfunction.fromdate() are ignored without a message.
                Exit Sub
            End If

            ' Only the first word of the status decides. IndexOf must be above 0, so "Assigned to
            ' desk" gives "Assigned", while " attached" has its space at index 0 and is trimmed
            ' whole to "attached".
            If status.IndexOf(" ") > 0 Then
                test = status.Substring(0, status.ToString.IndexOf(" "))
            Else
                test = status.Trim()
            End If

            ' The send is refused when the picture is assigned or attached, or when its deskcode
            ' differs from this desk's deskcod. Case is ignored only for the status words.
            If test.ToLower = "assigned" Or test.ToLower = "attached" Or Not RecUserName = deskcod Then
                MsgBox("This picture is already assigned kinldy pull the picture and send again", MsgBoxStyle.Information, "Galvevo")
                Exit Sub
            End If


            ds1.Dispose()
            ' Width and height are joined to the path with ~ in the Tag. For example, an 800 by
            ' 600 image gives path~800~600.
            width = pbxPreview.Image.Width
            height = pbxPreview.Image.Height

            imagename = Path.GetFileName(changepath.pathchnage(imgpath))

            frmtoscanner.Text = imagename
            frmtoscanner.PB_image.Tag = imgpath & "~" & width & "~" & height

            ' The caption is copied across before Show, and the image loads asynchronously
            ' afterwards, so the form can appear before the picture does.
            frmtoscanner.RTBCaption.Text = txtcaption.Text
            frmtoscanner.Show()
            frmtoscanner.PB_image.LoadAsync(changepath.pathchnage(changepath.Add_ServerName(imgpath)))

        Catch ex As Exception
            MsgBox("pbxPreview_DoubleClick :" & ex.Message)
            getfunction.createLogFile("pbxPreview_DoubleClick :" & ex.Message)
        End Try
    End Sub

    Private Sub Btn_Ccaption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ccaption.Click

        Try
            ' Editing needs a previewed picture, which is shown by a non-empty pbxPreview Tag.
            If pbxPreview.Tag <> "" Then


                txtcaption.ReadOnly = False
                txtcaption.Focus()

                ' txtchangecaption takes a copy of the current caption, in the caption box's font
                ' at 11 points, before txtcaption is overwritten below.
                txtchangecaption.Visible = True
                txtchangecaption.Text = txtcaption.Text
                txtchangecaption.Font = New Font(txtcaption.Font.Name, 11, FontStyle.Regular)
                txtchangecaption.Width = txtcaption.Width
                comfontchange.Visible = True
                Btn_cap_save.Visible = True
                txtchangecaption.BackColor = lightcolor
                txtcaption.BackColor = Color.White

                ' The caption box is written, and then the four characters from index 0 are
                ' selected and replaced with nothing. The old caption is no longer in txtcaption,
                ' and its copy stays in txtchangecaption.
                txtcaption.Text = "ક્કक"
                txtcaption.SelectionStart = 0
                txtcaption.SelectionLength = 4
                txtcaption.SelectedText = ""
                ' Btn_cap_save_Click looks up this description in the language table to choose the
                ' new languagecode.
                comfontchange.Text = "Bengali"
            Else
                MsgBox("Select an image first", MsgBoxStyle.MsgBoxHelp, "Galvevo")
            End If

        Catch ex As Exception
            MsgBox("Btn_Ccaption_Click :" & ex.Message)
            getfunction.createLogFile("Btn_Ccaption_Click :" & ex.Message)
        End Try

    End Sub

    Private Sub Btn_cap_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_cap_save.Click

        Try

            Dim RootPath As String
            Dim Img_path As String
            Dim qry As String
            Dim matchpath As String
            Dim dtfrom As String
            Dim dtend As String
            Dim Previouscaption As String
            Dim Previous_Langcode As Integer
            Dim Previous_Convert_Langcode As String
            Dim source As String
            Dim sql As String
            Dim str As String
            Dim maxversion As Integer


            Img_path = pbxPreview.Tag
            ' startingdate and endingdate bound the photo here with both ends excluded, unlike the
            ' inclusive preview query.
            dtfrom = startingdate()
            dtend = endingdate()

            RootPath = Img_path
            ' This is the same folder mapping as in pbxPreview_DoubleClick, and the replace order
            ' matters for the same reason.
            RootPath = Replace(RootPath, "PICTURES\LARGE", "CENTERSTORIES")
            RootPath = Replace(RootPath, "SEMIPROCESSEDIMAGE", "CENTERSTORIES")
            RootPath = Replace(RootPath, "PROCESSEDIMAGE", "CENTERSTORIES")

            matchpath = ""

            ' isnull gives languagecode 1 to rows without one. Only the first matching row
            ' supplies the previous caption and code.
            qry = "Select caption,CONVERT(VARCHAR(10),isnull(languagecode,'1')) as languagecode from photoinfo where filepath='" & Replace(RootPath, "'", "''") & "' and photodate >'" & dtfrom & "' and photodate <'" & dtend & "'"
            qry = convertquery.changequery(qry)

            ' ds is a form-level field, not a local, so this handler replaces whatever it held.
            ds = conn.getqueryresult(qry)

            If ds.Tables(0).Rows.Count > 0 Then
                Previouscaption = ds.Tables(0).Rows(0).Item(0).ToString()
                Previous_Langcode = Convert.ToInt16(ds.Tables(0).Rows(0).Item(1))
            End If

            ds.Clear()
            ds.Dispose()

            sql = "Select * from language where description='" & Replace(comfontchange.Text, "'", "''") & "'"

            ds = conn.getqueryresult(sql)
            If ds.Tables(0).Rows.Count > 0 Then
                Previous_Convert_Langcode = ds.Tables(0).Rows(0)("languagecode").ToString
            Else
                ' A description not found in the language table falls back to language code 5.
                Previous_Convert_Langcode = 5
            End If

            txtchangecaption.Visible = False
            txtchangecaption.BackColor = Color.White
            txtcaption.BackColor = lightcolor
            comfontchange.Visible = False

            source = txtcaption.Text
            source = Replace(source, "'", "''")
            ' Every photoinfo row for this path inside the range gets the new caption and code,
            ' not only the first row read above.
            qry = "Update photoinfo set caption='" & source & "',languagecode='" & Previous_Convert_Langcode & "' where filepath='" & Replace(RootPath, "'", "''") & "' and photodate >'" & dtfrom & "' and photodate <'" & dtend & "'"
            conn.executenonquery1(qry)


            'photo caption version history
            qry = "select max(version) from photoversion where photopath='" & Replace(RootPath, "'", "''") & "'"
            qry = convertquery.changequery(qry)

            ds = conn.getqueryresult(qry)

            ' A missing row, or a NULL max read as empty text, starts the history at version 1.
            ' Otherwise the history continues, so a max of 3 gives 4.
            If ds.Tables(0).Rows.Count = 0 Or ds.Tables(0).Rows(0).Item(0).ToString = "" Then
                maxversion = 1
            Else
                maxversion = CInt(ds.Tables(0).Rows(0).Item(0)) + 1

            End If

            Previouscaption = Replace(Previouscaption, "'", "''")
            ' A photo with no earlier caption is stored with an empty caption.
            If Previouscaption = Nothing Then
                Previouscaption = ""
            End If

            ' The history row keeps the old caption and the old languagecode, while the new
            ' caption lives only in photoinfo.
            qry = "insert into photoversion(photopath,caption,version,Action_by,languagecode) values('" + Replace(RootPath, "'", "''") + "','" + Previouscaption + "','" & maxversion.ToString & "','" & Empcode & "','" & Previous_Langcode & "')"
            conn.executenonquery1(qry)

            txtcaption.ReadOnly = True
            Btn_cap_save.Visible = False

            str = "-> Picture caption has changed by : " + EmployeeName + " at :" + Now.ToLongTimeString

            ' The log entry is written against the CENTERSTORIES path, the same key used in
            ' photoinfo and photoversion.
            getfunction.photolog(RootPath, str)

        Catch ex As Exception
            MsgBox("Btn_cap_save_Click :" & ex.Message)
            getfunction.createLogFile("Btn_cap_save_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub btn_history_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_history.Click
        Try
            If pbxPreview.Tag <> "" Then
                ' The title shows only the file name, while the full preview Tag goes to
                ' Lab_cap.Tag for the history form.
                Dim photoname As String = Path.GetFileName(changepath.pathchnage(pbxPreview.Tag))
                Frm_photohistory.Text = "History of photo: " & photoname & ""
                Frm_photohistory.Lab_cap.Tag = pbxPreview.Tag
                Frm_photohistory.Show()
            End If
        Catch ex As Exception
            MsgBox("btn_history_Click :" & ex.Message)
            getfunction.createLogFile("btn_history_Click :" & ex.Message)
        End Try
    End Sub


End Class
