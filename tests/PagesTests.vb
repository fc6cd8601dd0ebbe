' Tests for the page-related forms, run end to end against the running program. They log in, write
' small solid-colour JPEG files under the program folder, and drive the forms through button
' clicks, handlers raised by name, and mouse messages built by hand. Then they check labels,
' colours, grids, image sizes and the message texts gathered by a Messages scope. Forms come from
' the My.Forms default instances, and each test disposes them in its Finally block through
' CloseAll, so the next test starts with fresh instances. Image files must exist before the step
' that loads them.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Reflection

''' <summary>
''' Pages: the page manager (Options "Page Preview" basket), its full page / advertisement previews
''' and page log, the page preview ("Page Progress"), its report, the ad plan ("Ad Matrix") and the
''' Bellevan portal window.
''' </summary>
Public Class PagesTests

    ''' <summary>
    ''' Runs once, before the first test instance is built, so the settings that MakeImage, AdFolder
    ''' and the forms read are loaded before any test.
    ''' </summary>
    Shared Sub New()
        Module1.LoadSettings()
        Watchdog.Start()
    End Sub

    ''' <summary>
    ''' Reads an instance field of any visibility by reflection. The name must be a field of the
    ''' target's runtime type, and the value must cast to T.
    ''' </summary>
    Private Shared Function Field(Of T)(ByVal target As Object, ByVal name As String) As T
        Return DirectCast(target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(target), T)
    End Function

    ''' <summary>A small JPEG at a path under the program folder (the server folders of the settings).</summary>
    Private Shared Sub MakeImage(ByVal file As String, ByVal colour As Color, Optional ByVal width As Integer = 40, Optional ByVal height As Integer = 56)
        ' Relative paths such as "server/GALVEVO/PAGES/..." are resolved against the program
        ' folder. Rooted paths, such as those built from AdFolder, are used unchanged.
        Dim full As String = If(Path.IsPathRooted(file), file, Path.Combine(Application.StartupPath, file))
        ' Bitmap.Save fails when the folder is missing. CreateDirectory also does nothing harmful
        ' when the folder already exists.
        Directory.CreateDirectory(Path.GetDirectoryName(full))
        Using b As New Bitmap(width, height)
            Using g As Graphics = Graphics.FromImage(b)
                ' A solid fill makes the picked colour readable back from the screen, as the
                ' thumbnail colour check does.
                g.Clear(colour)
            End Using
            ' The default size is 40×56, so other widths (120, 80, 60, 33) show which of several
            ' files a form actually loaded.
            b.Save(full, ImageFormat.Jpeg)
        End Using
    End Sub

    ''' <summary>Waits for an async picture load.</summary>
    Private Shared Function Loaded(ByVal pb As PictureBox) As Boolean
        ' Polls for up to five seconds. DoEvents lets the async load's completion run on this
        ' thread. A timeout returns False, so the caller's Assert fails instead of hanging.
        Dim until As Date = Now.AddSeconds(5)
        While pb.Image Is Nothing AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return pb.Image IsNot Nothing
    End Function

    Private Const WM_MOUSEMOVE As Integer = &H200
    Private Const WM_LBUTTONDOWN As Integer = &H201
    Private Const WM_LBUTTONUP As Integer = &H202
    Private Const WM_LBUTTONDBLCLK As Integer = &H203

    ''' <summary>Hands the control a mouse message as Mono's X11 driver does for the real mouse.</summary>
    Private Shared Sub Mouse(ByVal c As Control, ByVal msg As Integer, ByVal x As Integer, ByVal y As Integer, Optional ByVal leftDown As Boolean = True)
        ' WParam 1 is the left-button-held flag. LParam packs y into the high word and x into the
        ' low word: x=20, y=28 gives (28<<16) Or 20 = &H1C0014.
        Dim m As Message = Message.Create(c.Handle, msg, New IntPtr(If(leftDown, 1, 0)), New IntPtr((y << 16) Or (x And &HFFFF)))
        ' WndProc is protected, so it is reached by reflection. The message goes through the
        ' control's own mouse handling with no real pointer or focus. Reading c.Handle creates the
        ' handle if needed.
        GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, New Object() {m})
    End Sub

    ''' <summary>A click on the middle of the control: button down, button up.</summary>
    Private Shared Sub ClickOn(ByVal c As Control)
        ' Centre point by integer division: a 100×140 box is clicked at (50,70).
        Mouse(c, WM_LBUTTONDOWN, c.Width \ 2, c.Height \ 2)
        Mouse(c, WM_LBUTTONUP, c.Width \ 2, c.Height \ 2, False)
        ' Lets any messages posted by the click handlers run before the test asserts.
        Application.DoEvents()
    End Sub

    ''' <summary>A double-click as the X11 driver delivers it: down, up, double-click down, up.</summary>
    Private Shared Sub DoubleClickOn(ByVal c As Control)
        ' The first down/up pair counts as a click. The double-click message that follows raises
        ' the control's double-click handling.
        Mouse(c, WM_LBUTTONDOWN, c.Width \ 2, c.Height \ 2)
        Mouse(c, WM_LBUTTONUP, c.Width \ 2, c.Height \ 2, False)
        Mouse(c, WM_LBUTTONDBLCLK, c.Width \ 2, c.Height \ 2)
        Mouse(c, WM_LBUTTONUP, c.Width \ 2, c.Height \ 2, False)
        Application.DoEvents()
    End Sub

    Private Shared Function ShownImage(ByVal viewer As AxGdViewerPro3.AxGdViewer) As Image
        ' The viewer shows its image in its first PictureBox child. First throws if the viewer has
        ' none.
        Return viewer.Controls.OfType(Of PictureBox)().First().Image
    End Function

    ''' <summary>The ad dummy folder of the setting, for the page manager's date.</summary>
    Private Shared Function AdFolder(ByVal day As Date) As String
        ' The AdPreview_path setting goes through the changepath helpers, then gets an eight-digit
        ' year-month-day folder and the edition folder "CTY".
        Return Path.Combine(changepath.pathchnage(changepath.Add_ServerName(Module1.AppSetting("AdPreview_path", ""))), day.ToString("yyyyMMdd"), "CTY")
    End Function

    ''' <summary>Page Progress from the main window, on the first centre and edition of the day.</summary>
    Private Shared Function PageProgress(ByVal f As Deskinchargeform, ByVal day As Date) As frmpagepreview
        ' Same order as a user: the centre first, because choosing it fills the edition list, then
        ' the date, then the edition, then Go.
        f.btnpageprogress.PerformClick()
        ' The default instance is the one the button showed, so the test works with the visible
        ' form.
        Dim pp As frmpagepreview = Galvevo.My.MyProject.Forms.frmpagepreview
        pp.cmbcenter.SelectedIndex = 0
        pp.dtpeddate.Value = day
        pp.cmbedition.SelectedIndex = 0
        pp.Btngo.PerformClick()
        Return pp
    End Function

    ''' <summary>The main window, as after login.</summary>
    Private Shared Function OpenMain() As Deskinchargeform
        Login()
        Dim f As Deskinchargeform = Galvevo.My.MyProject.Forms.Deskinchargeform
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Options > "Page Preview", as a user clicks it.</summary>
    Private Shared Function OpenPageManager(ByVal f As Deskinchargeform) As frmpagemanager
        ' Found by its caption. First throws if the Options menu has no "Page Preview" item.
        Dim item As ToolStripItem = f.OptionsTool.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = "Page Preview")
        item.Select()
        ' Raises the form's menu handler by name with the clicked item, as a real menu click
        ' would, after selecting the item.
        Invoke(f, "optiontool_selectshenged", f.OptionsTool, New ToolStripItemClickedEventArgs(item))
        Dim pm As frmpagemanager = Galvevo.My.MyProject.Forms.frmpagemanager
        Application.DoEvents()
        Return pm
    End Function

    ''' <summary>
    ''' Disposes in argument order. Nothing entries are skipped, because a test can fail before its
    ''' form variable is set.
    ''' </summary>
    Private Shared Sub CloseAll(ByVal ParamArray forms() As Form)
        For Each x As Form In forms
            If x IsNot Nothing Then x.Dispose()
        Next
    End Sub

    ' ---------------------------------------------------------------- page manager

    <Fact>
    Public Sub Page_Preview_basket_opens_the_page_manager_with_centres_and_editions()
        ' Logs in as the default user, whose 'Eg' right the centre assertions depend on.
        Dim f As Deskinchargeform = OpenMain()
        Dim pm As frmpagemanager = Nothing
        Using m As New Messages
            Try
                Assert.True(f.btnpageprogress.Visible)
                pm = OpenPageManager(f)
                Assert.True(pm.Visible)
                ' The date defaults to today before 04:00 and to tomorrow from then on: at 03:59
                ' it shows today, at 04:00 tomorrow.
                Assert.Equal(If(Hour(Now) < 4, Today, Today.AddDays(1)), pm.dtfrom.Value.Date)
                ' The 'Eg' right lists its printing centres and shows the centre combo.
                Assert.True(pm.Cmb_center.Visible)
                ' Items are compared by ToString, so the combo's item objects do not matter, only
                ' their captions.
                Assert.Equal(New String() {"Head Office"}, pm.Cmb_center.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray())
                Assert.Equal(New String() {"City Edition"}, pm.cmbeditions.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray())
                Assert.Equal("Page-1", pm._lblInfo_0.Text)
                Assert.Empty(m.Texts)
            Finally
                ' The page manager is disposed before the main window that opened it.
                CloseAll(pm, f)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Page_manager_without_the_centre_right_lists_the_users_own_centre()
        ' A user without the centre right. The form is created with New rather than the default
        ' instance, so it is built after this login.
        Login("priya")
        Dim pm As New frmpagemanager
        Try
            pm.Show()
            Application.DoEvents()
            ' The combo is hidden but still holds the user's own centre as its text.
            Assert.False(pm.Cmb_center.Visible)
            Assert.Equal("Head Office", pm.Cmb_center.Text)
            ' The hidden combo does not list the editions itself: fill_center does.
            Assert.Equal(New String() {"City Edition"}, pm.cmbeditions.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray())
        Finally
            pm.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Choosing_an_edition_shows_pages_ads_and_the_status_grids()
        ' The thumbnail file is the edition code, the two-digit page number and "10". The page
        ' label below shows the same name without the "10".
        MakeImage("server/GALVEVO/PAGES/CTY0110.jpg", Color.SteelBlue)
        Dim f As Deskinchargeform = OpenMain()
        Dim pm As frmpagemanager = Nothing
        Using m As New Messages
            Try
                pm = OpenPageManager(f)
                ' The ad folder depends on the page manager's date, which is only known once the
                ' form is open, so the ad file is written after opening.
                MakeImage(Path.Combine(AdFolder(pm.dtfrom.Value), "1.JPG"), Color.Orange)
                pm.cmbeditions.SelectedIndex = 0
                Application.DoEvents()
                ' Selecting an edition fills the page list with one entry per page of that
                ' edition.
                Assert.Equal(12, pm.cmbpageno.Items.Count)
                ' Page 1 is out (green) and has its thumbnail; page 2 is not out.
                Assert.Equal("server/GALVEVO/PAGES/CTY01.jpg", pm._lblpath_0.Text)
                Assert.Equal(Color.Green, pm.PictureBox1.BackColor)
                Assert.Equal(Color.Black, pm.PictureBox2.BackColor)
                Assert.True(Loaded(pm.PictureBox1))
                ' A page without a preview shows the blank page shipped with the program.
                Assert.True(Loaded(pm.PictureBox3))
                ' 100×140 is the program's blank page, distinct from the 40×56 fixtures, so it
                ' proves no preview file was found for page 3.
                Assert.Equal(New Size(100, 140), pm.PictureBox3.Image.Size)
                ' Ad dummies: status of the latest version, image from the AdPreview_path folder.
                Assert.Equal("Page-1 Released", pm._Ad_lblInfo_0.Text)
                Assert.Equal("Page-2 Received", pm._Ad_lblInfo_1.Text)
                Assert.Equal(Color.Green, pm.PicBox1.BackColor)
                Assert.True(Loaded(pm.PicBox1))
                ' Page 2 has no ad file in the folder, so its path label is empty.
                Assert.Equal("", pm._Ad_lblpath_1.Text)
                ' Side grids: completed page 1, page 2 under process on MAC-07, ad/edit share of page 1.
                Assert.Equal(1, pm.DGVCompleted.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
                Dim under As DataTable = DirectCast(pm.DGVUnderProc.DataSource, DataTable)
                Assert.Equal(1, under.Rows.Count)
                Assert.Equal("MAC-07", under.Rows(0)("Machine").ToString)
                Dim ads As DataTable = DirectCast(pm.DGV_ADVT.DataSource, DataTable)
                Assert.Equal(1, ads.Rows.Count)
                Assert.Equal("40%", ads.Rows(0)("Ad").ToString)
                Assert.Empty(m.Texts)
            Finally
                CloseAll(pm, f)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Both page files exist, so a wrong jump back to page 1 or 2 would show a path.
    ''' </summary>
    <Fact>
    Public Sub Next_and_previous_arrows_move_by_sixteen_pages_and_stop_at_the_first()
        MakeImage("server/GALVEVO/PAGES/CTY0110.jpg", Color.SteelBlue)
        MakeImage("server/GALVEVO/PAGES/CTY0210.jpg", Color.SteelBlue)
        Dim f As Deskinchargeform = OpenMain()
        Dim pm As frmpagemanager = Nothing
        Using m As New Messages
            Try
                pm = OpenPageManager(f)
                pm.cmbeditions.SelectedIndex = 0
                Application.DoEvents()
                ' The next arrow moves the first slot from page 1 to page 17 (1 + 16). Page 17 has
                ' no file, so its path is empty.
                ClickOn(pm.PictureBox18)
                Assert.Equal("Page-17", pm._lblInfo_0.Text)
                Assert.Equal("", pm._lblpath_0.Text)
                ' OK re-applies the current selection without moving the thumbnail window.
                pm.cmbok.PerformClick()
                Assert.Equal("Page-17", pm._lblInfo_0.Text)
                ClickOn(pm.PictureBox17)
                Assert.Equal("Page-1", pm._lblInfo_0.Text)
                Assert.Equal(Color.Green, pm.PictureBox1.BackColor)
                Assert.Empty(m.Texts)
                ' A second previous click from page 1 would go below page 1, so only the message
                ' appears.
                ClickOn(pm.PictureBox17)
                Assert.Equal(New String() {"You are on first page.."}, m.Texts.ToArray())
            Finally
                CloseAll(pm, f)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Double_click_on_a_page_opens_its_full_preview_with_designer_and_machine()
        ' The full-size page: the preview's name with "100" before the extension.
        MakeImage("server/GALVEVO/PAGES/CTY01100.jpg", Color.White, 120)
        Dim f As Deskinchargeform = OpenMain()
        Dim pm As frmpagemanager = Nothing
        Using m As New Messages
            Try
                pm = OpenPageManager(f)
                DoubleClickOn(pm.PictureBox1)
                ' Without an edition the double-click only shows this message and opens no
                ' preview.
                Assert.Equal(New String() {"Please Select a Edition First"}, m.Texts.ToArray())
                pm.cmbeditions.SelectedIndex = 0
                Application.DoEvents()
                DoubleClickOn(pm.PictureBox1)
                ' Last picks the preview this double-click just opened.
                Dim fp As FullPreview = Application.OpenForms.OfType(Of FullPreview)().Last()
                Try
                    Assert.Equal("Edition: City Edition |", fp.lbl_edition_name.Text)
                    Assert.Equal("Page No: 01 |", fp.imgcap.Text)
                    Assert.Equal("Name: Anil Mehta |", fp.lbldesigner.Text)
                    Assert.Equal("Machine: MAC-03 |", fp.lbl_machine.Text)
                    ' Width 120 proves the "100" full-size file was shown, not the 40-wide
                    ' thumbnail.
                    Assert.Equal(120, ShownImage(fp.AxGdViewer1).Width)
                Finally
                    fp.Dispose()
                End Try
                ' After the double-click, the page's frame takes this OLE colour.
                Assert.Equal(System.Drawing.ColorTranslator.FromOle(&HFFFF), pm._Picture1_0.BackColor)
            Finally
                CloseAll(pm, f)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Double_click_on_an_ad_opens_its_dummy()
        Dim f As Deskinchargeform = OpenMain()
        Dim pm As frmpagemanager = Nothing
        Try
            pm = OpenPageManager(f)
            ' The form's date is set on opening, so the ad files are written after it.
            Dim folder As String = AdFolder(pm.dtfrom.Value)
            MakeImage(Path.Combine(folder, "1.JPG"), Color.Orange)
            MakeImage(Path.Combine(folder, "3.JPG"), Color.Orange)
            ' Page 1 has its full-size ("-10") file; page 3 only its dummy.
            MakeImage(Path.Combine(folder, "1-10.JPG"), Color.Orange, 80)
            pm.cmbeditions.SelectedIndex = 0
            Application.DoEvents()
            DoubleClickOn(pm.PicBox1)
            Dim fa As FullPreview_AD = Application.OpenForms.OfType(Of FullPreview_AD)().Last()
            Try
                ' Width 80 proves the "-10" full-size file is preferred when it exists.
                Assert.Equal(80, ShownImage(fa.AxGdViewer1).Width)
            Finally
                fa.Dispose()
            End Try
            DoubleClickOn(pm.PicBox3)
            fa = Application.OpenForms.OfType(Of FullPreview_AD)().Last()
            Try
                ' Page 3 has no "-10" file, so the 40-wide dummy is shown instead.
                Assert.Equal(40, ShownImage(fa.AxGdViewer1).Width)
            Finally
                fa.Dispose()
            End Try
        Finally
            CloseAll(pm, f)
        End Try
    End Sub

    <Fact>
    Public Sub Dragging_a_splitter_lays_the_thumbnails_out_again()
        Dim f As Deskinchargeform = OpenMain()
        Dim pm As frmpagemanager = Nothing
        Try
            pm = OpenPageManager(f)
            Dim sc As SplitContainer = pm.SplitContainer2
            Dim h As Integer = sc.Panel1.Height
            Dim r As Rectangle = sc.SplitterRectangle
            ' Grabs the middle of the splitter bar so the press lands on it.
            Dim x As Integer = r.X + r.Width \ 2, y As Integer = r.Y + r.Height \ 2
            Mouse(sc, WM_LBUTTONDOWN, x, y)
            ' Drags the bar 60 pixels up, so Panel1 shrinks by 60.
            Mouse(sc, WM_MOUSEMOVE, x, y - 60)
            Mouse(sc, WM_LBUTTONUP, x, y - 60, False)
            Application.DoEvents()
            Assert.Equal(h - 60, sc.Panel1.Height)
            ' The thumbnail height is half of Panel1 minus 50, plus 7. A 300-high panel gives 150
            ' − 50 + 7 = 107. CInt rounds to even, so a 301-high panel gives 150.5 → 150 → 107.
            Assert.Equal(CInt((sc.Panel1.Height / 2) - 50) + 7, pm.PictureBox1.Height)
            ' Each page's caption sits two pixels below its thumbnail.
            Assert.Equal(pm.PictureBox1.Height + 2, pm._lblInfo_0.Top)
        Finally
            CloseAll(pm, f)
        End Try
    End Sub

    <Fact>
    Public Sub Page_log_needs_an_edition_and_lists_taken_up_and_released_pages()
        Dim f As Deskinchargeform = OpenMain()
        Dim pm As frmpagemanager = Nothing
        Dim log As Page_Log = Nothing
        Using m As New Messages
            Try
                pm = OpenPageManager(f)
                ' Both index and text are cleared so the handler sees no edition at all.
                pm.cmbeditions.SelectedIndex = -1
                pm.cmbeditions.Text = ""
                Invoke(pm, "btnlog_Click")
                Assert.Equal(New String() {"Please select edition"}, m.Texts.ToArray())
                ' The log is of the day the previews show (the date before the page manager's).
                pm.cmbeditions.SelectedIndex = 0
                ' The log covers the day before the page manager's date, so setting the date one
                ' day past NewsDay() shows that day's log.
                pm.dtfrom.Value = NewsDay().AddDays(1)
                Invoke(pm, "btnlog_Click")
                log = Galvevo.My.MyProject.Forms.Page_Log
                Application.DoEvents()
                Dim t As DataTable = DirectCast(log.DataGridView1.DataSource, DataTable)
                ' Rows come in this order: the two take-ups, then the release.
                Assert.Equal(New String() {"Taken up", "Taken up", "Released"}, t.Rows.Cast(Of DataRow).Select(Function(r) r("Action").ToString).ToArray())
            Finally
                CloseAll(log, pm, f)
            End Try
        End Using
    End Sub

    ' ---------------------------------------------------------------- page preview ("Page Progress")

    <Fact>
    Public Sub Page_Progress_opens_the_page_preview_with_my_pages_and_their_stories()
        MakeImage("server/GALVEVO/PAGES/CTY0110.jpg", Color.SteelBlue)
        MakeImage("server/GALVEVO/PAGES/CTY01.jpg", Color.SteelBlue)
        ' A story of its own placed on page 1 of the City Edition now.
        Dim code As String = "T-PG-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' The story body stores line breaks and double quotes as placeholder tokens, which reading
        ' the story must decode.
        Module1.conn.getqueryresult("insert into storyinfo (storycode,version,heading,story,author,status) values (@p0,1,@p1,'Line one<VBCRLF>Line <DBL-QTS>two<DBL-QTS>','E001','New')", code, "Heading " & code)
        ' Places the story on page 1 with flow 'Y', version 1, at the current time, so it belongs
        ' to today's page.
        Module1.conn.getqueryresult("insert into storypageassignmentdetails (storycode,edsupcode,flow,pageno,storyflowtime,versioncode) values (@p0,'1','Y','1',now(),1)", code)
        ' Its picture, whose thumbnail the story shows.
        Module1.conn.getqueryresult("insert into storypictures (path,storycode,scan,deskcode,caption,col,currentdate) values (@p0,@p1,'1','1','','2',now())", "GALVEVO\CENTERSTORIES\" & code & ".JPG", code)
        ' The thumbnail is 33 wide, unlike every other fixture, so the story picture can be told
        ' apart from page images.
        MakeImage(changepath.pathchnage(changepath.Add_ServerName("GALVEVO\PICTURES\THUMB\" & code & ".JPG")), Color.SteelBlue, 33)
        Dim f As Deskinchargeform = OpenMain()
        Dim pp As frmpagepreview = Nothing
        Using m As New Messages
            Try
                f.btnpageprogress.PerformClick()
                pp = Galvevo.My.MyProject.Forms.frmpagepreview
                Application.DoEvents()
                Assert.True(pp.Visible)
                Assert.Equal(New String() {"Head Office"}, pp.cmbcenter.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray())
                pp.cmbcenter.SelectedIndex = 0
                Assert.Equal(New String() {"City Edition"}, pp.cmbedition.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray())
                pp.dtpeddate.Value = Today
                pp.cmbedition.SelectedIndex = 0
                pp.Btngo.PerformClick()
                Assert.True(pp.Panelpage.Visible)
                ' One thumbnail: page 1 is the only page assigned to E001 (quarkcomposingright).
                Dim thumbs As List(Of PictureBox) = pp.Panelpage.Controls.OfType(Of PictureBox)().Where(Function(p) p.Name.StartsWith("picturebox0")).ToList()
                Assert.Equal(1, thumbs.Count)
                Assert.True(Loaded(thumbs(0)))
                ClickOn(thumbs(0))
                Assert.True(Loaded(pp.pbpage))
                Assert.True(pp.zoomin.Visible)
                Dim headings As List(Of String) = DirectCast(pp.DGstory.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("Heading").ToString).ToList()
                Assert.Contains("Heading " & code, headings)
                ' Reading a story decodes the stored placeholders.
                Dim i As Integer = headings.IndexOf("Heading " & code)
                ' The current cell is set to the clicked row before raising the handler, matching
                ' the state a real click leaves.
                pp.DGstory.CurrentCell = pp.DGstory.Rows(i).Cells("Heading")
                Invoke(pp, "DGstory_CellContentClick", pp.DGstory, New DataGridViewCellEventArgs(0, i))
                ' Carriage returns are removed so the check does not depend on the text box's line
                ' endings.
                Assert.Equal("Line one" & vbLf & "Line ""two""", pp.RTBstory.Text.Replace(vbCr, ""))
                Assert.True(pp.pbstyimage.Visible)
                Dim until As Date = Now.AddSeconds(5)
                ' Loaded returns as soon as any image is present, so this also waits until the
                ' story's own 33-wide picture has replaced it.
                While Not (Loaded(pp.pbstyimage) AndAlso pp.pbstyimage.Image.Width = 33) AndAlso Now < until
                    Application.DoEvents()
                End While
                Assert.Equal(33, pp.pbstyimage.Image.Width)
                Assert.Empty(m.Texts)
            Finally
                CloseAll(pp, f)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Page_preview_draws_a_thumbnail_of_its_boxs_size_and_a_page_without_stories_lists_none()
        ' A 90×100 SteelBlue preview, drawn at the size of its box.
        MakeImage("server/GALVEVO/PAGES/CTY0110.jpg", Color.SteelBlue, 90, 100)
        Dim f As Deskinchargeform = OpenMain()
        Dim pp As frmpagepreview = Nothing
        Using m As New Messages
            Try
                ' The day after the news day has page previews but no placed stories.
                pp = PageProgress(f, NewsDay().AddDays(1))
                Dim thumb As PictureBox = pp.Panelpage.Controls.OfType(Of PictureBox)().First(Function(p) p.Name.StartsWith("picturebox0"))
                Assert.True(Loaded(thumb))
                Dim c As Color = ScreenColor(thumb)
                ' SteelBlue is RGB (70,130,180). JPEG and scaling shift the values a little, so
                ' ranges are checked rather than exact colours.
                Assert.True(c.B > 150 AndAlso c.R < 120, c.ToString())
                ClickOn(thumb)
                Assert.Empty(m.Texts)
                Assert.Equal(0, pp.DGstory.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            Finally
                CloseAll(pp, f)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Page_preview_shows_only_the_thumbnails_of_the_chosen_date()
        MakeImage("server/GALVEVO/PAGES/CTY0110.jpg", Color.SteelBlue)
        Dim f As Deskinchargeform = OpenMain()
        Dim pp As frmpagepreview = Nothing
        Using m As New Messages
            Try
                ' Another centre's edition of the same name does not hide this one's pages.
                Module1.conn.getqueryresult("insert into editions (description,centercode,publicationcode,editioncode) values ('City Edition','2','2','99')")
                pp = PageProgress(f, Today)
                Dim thumbs As Func(Of Integer) = Function() pp.Panelpage.Controls.OfType(Of PictureBox)().Count(Function(p) p.Name.StartsWith("picturebox0"))
                Assert.Equal(1, thumbs())
                ' A date without previews shows none; back on today, page 1 is there once.
                pp.dtpeddate.Value = Today.AddDays(-3)
                Assert.Equal(0, thumbs())
                pp.dtpeddate.Value = Today
                ' Back on today, page 1 is shown once, not added again beside an earlier copy.
                Assert.Equal(1, thumbs())
                Assert.Empty(m.Texts)
            Finally
                Module1.conn.getqueryresult("delete from editions where editioncode='99'")
                CloseAll(pp, f)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Page_preview_zooms_and_drags_the_page_and_resets_it()
        Dim f As Deskinchargeform = OpenMain()
        Dim pp As frmpagepreview = Nothing
        Try
            f.btnpageprogress.PerformClick()
            pp = Galvevo.My.MyProject.Forms.frmpagepreview
            pp.Btngo.PerformClick()
            Dim w As Integer = pp.pbpage.Width
            ClickOn(pp.zoomin)
            ' Zoom-in grows the width by 30%: 400 becomes 400 + 400 × 30 / 100 = 520.
            Assert.Equal(CInt(w + w * 30 / 100), pp.pbpage.Width)
            Assert.Equal(PictureBoxSizeMode.StretchImage, pp.pbpage.SizeMode)
            ' Zoomed in, the page follows the mouse while the left button is held.
            Dim at As Point = pp.pbpage.Location
            Mouse(pp.pbpage, WM_LBUTTONDOWN, 10, 10)
            Mouse(pp.pbpage, WM_MOUSEMOVE, 30, 25)
            Mouse(pp.pbpage, WM_LBUTTONUP, 30, 25, False)
            ' Zoomed in, a drag of (20,15) moves the page by the same amount.
            Assert.Equal(New Point(at.X + 20, at.Y + 15), pp.pbpage.Location)
            ClickOn(pp.zoomout)
            Assert.Equal(w, pp.pbpage.Width)
            Assert.Equal(PictureBoxSizeMode.Zoom, pp.pbpage.SizeMode)
            ' Zoomed out, it stays put.
            at = pp.pbpage.Location
            Mouse(pp.pbpage, WM_LBUTTONDOWN, 10, 10)
            Mouse(pp.pbpage, WM_MOUSEMOVE, 30, 25)
            Mouse(pp.pbpage, WM_LBUTTONUP, 30, 25, False)
            ' Zoomed out, the same drag leaves the location unchanged.
            Assert.Equal(at, pp.pbpage.Location)
        Finally
            CloseAll(pp, f)
        End Try
    End Sub

    <Fact>
    Public Sub Page_preview_downloads_the_full_page_once_a_page_is_open()
        MakeImage("server/GALVEVO/PAGES/CTY0110.jpg", Color.SteelBlue)
        MakeImage("server/GALVEVO/PAGES/CTY01.jpg", Color.SteelBlue, 60)
        ' A unique temporary file, deleted in the Finally block.
        Dim target As String = Path.Combine(Path.GetTempPath(), "galvevo-page-" & Guid.NewGuid().ToString("N") & ".jpg")
        Dim f As Deskinchargeform = OpenMain()
        Dim pp As frmpagepreview = Nothing
        Using m As New Messages
            Try
                pp = PageProgress(f, Today)
                ' No page open yet: nothing to download, and no error.
                pp.Btndownload.PerformClick()
                Assert.Empty(m.Texts)
                ClickOn(pp.Panelpage.Controls.OfType(Of PictureBox)().First(Function(p) p.Name.StartsWith("picturebox0")))
                ' The download writes to this path on the second click.
                m.SaveAs = target
                pp.Btndownload.PerformClick()
                Assert.Empty(m.Texts)
                Using img As Image = Image.FromFile(target)
                    ' Width 60 proves the full page "CTY01.jpg" was downloaded, not the 40-wide
                    ' thumbnail.
                    Assert.Equal(60, img.Width)
                End Using
            Finally
                CloseAll(pp, f)
                If File.Exists(target) Then File.Delete(target)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Page_preview_date_change_without_an_edition_gives_no_error_and_report_lists_stories()
        Dim f As Deskinchargeform = OpenMain()
        Dim pp As frmpagepreview = Nothing
        Dim r As frmreport = Nothing
        Using m As New Messages
            Try
                f.btnpageprogress.PerformClick()
                pp = Galvevo.My.MyProject.Forms.frmpagepreview
                ' Changing the date before a centre and edition are chosen must not raise an
                ' error.
                pp.dtpeddate.Value = Today.AddDays(-3)
                Application.DoEvents()
                Assert.Empty(m.Texts)
                pp.cmbcenter.SelectedIndex = 0
                pp.cmbedition.SelectedIndex = 0
                pp.dtpeddate.Value = Today
                ' The report handler is raised by name. It lists the stories of the chosen centre,
                ' edition and date.
                Invoke(pp, "btmreport_Click")
                r = Galvevo.My.MyProject.Forms.frmreport
                Application.DoEvents()
                Dim t As DataTable = DirectCast(r.DataGridView1.DataSource, DataTable)
                Assert.Contains(t.Rows.Cast(Of DataRow), Function(x) x("Page_No").ToString = "1")
                Assert.Empty(m.Texts)
            Finally
                CloseAll(r, pp, f)
            End Try
        End Using
    End Sub

    ' ---------------------------------------------------------------- ad plan ("Ad Matrix"), Bellevan

    <Fact>
    Public Sub Ad_Matrix_lists_the_latest_version_of_each_page_of_an_edition()
        Dim f As Deskinchargeform = OpenMain()
        Dim ap As frmadplan = Nothing
        Using m As New Messages
            Try
                f.ToolStripadstatus.PerformClick()
                ap = Galvevo.My.MyProject.Forms.frmadplan
                Application.DoEvents()
                ' The ad dummies are for the day after the news day (a night user picks it).
                ap.dtfrom.Value = NewsDay().AddDays(1)
                Assert.Equal(New String() {"CTY"}, ap.cmbedition.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray())
                ' Another date lists the editions of that date (none here).
                ap.dtfrom.Value = Today.AddDays(5)
                ' A date with no ad dummies empties the list. Going back to the first date fills
                ' it again.
                Assert.Empty(ap.cmbedition.Items)
                ap.dtfrom.Value = NewsDay().AddDays(1)
                Assert.Equal(1, ap.cmbedition.Items.Count)
                ap.btnsearch.PerformClick()
                ' Searching without an edition only gives this message. It is cleared so the later
                ' empty check covers only the real search.
                Assert.Equal(New String() {"Please select Edition"}, m.Texts.ToArray())
                m.Texts.Clear()
                ap.cmbedition.SelectedIndex = 0
                ap.btnsearch.PerformClick()
                Dim rows As List(Of DataGridViewRow) = ap.DGV_ADVT.Rows.Cast(Of DataGridViewRow).Where(Function(x) Not x.IsNewRow).ToList()
                ' One row per page, each with its latest version only: page 1 at version 2, page 2
                ' at version 1.
                Assert.Equal(New String() {"1|2|Released|Mixed", "2|1|Received|Editorial"}, rows.Select(Function(x) x.Cells("PageNo").Value.ToString & "|" & x.Cells("Version").Value.ToString & "|" & x.Cells("Status").Value.ToString & "|" & x.Cells("PageType").Value.ToString).ToArray())
                ' Released status cells are painted light green.
                Assert.Equal(Color.LightGreen, rows(0).Cells("Status").Style.BackColor)
                Assert.Empty(m.Texts)
                ap.btncancel.PerformClick()
                ' Cancel hides the ad plan rather than disposing it. CloseAll disposes it
                ' afterwards.
                Assert.False(ap.Visible)
            Finally
                CloseAll(ap, f)
            End Try
        End Using
    End Sub
End Class
