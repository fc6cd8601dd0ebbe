' Shows page previews for a printing center, edition and date, and lists the stories placed on a
' chosen page. Load fills cmbcenter; picking a center fills cmbedition; picking an edition or
' changing the date runs addpage, which rebuilds the thumbnail column in Panelpage. Each
' thumbnail's Tag carries "thumbnailpath~pageno". pb_click splits that Tag to load the full page
' into pbpage and to query that page's stories into DGstory, and a grid click then shows one
' story's text and picture. addpage sets editioncode and pb_click sets pagepath, so a page must be
' clicked before the story query or the download can use them.
Imports System.Data.SqlClient
Imports System.IO
Public Class frmpagepreview
    Private arrpb As New ArrayList
    ''' <summary>
    ''' pagepath holds the full-size page file chosen in pb_click; Btndownload_Click copies that
    ''' file.
    ''' </summary>
    Private query, pagepath, connstring, centercode As String
    ''' <summary>
    ''' True after zoom in and false after zoom out; it gates the hand cursor and dragging of
    ''' pbpage.
    ''' </summary>
    Private moveimg As Boolean
    Dim dss, dss1 As New DataSet
    ''' <summary>
    ''' Story flow-time window built by pb_click; each bound sits at 4:00 on its day.
    ''' </summary>
    Private fromdate, todate As Date
    ''' <summary>
    ''' Set by addpage from the edition text and read by pb_click's story query, so it is 0 until an
    ''' edition has been looked up.
    ''' </summary>
    Private editioncode As Integer
    Private pbval As String = ""
    ''' <summary>
    ''' Point inside pbpage where the left button went down; MouseMove shifts the box by the
    ''' distance from it.
    ''' </summary>
    Dim startcode As Point
    Dim conn1 As New Class1

    Private Sub frmpagepreview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Sets the base layout and keeps the download and zoom buttons hidden until a page is
            ' shown.
            Call panelresize()
            centercode = configurationAppSettings.GetValue("centercode", GetType(String))
            cmbcenter.Items.Clear()
            cmbedition.Items.Clear()
            Dim str() As String
            Dim uid As String
            ' When this permission has a row, its criteria are a "~"-separated list of center
            ' codes, and each code that is a printing center adds one description; with no row,
            ' only the user's own center is offered.
            query = "select criteria from userpermissions where permissioncode='Eg' and employeecode='" & Empcode & "'"
            dss = conn.getqueryresult(query)
            If dss.Tables(0).Rows.Count > 0 Then
                uid = dss.Tables(0).Rows(0).Item(0)
                ' Example: criteria "A~B" splits into two codes and runs two center lookups.
                str = Split(uid, "~")
                For i As Integer = 0 To UBound(str)
                    query = "select description from centers where isprintingcenter='1' and centercode='" & str(i) & "'"
                    dss1 = conn.getqueryresult(query)
                    If dss1.Tables(0).Rows.Count > 0 Then
                        cmbcenter.Items.Add(dss1.Tables(0).Rows(0).Item(0))
                    End If
                    dss1.Clear()
                Next
            Else
                dss.Clear()
                query = "select description from centers where isprintingcenter='1' and centercode='" & usercentercode & "'"
                dss = conn.getqueryresult(query)
                If dss.Tables(0).Rows.Count > 0 Then
                    cmbcenter.Items.Add(dss.Tables(0).Rows(0).Item(0))
                End If
                dss.Clear()
            End If
        Catch ex As Exception
            MsgBox("frmpagepreview_Load" & ex.Message)
            getfunction.createLogFile("frmpagepreview_Load :" & ex.Message)
        End Try
    End Sub

    Private Sub dtpeddate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpeddate.ValueChanged
        Try
            ' Only rebuilds once an edition is chosen, because addpage finds editioncode from the
            ' edition text and reads row 0.
            If cmbedition.Text <> "" Then
                Call addpage()
            End If
        Catch ex As Exception
            MsgBox("dtpeddate_ValueChanged" & ex.Message)
            getfunction.createLogFile("frmpagepreview_dtpeddate_ValueChanged :" & ex.Message)
        End Try
    End Sub
    Private Sub cmbcenter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcenter.SelectedIndexChanged
        Try
            cmbedition.Items.Clear()
            ' Both centercode conditions must hold, so editions are listed only when the chosen
            ' center's code equals usercentercode.
            query = "select description from editions where centercode=(select centercode from centers where description='" & Replace(Convert.ToString(cmbcenter.SelectedItem), "'", "''") & "') and centercode='" & usercentercode & "' and publicationcode='" & publicationcode & "'"
            Dim dss2 As DataSet
            dss2 = conn.getqueryresult(query)
            If dss2.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To dss2.Tables(0).Rows.Count - 1
                    cmbedition.Items.Add(dss2.Tables(0).Rows(i).Item(0))
                Next
            End If
            dss2.Clear()
        Catch ex As Exception
            MsgBox("cmbcenter_SelectedIndexChanged" & ex.Message)
            getfunction.createLogFile("frmpagepreview_cmbcenter_SelectedIndexChanged :" & ex.Message)
        End Try
    End Sub
    Private Sub cmbedition_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbedition.SelectedIndexChanged
        Try
            Call addpage()
        Catch ex As Exception
            MsgBox("cmbedition_SelectedIndexChanged" & ex.Message)
            getfunction.createLogFile("frmpagepreview_cmbedition_SelectedIndexChanged :" & ex.Message)
        End Try
    End Sub
    Private Sub Btngo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btngo.Click
        Try
            Panelpage.Visible = True
            SCmaindata.Visible = True
            Btndownload.Visible = True
            ' panelresize hides Btndownload and the zoom buttons again, so they appear only after
            ' a thumbnail is clicked.
            panelresize()
        Catch ex As Exception
            MsgBox("Btngo_Click" & ex.Message)
            getfunction.createLogFile("frmpagepreview_Btngo_Click :" & ex.Message)
        End Try
    End Sub
    Private Sub pb_click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim dss3 As New DataSet
            Dim strsource() As String
            Dim strpagepath As String
            Dim strdest() As String
            pbstyimage.Visible = False
            Btndownload.Visible = True
            zoomin.Visible = True
            zoomout.Visible = True
            Dim tgempl, pgno As String
            Dim t As Date = Now()
            ' Story days run from 4:00 to 4:00, chosen by the current clock rather than the picked
            ' date. Example: picked date the 10th at 02:30 gives the 9th 4:00 to the 10th 4:00; at
            ' 09:00 it gives the 10th 4:00 to the 11th 4:00.
            If t.Hour > 4 Then
                todate = dtpeddate.Value.AddDays(1)
                fromdate = dtpeddate.Value
            Else
                todate = dtpeddate.Value
                fromdate = dtpeddate.Value.AddDays(-1)
            End If
            ' Tag was built by addpage as "thumbnailpath~pageno", so index 0 is the path and index
            ' 1 the page number.
            tgempl = CType(sender, PictureBox).Tag.ToString
            ' pbbg is moved onto the clicked thumbnail and shows the same image, marking it as the
            ' selection.
            pbbg.Location = CType(sender, PictureBox).Location
            pbbg.Visible = True
            strsource = Split(tgempl, "~")
            pagepath = strsource(0)
            pgno = strsource(1)
            strpagepath = System.IO.Path.GetFileName(pagepath)
            strdest = Split(strpagepath, ".")
            ' Undoes addpage's "10" suffix to reach the full page. Example: "p310.jpg" becomes
            ' "p3.jpg". Only a lowercase ".jpg" ending matches.
            pagepath = Replace(pagepath, "10.jpg", ".jpg")
            pbpage.LoadAsync(changepath.pathchnage(pagepath))
            pbbg.LoadAsync(changepath.pathchnage(strsource(0)))
            Dim str As String
            ' The story version must equal the version assigned to the page. The Pic and Author
            ' subqueries each have to yield at most one row, or the query fails into the catch.
            str = "select s.heading as Heading,p.Storyflowtime,(select path from storypictures c where c.storycode=s.storycode)as Pic,(select Displayname from employee e where e.employeecode=s.Author) as Author,s.Story from storyinfo s,storypageassignmentdetails p where s.storycode=p.storycode and s.version=p.versioncode and p.storyflowtime between '" & Format(fromdate, "yyyy/MM/dd 4:00:00") & "' and '" & Format(todate, "yyyy/MM/dd 4:00:00") & "' and p.edsupcode='" & editioncode & "' and p.pageno='" & pgno & "'"
            dss3 = conn.getqueryresult(str)
            If dss3.Tables(0).Rows.Count > 0 Then
                DGstory.DataSource = dss3.Tables(0)
                ' The unbound "picture" column survives a DataSource change, so from the second
                ' click on there are six columns; removing it first avoids adding a duplicate
                ' name.
                If DGstory.Columns.Count > 5 Then
                    DGstory.Columns.Remove("picture")
                End If
                DGstory.Columns.Add("picture", "Picture")
                DGstory.AllowUserToAddRows = False
                DGstory.ReadOnly = True
                ' Story and Pic stay in the bound table for DGstory_CellContentClick to read, but
                ' are hidden from view.
                DGstory.Columns.Item("Story").Visible = False
                DGstory.Columns.Item("Pic").Visible = False

                For i As Integer = 0 To DGstory.RowCount - 1
                    ' A null Pic turns into "" through ToString, so only stories with a picture
                    ' path get the glyph in the picture column.
                    If DGstory.Rows.Item(i).Cells("pic").Value.ToString = "" Then

                    Else
                        DGstory.Rows.Item(i).Cells("picture").Value = ChrW(&HF079)
                        DGstory.Rows.Item(i).Cells("picture").Style.Font = New System.Drawing.Font("Weddings", 30, FontStyle.Bold)
                    End If
                Next i
                RTBstory.Clear()
                dss3.Dispose()
            Else
                ' No stories for this page and window: the grid is emptied.
                DGstory.DataSource = Nothing
                dss3.Dispose()
            End If
        Catch ex As Exception
            MsgBox("pb_click" & ex.Message)
            getfunction.createLogFile("frmpagepreview_pb_click :" & ex.Message)
        End Try
    End Sub
    Private Sub DGstory_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGstory.CellContentClick
        Try
            Dim str, pbstrval As String
            pbstyimage.Visible = False
            ' The stored text uses placeholder tokens for line breaks and quotes, which are turned
            ' back into real characters before display.
            pbstrval = DGstory.CurrentRow.Cells("Story").Value.ToString
            RTBstory.Font = New System.Drawing.Font("", 14, FontStyle.Regular)
            pbstrval = pbstrval.Replace("<VBCRLF>", Environment.NewLine)
            pbstrval = pbstrval.Replace("<DBL-QTS>", """")
            pbstrval = pbstrval.Replace("<SNG-QTS>", "'")
            RTBstory.Text = pbstrval
            str = DGstory.CurrentRow.Cells("pic").Value.ToString
            If Not str = "" Then
                ' The thumbnail of a story picture lives under "PICTURES\THUMB" where the stored
                ' path has "CENTERSTORIES", on the server.
                str = changepath.pathchnage(changepath.Add_ServerName(str.Replace("CENTERSTORIES", "PICTURES\THUMB")))
                ' The thumbnail is loaded only if the file exists, so a missing one leaves
                ' pbstyimage hidden.
                Dim picfn As New System.IO.FileInfo(str)
                If picfn.Exists Then
                    pbstyimage.LoadAsync(changepath.pathchnage(str))
                    pbstyimage.SizeMode = PictureBoxSizeMode.Zoom
                    pbstyimage.Visible = True
                End If
            End If
        Catch ex As Exception
            MsgBox("DGstory_CellContentClick" & ex.Message)
            getfunction.createLogFile("frmpagepreview_DGstory_CellContentClick :" & ex.Message)
        End Try
    End Sub
    Private Sub Btndownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btndownload.Click
        Dim dresult As Windows.Forms.DialogResult
        Try
            ' pagepath stays empty until a page is clicked, and Len of Nothing is 0, so the button
            ' does nothing before that.
            If Len(pagepath) > 1 Then
                Dim strsource As New System.IO.FileInfo(pagepath)
                If strsource.Exists Then
                    Dim dwd As New SaveFileDialog
                    dwd.DefaultExt = ".jpg"
                    dwd.Filter = "Picture Document|*.jpg"
                    ' The suggested name drops the extension; DefaultExt adds ".jpg" back when the
                    ' user types none.
                    dwd.FileName = System.IO.Path.GetFileNameWithoutExtension(pagepath)
                    dresult = dwd.ShowDialog()
                    If dresult = Windows.Forms.DialogResult.OK Then
                        ' Overwrite is allowed, so an existing file at the chosen name is
                        ' replaced.
                        strsource.CopyTo(dwd.FileName, True)
                    Else

                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("Btndownload_Click" & ex.Message)
            getfunction.createLogFile("frmpagepreview_Btndownload_Click :" & ex.Message)
        End Try
    End Sub
    Private Sub zoomin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zoomin.Click
        Try
            ' Each click adds 30% to the width but 25% to the height. Example: 800x1000 becomes
            ' 1040x1250. StretchImage fills the box, so repeated zooms skew the page's aspect.
            pbpage.Width = pbpage.Width + (((pbpage.Width * 30) / 100))
            pbpage.Height = pbpage.Height + (((pbpage.Height * 25) / 100))
            pbpage.SizeMode = PictureBoxSizeMode.StretchImage
            ' Turns on dragging so the enlarged page can be panned with the left button.
            moveimg = True
            zoomin.BackColor = Color.AliceBlue
            zoomin.BorderStyle = BorderStyle.Fixed3D
            zoomout.BackColor = Color.Transparent
            zoomout.BorderStyle = BorderStyle.None
        Catch ex As Exception
            MsgBox("zoomin_Click" & ex.Message)
            getfunction.createLogFile("frmpagepreview_zoomin_Click :" & ex.Message)
        End Try
    End Sub
    Private Sub zoomout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zoomout.Click
        Try
            ' Restores the base size and position that panelresize uses, without hiding any
            ' buttons.
            Call resize_pb()
            moveimg = False
            pbpage.SizeMode = PictureBoxSizeMode.Zoom
            zoomout.BackColor = Color.AliceBlue
            zoomout.BorderStyle = BorderStyle.Fixed3D
            zoomin.BackColor = Color.Transparent
            zoomin.BorderStyle = BorderStyle.None
        Catch ex As Exception
            MsgBox("zoomout_Click" & ex.Message)
            getfunction.createLogFile("frmpagepreview_zoomout_Click :" & ex.Message)
        End Try
    End Sub
    Private Sub pbpage_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbpage.MouseHover
        Try
            If moveimg = True Then
                pbpage.Cursor = Cursors.Hand
            End If
        Catch ex As Exception
            MsgBox("pbpage_MouseHover" & ex.Message)
            getfunction.createLogFile("frmpagepreview_pbpage_MouseHover :" & ex.Message)
        End Try

    End Sub
    Private Sub pbpage_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbpage.MouseDown
        Try
            If moveimg = True Then
                If e.Button = Windows.Forms.MouseButtons.Left Then
                    ' The press point is relative to pbpage itself, not to the panel.
                    startcode = e.Location
                End If
            End If
        Catch ex As Exception
            MsgBox("pbpage_MouseDown" & ex.Message)
            getfunction.createLogFile("frmpagepreview_pbpage_MouseDown :" & ex.Message)
        End Try

    End Sub
    Private Sub pbpage_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbpage.MouseMove
        Try
            If moveimg = True Then
                If e.Button = Windows.Forms.MouseButtons.Left Then
                    ' e.Location is relative to pbpage, which moves with the drag, so the offset
                    ' from startcode is the motion since the last move and the grabbed point stays
                    ' under the cursor.
                    pbpage.Top = pbpage.Top + (e.Location.Y - startcode.Y)
                    pbpage.Left = pbpage.Left + (e.Location.X - startcode.X)
                End If
            End If
        Catch ex As Exception
            MsgBox("pbpage_MouseMove" & ex.Message)
            getfunction.createLogFile("frmpagepreview_pbpage_MouseMove :" & ex.Message)
        End Try
    End Sub
    Private Sub addpage()
        Try
            Dim dss4 As New DataSet
            Dim pgstr, nsource, nstr() As String
            ' Running top edge of the next thumbnail. Each label sits 10 px above its picture, and
            ' entries are 140 px apart. Example: first picture at 14 with its label at 4, second
            ' at 154.
            Dim pgyp As Integer = 14
            Dim str As String
            ' The previous date's or edition's thumbnails go; pbbg (the selection mark) is hidden.
            For Each c As Control In Panelpage.Controls.Cast(Of Control)().Where(Function(x) x IsNot pbbg).ToList()
                c.Dispose()
            Next
            pbbg.Visible = False
            query = "select editioncode from editions where description ='" & Replace(cmbedition.Text, "'", "''") & "' and centercode='" & usercentercode & "' and publicationcode='" & publicationcode & "'"
            dss = conn.getqueryresult(query)
            ' Row 0 is read without a check, so an unknown edition text throws and is reported by
            ' the catch.
            editioncode = dss.Tables(0).Rows(0).Item(0)
            dss.Clear()
            ' Only pages this employee holds composing rights for in the edition get a thumbnail.
            query = "select distinct(pageno) from quarkcomposingright where edorsupcode='" & editioncode & "' and cperson='" & Empcode & "'"
            dss = conn.getqueryresult(query)
            If dss.Tables(0).Rows.Count > 0 Then
                For itrage As Integer = 0 To dss.Tables(0).Rows.Count - 1
                    ' previewdate must fall within the picked calendar day, midnight to next
                    ' midnight. If several previews match, only the first row is used.
                    str = "select previewimagepath,pageno from pagepreview where pageno='" & dss.Tables(0).Rows(itrage).Item(0) & "' and editioncode=@p0 and previewdate between '" & Format(dtpeddate.Value.AddDays(0), "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpeddate.Value.AddDays(1), "yyyy-MM-dd 00:00:00") & "'"
                    dss4 = conn.getqueryresult(str, editioncode)
                    If dss4.Tables(0).Rows.Count > 0 Then
                        nsource = dss4.Tables(0).Rows(0).Item(0)
                        pgstr = System.IO.Path.GetFileName(nsource)
                        nstr = Split(pgstr, ".")
                        ' Thumbnail path: "10" goes in front of the extension. Example: "p3.jpg"
                        ' becomes "p310.jpg", which pb_click reverses for the full page.
                        nsource = Replace(nsource, pgstr, (nstr(0) + "10." + nstr(1)))
                        Dim lb As New Label
                        lb.Name = "lb0" & itrage
                        lb.Location = New Point(15, pgyp - 10)
                        lb.Text = "Page No." & dss4.Tables(0).Rows(0).Item(1)
                        Dim pb As New PictureBox
                        pb.Location = New Point(17, pgyp)
                        pb.Name = "picturebox0" & itrage
                        pb.Width = 90
                        pb.Height = 100
                        pb.SizeMode = PictureBoxSizeMode.Zoom
                        pb.LoadAsync(changepath.pathchnage(nsource))
                        ' pb_click reads this Tag, and pb_LoadCompleted redraws the image once the
                        ' async load ends.
                        pb.Tag = nsource & "~" & dss4.Tables(0).Rows(0).Item(1)
                        AddHandler pb.Click, AddressOf pb_click
                        AddHandler pb.LoadCompleted, AddressOf pb_LoadCompleted
                        Panelpage.Controls.Add(lb)
                        Panelpage.Controls.Add(pb)
                        pgyp += 140
                        arrpb.Add(nsource)
                    End If
                    dss4.Clear()
                Next itrage
            End If
            dss.Clear()
        Catch ex As Exception
            MsgBox("addpage" & ex.Message)
            getfunction.createLogFile("frmpagepreview_addpage :" & ex.Message)
        End Try
    End Sub
    Public Sub panelresize()
        Try
            ' SCmaindata takes the form width left over beside Panelpage.
            SCmaindata.Width = Me.Width - Panelpage.Width
            ' col is a shared image; when set, it becomes the form's background.
            If Not col Is Nothing Then
                Me.BackgroundImage = col
            End If
            pbpage.Height = SCmaindata.Panel1.Height
            pbpage.Width = SCmaindata.Panel1.Width - 100
            pbpage.Left = 50
            pbpage.Top = 40
            ' The story grid takes half of Panel2's height, and the picture box half of its width.
            DGstory.Height = SCmaindata.Panel2.Height / 2
            pbstyimage.Width = (SCmaindata.Panel2.Width / 2)
            zoomout.Left = (SCmaindata.Panel1.Width / 2) - 30
            zoomin.Left = (SCmaindata.Panel1.Width / 2) + 30
            RTBstory.Clear()
            Btndownload.Visible = False
            zoomin.Visible = False
            zoomout.Visible = False
        Catch ex As Exception
            MsgBox("panelresize" & ex.Message)
            getfunction.createLogFile("frmpagepreview_panelresize :" & ex.Message)
        End Try
    End Sub
    Private Sub resize_pb()
        Try
            ' Same pbpage geometry as panelresize, used to undo zooming and dragging.
            pbpage.Height = SCmaindata.Panel1.Height
            pbpage.Width = SCmaindata.Panel1.Width - 100
            pbpage.Left = 50
            pbpage.Top = 40

        Catch ex As Exception
            MsgBox("resize_pb" & ex.Message)
            getfunction.createLogFile("frmpagepreview_Load :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Mono does not draw a JPEG's 24-bit thumbnail at the box's own size (the box stays blank);
    ''' a 32-bit copy of it is drawn.
    ''' </summary>
    Private Sub pb_LoadCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        CType(sender, PictureBox).Image = New Bitmap(CType(sender, PictureBox).Image)
    End Sub
    Private Sub Panelpage_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panelpage.Paint

    End Sub

    Private Sub pbbg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbbg.Click

    End Sub

    Private Sub btmreport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmreport.Click
        Try
            ' Uses the default form instance, so repeated clicks show the same report window.
            frmreport.Show()
        Catch ex As Exception
            MsgBox("btmreport_Click" & ex.Message)
            getfunction.createLogFile("frmpagepreview_Load :" & ex.Message)

        End Try
    End Sub
End Class
