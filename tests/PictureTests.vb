Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Reflection
Imports System.Collections

''' <summary>
''' The picture desk: the main window's picture view (Options "Photo Manager"), the photo manager
''' frmImage, the picture libraries (frmSearchPic, Frmpictures) and the forms they open.
''' </summary>
Public Class PictureTests

    Shared Sub New()
        Module1.LoadSettings()
        Watchdog.Start()
    End Sub

    Private Shared Sub LoginAdmin()
        Using l As New FrmLogin
            Assert.Equal("", l.Login("admin", "admin"))
        End Using
    End Sub

    ''' <summary>Records and closes the message boxes the code opens, on the test's own message loop.</summary>
    Private Class Messages
        Implements IDisposable
        Public ReadOnly Texts As New List(Of String)
        Private ReadOnly _timer As New Timer With {.Interval = 50}

        Public Sub New()
            AddHandler _timer.Tick, AddressOf Answer
            _timer.Start()
        End Sub

        Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                If f.Modal AndAlso f.GetType().Name.Contains("MessageBox") Then
                    Dim fld As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                    Texts.Add(If(fld Is Nothing, f.Text, CStr(fld.GetValue(f))))
                    f.DialogResult = DialogResult.OK
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _timer.Dispose()
        End Sub
    End Class

    Private Shared Function Rows(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Return Module1.conn.getqueryresult(sql, values).Tables(0)
    End Function

    ''' <summary>The server file of a register path (as the forms open it).</summary>
    Private Shared Function ServerFile(ByVal registerPath As String) As String
        Return CStr(changepath.pathchnage(changepath.Add_ServerName(registerPath)))
    End Function

    ''' <summary>
    ''' Writes a small JPEG for a register photo into every folder the forms read it from: the
    ''' original, the thumbnail, the large view, the semi-processed and the processed image.
    ''' </summary>
    Private Shared Sub MakeFiles(ByVal registerPath As String)
        For Each folder As String In New String() {"CENTERSTORIES", "PICTURES\THUMB", "PICTURES\LARGE", "SEMIPROCESSEDIMAGE", "PROCESSEDIMAGE"}
            Dim file As String = ServerFile(registerPath.ToUpper().Replace("CENTERSTORIES", folder))
            Directory.CreateDirectory(Path.GetDirectoryName(file))
            Using b As New Bitmap(160, 120)
                Using g As Graphics = Graphics.FromImage(b)
                    g.Clear(Color.SteelBlue)
                    g.FillEllipse(Brushes.Orange, 40, 20, 80, 80)
                End Using
                b.Save(file, ImageFormat.Jpeg)
            End Using
        Next
    End Sub

    ''' <summary>
    ''' A new photo of today on the user's desk (status New), with its files, for tests that
    ''' change a photo.
    ''' </summary>
    Private Shared Function NewPhoto(ByVal caption As String) As String
        Dim registerPath As String = Module1.MAIN_PATH & "\" & Date.Now.AddHours(-Module1.definetime1).ToString("ddMMyy") & "\T_" & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper() & ".JPG"
        Module1.conn.getqueryresult("insert into photoinfo (photocode,filepath,caption,filesize,format,deskcode,photographer,photodate,employeecode,source,sourcecode,converted,toscanner,scanned,col,parentdeskcode,languagecode,resolution,centercode) values (90,@p0,@p1,'1 MB','JPG','1','Ramesh Kumar',now(),'E001','Center','1','1','0','0','2','','1','300','1')", registerPath, caption)
        MakeFiles(registerPath)
        Return registerPath
    End Function

    ''' <summary>The main window after login, switched to its picture view (Options "Photo Manager").</summary>
    Private Shared Function OpenPictureView() As Deskinchargeform
        LoginAdmin()
        For Each r As DataRow In Rows("select filepath from photoinfo where photodate>=@p0", getfunction.fromdate()).Rows
            MakeFiles(r(0).ToString())
        Next
        Dim f As Deskinchargeform = Galvevo.My.MyProject.Forms.Deskinchargeform
        f.Show()
        Application.DoEvents()
        f.ShowPictureGroup()
        Application.DoEvents()
        Return f
    End Function

    Private Shared Function RowOf(ByVal grid As DataGridView, ByVal registerPath As String) As Integer
        For Each r As DataGridViewRow In grid.Rows
            If String.Equals(CStr(r.Cells("filepath").Value), registerPath, StringComparison.OrdinalIgnoreCase) Then Return r.Index
        Next
        Return -1
    End Function

    Private Shared Function ListedFiles(ByVal grid As DataGridView) As List(Of String)
        Dim names As New List(Of String)
        For Each r As DataGridViewRow In grid.Rows
            names.Add(Path.GetFileName(CStr(r.Cells("filepath").Value).Replace("\", "/")))
        Next
        Return names
    End Function

    Private Shared Sub Tick(ByVal grid As DataGridView, ByVal registerPath As String)
        Dim i As Integer = RowOf(grid, registerPath)
        If i < 0 Then Assert.True(False, registerPath & " is not listed in " & String.Join(",", ListedFiles(grid)))
        grid.Rows(i).Cells(0).Value = True
    End Sub

    ''' <summary>A click on a row's file name cell (the old selection goes first, as with the mouse).</summary>
    Private Shared Sub SelectRow(ByVal grid As DataGridView, ByVal registerPath As String)
        Dim i As Integer = RowOf(grid, registerPath)
        Assert.True(i >= 0, registerPath & " is not listed")
        Using m As New Messages
            grid.ClearSelection()
            grid.CurrentCell = grid.Rows(i).Cells(2)
            Application.DoEvents()
            Assert.Empty(m.Texts)
        End Using
    End Sub

    ''' <summary>A right click on a row of the picture grid (it picks the row the context menu acts on).</summary>
    Private Shared Sub RightClick(ByVal f As Deskinchargeform, ByVal registerPath As String)
        Dim i As Integer = RowOf(f.DataGridViewPicture, registerPath)
        Assert.True(i >= 0, registerPath & " is not listed")
        Dim args As New DataGridViewCellMouseEventArgs(2, i, 5, 5, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        GetType(Deskinchargeform).GetMethod("DataGridViewPicture_CellMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, New Object() {f.DataGridViewPicture, args})
    End Sub

    ''' <summary>A double click on a row's file name: the press picks the row, then the double click runs.</summary>
    Private Shared Sub DoubleClickRow(ByVal f As Deskinchargeform, ByVal registerPath As String)
        Dim i As Integer = RowOf(f.DataGridViewPicture, registerPath)
        Dim press As New DataGridViewCellMouseEventArgs(2, i, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        GetType(Deskinchargeform).GetMethod("DataGridViewPicture_CellMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, New Object() {f.DataGridViewPicture, press})
        GetType(Deskinchargeform).GetMethod("DataGridViewPicture_CellContentDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, New Object() {f.DataGridViewPicture, New DataGridViewCellEventArgs(2, i)})
    End Sub

    Private Shared Sub Invoke(ByVal target As Object, ByVal method As String)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, New Object() {Nothing, EventArgs.Empty})
    End Sub

    Private Shared Sub Pump(ByVal until As Func(Of Boolean), Optional ByVal seconds As Integer = 5)
        Dim stopAt As Date = Date.Now.AddSeconds(seconds)
        While Not until() AndAlso Date.Now < stopAt
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ' ---------------------------------------------------------------- main window: picture view

    <Fact>
    Public Sub Picture_view_lists_todays_photos_of_the_desk_with_status_and_thumbnail()
        Using m As New Messages
        Dim f As Deskinchargeform = OpenPictureView()
        Try
            Dim names As List(Of String) = ListedFiles(f.DataGridViewPicture)
            Assert.Contains("WATER_TANK_01.JPG", names)
            Assert.Contains("CRICKET_FINAL_01.JPG", names)
            Dim cricket As DataGridViewRow = f.DataGridViewPicture.Rows(names.IndexOf("CRICKET_FINAL_01.JPG"))
            Assert.Equal("Attached", CStr(cricket.Cells("Status").Value))
            Assert.IsAssignableFrom(Of Image)(cricket.Cells(1).Value)
            Assert.Equal("City", f.cmddesk.Text)
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Picture_search_button_lists_the_photos_whose_caption_matches()
        Using m As New Messages
        Dim f As Deskinchargeform = OpenPictureView()
        Try
            f.txtsearch.Text = "trophy"
            f.Searchpic.PerformClick()
            Assert.Equal(New List(Of String) From {"CRICKET_FINAL_01.JPG"}, ListedFiles(f.DataGridViewPicture))
            ' Another desk lists none of the City desk's photos.
            f.txtsearch.Text = ""
            f.cmddesk.Text = "National"
            f.Refresh.PerformClick()
            Assert.DoesNotContain("WATER_TANK_01.JPG", ListedFiles(f.DataGridViewPicture))
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Selecting_a_picture_previews_it_with_its_metadata()
        Using m As New Messages
        Dim attached As String = NewPhoto("Attached photo")
        Module1.conn.getqueryresult("update photoinfo set toscanner='1', scanned='1' where filepath=@p0", attached)
        Module1.conn.getqueryresult("insert into storypictures (path, storycode, scan, deskcode, caption, col, currentdate) values (@p0, 'C-1-3501', '1', '1', 'Attached photo', '2', now())", attached)
        Dim f As Deskinchargeform = OpenPictureView()
        Try
            SelectRow(f.DataGridViewPicture, Rows("select filepath from photoinfo where photocode=1").Rows(0)(0).ToString())
            Assert.Equal("New overhead tank in the eastern wards", f.txtcaption.Text)
            Assert.Equal("City", f.txtcountry.Text & f.txtcity.Text)
            Assert.Contains("PICTURES\LARGE", CStr(f.pbxPreview.Tag))
            Pump(Function() f.pbxPreview.Image IsNot Nothing)
            Assert.NotNull(f.pbxPreview.Image)
            ' An attached photo shows the processed image and the edition and page of its story.
            f.Refresh.PerformClick()
            SelectRow(f.DataGridViewPicture, attached)
            Assert.Contains("PROCESSEDIMAGE", CStr(f.pbxPreview.Tag))
            Assert.Equal("City Edition", f.txtedition.Text)
            Assert.Equal("1", f.txtpage.Text)
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Scanner_sends_the_ticked_new_photo_with_the_chosen_column()
        Using m As New Messages
        Dim photo As String = NewPhoto("Scanner test photo")
        Dim f As Deskinchargeform = OpenPictureView()
        Try
                Tick(f.DataGridViewPicture, photo)
                f.Scaner.PerformClick()
                Assert.Equal(New List(Of String) From {"Select column first"}, m.Texts)
            Tick(f.DataGridViewPicture, photo)
            f.comcolunm.Text = "3"
            f.Scaner.PerformClick()
            Assert.Equal("1", Rows("select toscanner from photoinfo where filepath=@p0", photo).Rows(0)(0).ToString())
            Dim sp As DataTable = Rows("select col, caption from storypictures where path=@p0", photo)
            Assert.Equal(1, sp.Rows.Count)
            Assert.Equal("3", sp.Rows(0)("col").ToString())
            Assert.Equal("Scanner test photo", sp.Rows(0)("caption").ToString())
            Assert.Contains("Image assigned by", Rows("select description from photolog where filepath=@p0", photo).Rows(0)(0).ToString())
            Assert.Equal("Assigned", CStr(f.DataGridViewPicture.Rows(RowOf(f.DataGridViewPicture, photo)).Cells("Status").Value))
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Scanner_skips_photos_already_assigned_or_of_another_desk()
        Using m As New Messages
        Dim assigned As String = NewPhoto("Assigned photo")
        Dim other As String = NewPhoto("Other desk photo")
        Module1.conn.getqueryresult("update photoinfo set toscanner='1' where filepath=@p0", assigned)
        Module1.conn.getqueryresult("update photoinfo set deskcode='2' where filepath=@p0", other)
        Dim f As Deskinchargeform = OpenPictureView()
        Try
            f.cmddesk.Text = "All"
            f.Refresh.PerformClick()
            Tick(f.DataGridViewPicture, assigned)
            Tick(f.DataGridViewPicture, other)
            f.comcolunm.Text = "2"
            f.Scaner.PerformClick()
            Assert.Equal(0, Rows("select * from storypictures where path in (@p0,@p1)", assigned, other).Rows.Count)
            Assert.Equal("0", Rows("select toscanner from photoinfo where filepath=@p0", other).Rows(0)(0).ToString())
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Page_assign_attaches_the_ticked_photo_to_the_chosen_page()
        Using m As New Messages
        Dim photo As String = NewPhoto("Page assign test photo")
        Dim f As Deskinchargeform = OpenPictureView()
        Try
                f.PageAssign.PerformClick()
                Assert.Equal(New List(Of String) From {"Please select a valid picture"}, m.Texts)
                m.Texts.Clear()
                Tick(f.DataGridViewPicture, photo)
                f.PageAssign.PerformClick()
                Dim tool As Frm_Pageassign_Tool = Galvevo.My.MyProject.Forms.Frm_Pageassign_Tool
                Assert.True(tool.Visible)
                tool.Cmb_page_edition.SelectedItem = "City Edition"
                tool.Cmb_page_no.SelectedIndex = 0
                tool.Btn_pageassign_ok.PerformClick()
                Assert.Equal(New List(Of String) From {"Picture Attached Sucessfully"}, m.Texts)
            Dim sp As DataTable = Rows("select storycode from storypictures where path=@p0", photo)
            Assert.Equal(1, sp.Rows.Count)
            Dim story As String = sp.Rows(0)(0).ToString()
            Assert.Equal("1", Rows("select pageno from storypageassignmentdetails where storycode=@p0", story).Rows(0)(0).ToString())
            Assert.Equal("1", Rows("select toscanner from photoinfo where filepath=@p0", photo).Rows(0)(0).ToString())
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Transfer_moves_the_ticked_photo_to_the_chosen_desk()
        Using m As New Messages
        Dim photo As String = NewPhoto("Transfer test photo")
        Dim f As Deskinchargeform = OpenPictureView()
        Try
                f.Transfer.PerformClick()
                Assert.Equal(New List(Of String) From {"Select a valid picture for transfer"}, m.Texts)
            Tick(f.DataGridViewPicture, photo)
            f.Transfer.PerformClick()
            Dim d As frmSelectdesk = Galvevo.My.MyProject.Forms.frmSelectdesk
            Assert.True(d.Visible)
            d.cmbdesk.Text = "National"
            d.cmbdesk.SelectedIndex = d.cmbdesk.FindStringExact("National")
            d.btntransfer.PerformClick()
            Dim r As DataRow = Rows("select deskcode, parentdeskcode from photoinfo where filepath=@p0", photo).Rows(0)
            Assert.Equal("2", r(0).ToString())
            Assert.Equal("1", r(1).ToString())
            Assert.Equal(-1, RowOf(f.DataGridViewPicture, photo))
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Caption_change_saves_the_new_caption_and_keeps_the_old_one_in_the_history()
        Using m As New Messages
        Dim photo As String = NewPhoto("Old caption")
        Dim f As Deskinchargeform = OpenPictureView()
        Try
                f.pbxPreview.Tag = ""
                f.Btn_Ccaption.PerformClick()
                Assert.Equal(New List(Of String) From {"Select an image first"}, m.Texts)
            SelectRow(f.DataGridViewPicture, photo)
            f.Btn_Ccaption.PerformClick()
            f.comfontchange.Text = "English"
            f.txtcaption.Text = "New caption"
            f.Btn_cap_save.PerformClick()
            Assert.Equal("New caption", Rows("select caption from photoinfo where filepath=@p0", photo).Rows(0)(0).ToString())
            Dim v As DataTable = Rows("select caption, version from photoversion where photopath=@p0", photo)
            Assert.Equal("Old caption", v.Rows(0)("caption").ToString())
            Assert.Equal("1", v.Rows(0)("version").ToString())
            ' The history lists the kept caption.
            f.btn_history.PerformClick()
            Dim h As Frm_photohistory = Galvevo.My.MyProject.Forms.Frm_photohistory
            Application.DoEvents()
            Assert.Equal(1, h.DGV_photohistory.Rows.Count)
            Assert.Equal("Old caption", CStr(h.DGV_photohistory.Rows(0).Cells("Caption").Value))
            h.Dispose()
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Pull_back_returns_an_assigned_photo_to_new()
        Using m As New Messages
        Dim photo As String = NewPhoto("Pull back test photo")
        Module1.conn.getqueryresult("update photoinfo set toscanner='1' where filepath=@p0", photo)
        Module1.conn.getqueryresult("insert into storypictures (path, storycode, scan, deskcode, caption, col, currentdate) values (@p0, '', '0', '1', 'Pull back test photo', '2', now())", photo)
        Dim f As Deskinchargeform = OpenPictureView()
        Try
                f.PullBack.PerformClick()
                Assert.Equal(New List(Of String) From {"Select a valid picture to pullback"}, m.Texts)
            Tick(f.DataGridViewPicture, photo)
            f.PullBack.PerformClick()
            Assert.Equal("0", Rows("select toscanner from photoinfo where filepath=@p0", photo).Rows(0)(0).ToString())
            Assert.Equal(0, Rows("select * from storypictures where path=@p0", photo).Rows.Count)
            Assert.Equal("New", CStr(f.DataGridViewPicture.Rows(RowOf(f.DataGridViewPicture, photo)).Cells("Status").Value))
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Release_frees_an_attached_photo_and_refuses_a_new_one()
        Using m As New Messages
        Dim attached As String = NewPhoto("Release test photo")
        Dim story As String = "T-PIC-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Module1.conn.getqueryresult("update photoinfo set toscanner='1', scanned='1' where filepath=@p0", attached)
        Module1.conn.getqueryresult("insert into storypictures (path, storycode, scan, deskcode, caption, col, currentdate) values (@p0, @p1, '1', '1', 'Release test photo', '2', now())", attached, story)
        Dim fresh As String = NewPhoto("Not attached")
        Dim f As Deskinchargeform = OpenPictureView()
        Try
            Tick(f.DataGridViewPicture, attached)
            Tick(f.DataGridViewPicture, fresh)
                f.Relese.PerformClick()
                Assert.Equal(New List(Of String) From {"Sorry,picture cann't be released"}, m.Texts)
            Assert.Equal("", Rows("select storycode from storypictures where path=@p0", attached).Rows(0)(0).ToString())
            Assert.Contains("Image released by", Rows("select description from photolog where filepath=@p0", attached).Rows(0)(0).ToString())
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Pull_in_current_date_brings_a_photo_of_yesterday_into_today()
        Using m As New Messages
        Dim photo As String = NewPhoto("Yesterday's photo")
        Module1.conn.getqueryresult("update photoinfo set photodate=@p1 where filepath=@p0", photo, CDate(getfunction.fromdate()).AddHours(-6))
        Dim f As Deskinchargeform = OpenPictureView()
        Try
            Assert.Equal(-1, RowOf(f.DataGridViewPicture, photo))
            f.DTPpicturefromdate.Value = f.DTPpicturefromdate.Value.AddDays(-1)
            f.Refresh.PerformClick()
            RightClick(f, photo)
            f.TSMenuPicPullCDNew.PerformClick()
            Assert.True(CDate(Rows("select photodate from photoinfo where filepath=@p0", photo).Rows(0)(0)) >= CDate(getfunction.fromdate()))
            Assert.Contains("Image pull in current date by", Rows("select description from photolog where filepath=@p0", photo).Rows(0)(0).ToString())
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Photo_log_shows_the_log_of_the_right_clicked_photo()
        Using m As New Messages
        Dim photo As String = NewPhoto("Logged photo")
        getfunction.photolog(photo, "-> Image assigned by Anil  Mehta at :10:00:00")
        Dim f As Deskinchargeform = OpenPictureView()
        Try
            RightClick(f, photo)
            f.TSMenuPhLog.PerformClick()
            Dim log As Frmphotolog = Galvevo.My.MyProject.Forms.Frmphotolog
            Pump(Function() log.RTBLog.Text <> "")
            Assert.True(log.Visible)
            Assert.Contains("Image assigned by Anil  Mehta", log.RTBLog.Text)
            log.Dispose()
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Double_click_opens_a_new_photo_for_cropping_and_refuses_an_assigned_one()
        Using m As New Messages
        Dim photo As String = NewPhoto("Crop test photo")
        Dim assigned As String = NewPhoto("Assigned crop photo")
        Module1.conn.getqueryresult("update photoinfo set toscanner='1' where filepath=@p0", assigned)
        Dim f As Deskinchargeform = OpenPictureView()
        Dim t As frmtoscanner = Nothing
        Try
            SelectRow(f.DataGridViewPicture, photo)
            Pump(Function() f.pbxPreview.Image IsNot Nothing)
            DoubleClickRow(f, photo)
            t = Galvevo.My.MyProject.Forms.frmtoscanner
            Assert.True(t.Visible)
            Assert.Equal("Crop test photo", t.RTBCaption.Text)
            Assert.StartsWith(photo.Replace("CENTERSTORIES", "PICTURES\LARGE") & "~160~120", CStr(t.PB_image.Tag))
            Pump(Function() t.PB_image.Image IsNot Nothing)
            Assert.NotNull(t.PB_image.Image)
            t.Dispose()
                DoubleClickRow(f, assigned)
                Assert.Equal(New List(Of String) From {"This picture is already assigned pull the picture and send again "}, m.Texts)
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Upload_saves_the_chosen_file_into_the_register_with_its_thumbnail()
        Using m As New Messages
        Dim name As String = "UP_" & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "galvevo-pic-" & name)
        Directory.CreateDirectory(dir)
        Dim file As String = Path.Combine(dir, name & ".jpg")
        Using b As New Bitmap(640, 480)
            Using g As Graphics = Graphics.FromImage(b)
                g.Clear(Color.SteelBlue)
            End Using
            b.Save(file, ImageFormat.Jpeg)
        End Using
        LoginAdmin()
        Module1.filenm = New String() {file}
        Dim f As frmpicinfo = Galvevo.My.MyProject.Forms.frmpicinfo
        Try
                f.Show()
                Application.DoEvents()
                Assert.Equal("640x480", f.txtFILESIZE.Text)
                f.TxtCap.Text = "Uploaded caption"
                f.Btnsave.PerformClick()
                Assert.Equal(New List(Of String) From {"File has uploaded sucessfully"}, m.Texts)
            Dim r As DataTable = Rows("select filepath, caption, deskcode from photoinfo where filepath like @p0", "%" & name & ".JPG")
            Assert.Equal(1, r.Rows.Count)
            Assert.Equal("Uploaded caption", r.Rows(0)("caption").ToString())
            Dim registerPath As String = r.Rows(0)("filepath").ToString()
            Assert.True(IO.File.Exists(ServerFile(registerPath)))
            Assert.True(IO.File.Exists(ServerFile(registerPath.Replace("CENTERSTORIES", "PICTURES\THUMB"))))
            Assert.True(IO.File.Exists(ServerFile(registerPath.Replace("CENTERSTORIES", "PICTURES\LARGE"))))
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Story_pictures_browse_attaches_a_scanned_photo_to_the_story()
        Using m As New Messages
        Dim photo As String = NewPhoto("Scanned for a story")
        Module1.conn.getqueryresult("update photoinfo set toscanner='1', scanned='1' where filepath=@p0", photo)
        Module1.conn.getqueryresult("insert into storypictures (path, storycode, scan, deskcode, caption, col, currentdate) values (@p0, '', '1', '1', 'Scanned for a story', '2', now())", photo)
        LoginAdmin()
        Dim story As String = "T-PIC-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Module1.storycode = story
        Dim a As Attachpicture = Galvevo.My.MyProject.Forms.Attachpicture
        Dim t As attachPictoStory = Nothing
        Try
            ' As the story editor opens it (editor.13.vb ToolStripButton13): browse enabled.
            a.Cmdremovepic.Enabled = True
            a.Btnbrowse.Enabled = True
            a.Show()
            Application.DoEvents()
            a.Btnbrowse.PerformClick()
            t = Galvevo.My.MyProject.Forms.attachPictoStory
            Application.DoEvents()
            Dim i As Integer = -1
            For Each r As DataGridViewRow In t.DgvScannedPic.Rows
                If CStr(r.Cells("filepath").Value) = photo Then i = r.Index
            Next
            Assert.True(i >= 0)
                t.BtnAttach.PerformClick()
                Assert.Equal(New List(Of String) From {"Sorry, you have not select any picture"}, m.Texts)
                m.Texts.Clear()
                t.DgvScannedPic.Rows(i).Cells(0).Value = True
                t.BtnAttach.PerformClick()
                Assert.Empty(m.Texts)
            Assert.Equal(story, Rows("select storycode from storypictures where path=@p0", photo).Rows(0)(0).ToString())
            Assert.True(IO.File.Exists(ServerFile(photo.Replace("CENTERSTORIES", "PROCESSEDIMAGE").Replace(Path.GetFileName(photo), "THUMB\" & Path.GetFileName(photo)))))
        Finally
            If t IsNot Nothing Then t.Dispose()
            a.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Send_to_workflow_pulls_an_agency_photo_into_the_register_once()
        Using m As New Messages
        Dim agency As String = "GALVEVO\AGENCY\CENTERSTORIES\" & Date.Now.AddHours(-Module1.definetime1).ToString("ddMMyy") & "\A_" & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper() & ".JPG"
        Module1.conn.getqueryresult("insert into photoinfo_agency (photocode,filepath,caption,filesize,format,deskcode,photodate,employeecode,source,sourcecode,converted,toscanner,scanned,languagecode) values (1,@p0,'Agency caption','1 MB','JPG','1',now(),'E001','Agency','1','1','0','0','1')", agency)
        MakeFiles(agency)
        Dim f As Deskinchargeform = OpenPictureView()
        Try
            f.cmdcenter.SelectedItem = "Agency"
            Assert.Equal("Agencyphoto", f.cmddesk.Text)
            f.Refresh.PerformClick()
                Tick(f.DataGridViewPicture, agency)
                f.TSMenuworkflow.PerformClick()
                Assert.Equal(New List(Of String) From {"Picture send successfully"}, m.Texts)
                m.Texts.Clear()
                Dim r As DataTable = Rows("select filepath, caption, deskcode, source from photoinfo where agencypath=@p0", agency)
                Assert.Equal(1, r.Rows.Count)
                Assert.Equal("Agency caption", r.Rows(0)("caption").ToString())
                Assert.Equal("Center", r.Rows(0)("source").ToString())
                Assert.True(IO.File.Exists(ServerFile(r.Rows(0)("filepath").ToString())))
                ' The same photo a second time is refused.
                Tick(f.DataGridViewPicture, agency)
                f.TSMenuworkflow.PerformClick()
                Assert.Equal(New List(Of String) From {"This Picture Already Pulled..Please Check Version Detail.."}, m.Texts)
                m.Texts.Clear()
                f.TSMenuworkflow.PerformClick()
                Assert.Equal(New List(Of String) From {"Kindly select the picture first"}, m.Texts)
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    ' ---------------------------------------------------------------- photo manager (frmImage)

    ''' <summary>Sets an application setting for this process (the settings collection is read-only).</summary>
    Private Shared Sub SetAppSetting(ByVal key As String, ByVal value As String)
        Dim ro As PropertyInfo = GetType(Specialized.NameObjectCollectionBase).GetProperty("IsReadOnly", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' The program reads them through its AppSettingsReader, which holds its own collection.
        Dim held As FieldInfo = GetType(System.Configuration.AppSettingsReader).GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).First(Function(x) GetType(Specialized.NameValueCollection).IsAssignableFrom(x.FieldType))
        For Each settings As Specialized.NameValueCollection In New Specialized.NameValueCollection() {System.Configuration.ConfigurationManager.AppSettings, CType(held.GetValue(Module1.configurationAppSettings), Specialized.NameValueCollection)}
            ro.SetValue(settings, False)
            settings(key) = value
            ro.SetValue(settings, True)
        Next
    End Sub

    <Fact>
    Public Sub Photo_manager_opens_in_its_own_window_when_the_setting_asks_for_it()
        Using m As New Messages
        Dim main As Deskinchargeform = OpenPictureView()
        Dim f As frmImage = Nothing
        SetAppSetting("openpicinnewwindow", "1")
        Try
            main.ShowPictureGroup()
            Application.DoEvents()
            f = Galvevo.My.MyProject.Forms.frmImage
            Assert.True(f.Visible)
            Assert.Contains("WATER_TANK_01.JPG", ListedFiles(f.DataGridViewPicture))
            Assert.Equal("City", f.cmddesk.Text)
        Finally
            SetAppSetting("openpicinnewwindow", "0")
            If f IsNot Nothing Then f.Dispose()
            main.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Photo_manager_prints_the_previewed_photo_with_its_caption()
        Using m As New Messages
        Dim photo As String = NewPhoto("Printed caption")
        LoginAdmin()
        Dim f As frmImage = Galvevo.My.MyProject.Forms.frmImage
        Try
            f.Show()
            Application.DoEvents()
            SelectRow(f.DataGridViewPicture, photo)
            Pump(Function() f.pbxPreview.Image IsNot Nothing)
            Dim p As frmimageprint = Galvevo.My.MyProject.Forms.frmimageprint
            f.Button1.PerformClick()
            Assert.Equal("Printed caption", p.rtfcaption.Text)
            ' The timer snaps the panel and prints it, then closes the form. This machine has no
            ' printer, so the page is drawn here by the form's own PrintPage handler.
            Pump(Function() p.IsDisposed OrElse Not p.Visible, 10)
            Dim snap As Bitmap = CType(GetType(frmimageprint).GetField("memoryImage", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(p), Bitmap)
            Assert.NotNull(snap)
            Dim page As New Bitmap(850, 1100)
            Using g As Graphics = Graphics.FromImage(page)
                g.Clear(Color.White)
                Dim args As New Printing.PrintPageEventArgs(g, New Rectangle(0, 0, 850, 1100), New Rectangle(0, 0, 850, 1100), New Printing.PageSettings)
                GetType(frmimageprint).GetMethod("PrintDocument1_PrintPage", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(p, New Object() {Nothing, args})
            End Using
            ' The page holds the photo (its blue) and the caption text (dark pixels), not a blank.
            Dim blue As Boolean = False, dark As Boolean = False
            For x As Integer = 0 To page.Width - 1 Step 2
                For y As Integer = 0 To page.Height - 1 Step 2
                    Dim c As Color = page.GetPixel(x, y)
                    If c.B > 150 AndAlso c.R < 120 Then blue = True
                    If c.R < 60 AndAlso c.G < 60 AndAlso c.B < 60 Then dark = True
                Next
            Next
            Assert.True(blue, "photo missing on the printed page")
            Assert.True(dark, "caption missing on the printed page")
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Photo_manager_sends_the_ticked_photo_to_the_scanner()
        Using m As New Messages
        Dim photo As String = NewPhoto("Photo manager scanner photo")
        LoginAdmin()
        Dim f As frmImage = Galvevo.My.MyProject.Forms.frmImage
        Try
            f.Show()
            Application.DoEvents()
            Tick(f.DataGridViewPicture, photo)
            f.comcolunm.Text = "4"
            f.Scaner.PerformClick()
            Assert.Equal("4", Rows("select col from storypictures where path=@p0", photo).Rows(0)(0).ToString())
            Assert.Equal("Assigned", CStr(f.DataGridViewPicture.Rows(RowOf(f.DataGridViewPicture, photo)).Cells("Status").Value))
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Photo_manager_transfer_moves_the_ticked_photo_and_refreshes_its_list()
        Using m As New Messages
        Dim photo As String = NewPhoto("Photo manager transfer photo")
        LoginAdmin()
        Dim f As frmImage = Galvevo.My.MyProject.Forms.frmImage
        Try
            f.Show()
            Application.DoEvents()
                f.Transfer.PerformClick()
                Assert.Equal(New List(Of String) From {"Select a valid picture to transfer"}, m.Texts)
            Tick(f.DataGridViewPicture, photo)
            f.Transfer.PerformClick()
            Dim d As frmSelectdesk = Galvevo.My.MyProject.Forms.frmSelectdesk
            d.cmbdesk.SelectedIndex = d.cmbdesk.FindStringExact("National")
            d.btntransfer.PerformClick()
            Assert.Equal("2", Rows("select deskcode from photoinfo where filepath=@p0", photo).Rows(0)(0).ToString())
            Assert.Equal(-1, RowOf(f.DataGridViewPicture, photo))
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    ' ---------------------------------------------------------------- libraries

    <Fact>
    Public Sub Story_library_button_opens_the_photo_list_of_the_desks()
        Using m As New Messages
        Dim f As Deskinchargeform = OpenPictureView()
        Dim p As Frmpictures = Nothing
        Try
                Invoke(f, "btnstorylibrary_Click")
                p = Galvevo.My.MyProject.Forms.Frmpictures
                Application.DoEvents()
                Assert.True(m.Texts.Count = 0, String.Join(" | ", m.Texts))
            Assert.True(p.Visible)
            Dim names As New List(Of String)
            For Each r As DataGridViewRow In p.DataGridViewPicture.Rows
                names.Add(Path.GetFileName(CStr(r.Cells("Filename").Value).Replace("\", "/")))
            Next
            Assert.Contains("WATER_TANK_01.JPG", names)
            ' Selecting a row shows its caption.
                p.DataGridViewPicture.ClearSelection()
                p.DataGridViewPicture.CurrentCell = p.DataGridViewPicture.Rows(names.IndexOf("WATER_TANK_01.JPG")).Cells(2)
                Application.DoEvents()
                Assert.Empty(m.Texts)
            Assert.Equal("New overhead tank in the eastern wards", p.txtcaption.Text)
        Finally
            If p IsNot Nothing Then p.Dispose()
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Picture_library_button_opens_the_library_and_searches_it()
        Using m As New Messages
        Dim f As Deskinchargeform = OpenPictureView()
        Dim s As frmSearchPic = Nothing
        Try
            Invoke(f, "bellevan_tool_Click")
            s = Galvevo.My.MyProject.Forms.frmSearchPic
            Application.DoEvents()
            Assert.True(s.Visible)
            s.txtSearchText.Text = "lighthouse"
            s.cmdsearch_Click(Nothing, EventArgs.Empty)
            Assert.Equal("Total photos found  :  1", s.lblphotos.Text.Trim())
        Finally
            If s IsNot Nothing Then s.Dispose()
            f.Dispose()
        End Try
        End Using
    End Sub
End Class
