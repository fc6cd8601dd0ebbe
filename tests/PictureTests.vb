' Drives the picture screens end to end through their real forms, a test database connection and
' files on the server paths, then checks the tables, the photo log and the written files. Fixture
' helpers seed photos and their files (NewPhoto, MakeFiles, LibraryPhoto, LibraryFile), open a
' screen (OpenPictureView, OpenPhotoManager, OpenCropWindow, SearchLibrary) and act on grid rows
' found by register path (RowOf, Tick, SelectRow, RightClick, DoubleClickRow). Modal windows are
' handled either by Messages, which collects message texts, or by the Dialogs timer, which also
' fills InputBoxes and file dialogs and passes other modals to a callback. Forms are the project's
' default instances, so tests dispose them in Finally to get fresh ones next time, and tests that
' change shared rows or settings put them back there.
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

    ''' <summary>
    ''' Runs once, before the first member of the class is used, so settings are loaded and
    ''' Watchdog.Start has been called before any form opens or any query runs.
    ''' </summary>
    Shared Sub New()
        Module1.LoadSettings()
        Watchdog.Start()
    End Sub

    ''' <summary>
    ''' Answers the modal windows the code opens, on the test's own message loop: message boxes are
    ''' recorded and closed with Answer; the InputBox gets InputText and OK; a file dialog gets
    ''' FileName (Cancel when empty) once it has stood 1.5 s (Mono makes its thumbnails on a thread
    ''' of its own first); any other modal form goes to OnModal.
    ''' </summary>
    Private Class Dialogs
        Implements IDisposable
        ''' <summary>
        ''' Text of each message box seen, in the order they appeared; tests compare the whole list,
        ''' so one unexpected box fails them.
        ''' </summary>
        Public ReadOnly Texts As New List(Of String)
        ''' <summary>
        ''' Result each message box is closed with; tests set Yes or No here before a call that asks
        ''' a Yes/No question.
        ''' </summary>
        Public Answer As DialogResult = DialogResult.OK
        ''' <summary>
        ''' Text typed into an InputBox; an empty value presses Cancel instead of OK.
        ''' </summary>
        Public InputText As String = ""
        ''' <summary>
        ''' Path a file dialog is answered with; an empty value cancels the dialog.
        ''' </summary>
        Public FileName As String = ""
        ''' <summary>
        ''' Called for a modal form that is not a message box, an InputBox or a file dialog; when
        ''' Nothing, such forms are left open.
        ''' </summary>
        Public OnModal As Action(Of Form)
        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread, so it keeps firing inside the nested
        ''' message loop a modal form runs, which lets the test answer a window the code under test
        ''' is blocked on.
        ''' </summary>
        Private ReadOnly _timer As New Timer With {.Interval = 50}
        ''' <summary>
        ''' Passed to DialogStood on each tick so it can time how long the current file dialog has
        ''' been up.
        ''' </summary>
        Private _dialogSeen As Date = Date.MinValue
        ''' <summary>
        ''' Set while a tick runs; answering a window can pump messages and raise another tick
        ''' before the first one returns.
        ''' </summary>
        Private _busy As Boolean

        Public Sub New()
            ' The timer starts with the object, so answering covers the whole Using block and ends
            ' at Dispose.
            AddHandler _timer.Tick, AddressOf Tick
            _timer.Start()
        End Sub

        Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
            ' A nested tick returns at once instead of answering the same form a second time.
            If _busy Then Return
            _busy = True
            Try
                ' A copy of the open forms is walked because closing a form changes
                ' Application.OpenForms while the loop runs.
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    ' Only forms shown with ShowDialog are answered; ordinary windows the test
                    ' opened are left alone.
                    If Not f.Modal Then Continue For
                    Dim fl As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
                    ' Message boxes are recognised by the name of their form type; setting
                    ' DialogResult on a modal form ends its ShowDialog with that result.
                    If f.GetType().Name.Contains("MessageBox") Then
                        Texts.Add(MessageText(f))
                        f.DialogResult = Answer
                    ElseIf f.GetType().Name = "DialogForm" Then
                        ' A file dialog's window keeps its FileDialog in a private field called
                        ' owner; windows of the same type with another owner go to OnModal.
                        Dim owner As Object = f.GetType().GetField("owner", fl).GetValue(f)
                        If TypeOf owner Is FileDialog Then
                            ' Until DialogStood says the dialog has stood long enough the form is
                            ' skipped and tried again on a later tick.
                            If Not DialogStood(_dialogSeen) Then Continue For
                            AnswerFile(DirectCast(owner, FileDialog), FileName)
                        ElseIf OnModal IsNot Nothing Then
                            OnModal(f)
                        End If
                    ElseIf f.GetType() Is GetType(Form) AndAlso f.Controls.OfType(Of TextBox).Any() Then
                        ' The InputBox: a plain form with a text box, OK and Cancel.
                        f.Controls.OfType(Of TextBox).First().Text = InputText
                        ' With empty InputText the Cancel button is pressed, so the InputBox
                        ' returns an empty string as when a user cancels; otherwise the text goes
                        ' in and OK is pressed.
                        f.Controls.OfType(Of Button).First(Function(b) b.Text = If(InputText = "", "Cancel", "OK")).PerformClick()
                    ElseIf OnModal IsNot Nothing Then
                        ' Any other modal, such as a print or send window, is left to the test's
                        ' callback.
                        OnModal(f)
                    End If
                Next
            Finally
                ' Cleared in Finally so one failing tick does not block all later ones.
                _busy = False
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Once disposed no more windows are answered.
            _timer.Dispose()
        End Sub
    End Class

    ''' <summary>The server file of a register path (as the forms open it).</summary>
    Private Shared Function ServerFile(ByVal registerPath As String) As String
        ' The register path is first given the server name by Add_ServerName, then mapped by
        ' pathchnage to the file the forms open, so tests read and write the same files as the
        ' code under test.
        Return CStr(changepath.pathchnage(changepath.Add_ServerName(registerPath)))
    End Function

    ''' <summary>
    ''' Writes a small JPEG for a register photo into every folder the forms read it from: the
    ''' original, the thumbnail, the large view, the semi-processed and the processed image.
    ''' </summary>
    Private Shared Sub MakeFiles(ByVal registerPath As String)
        ' The same picture goes to five places: the first entry leaves the path as it is (the
        ' original), the others swap the CENTERSTORIES segment, so
        ' ...\CENTERSTORIES\ddMMyy\T_1A2B3C4D.JPG becomes
        ' ...\PICTURES\THUMB\ddMMyy\T_1A2B3C4D.JPG.
        For Each folder As String In New String() {"CENTERSTORIES", "PICTURES\THUMB", "PICTURES\LARGE", "SEMIPROCESSEDIMAGE", "PROCESSEDIMAGE"}
            ' Upper-casing first lets the replace match whatever case the register path uses; a
            ' path with no CENTERSTORIES segment gets all five copies written to one file.
            Dim file As String = ServerFile(registerPath.ToUpper().Replace("CENTERSTORIES", folder))
            ' CreateDirectory does nothing when the folder exists, so a day folder made earlier is
            ' reused.
            Directory.CreateDirectory(Path.GetDirectoryName(file))
            ' 160 by 120 is the size later checks rely on: previews waited for at width 160, the
            ' ~160~120 tag, and an 80 by 60 crop of an 80 by 60 drag.
            Using b As New Bitmap(160, 120)
                Using g As Graphics = Graphics.FromImage(b)
                    g.Clear(Color.SteelBlue)
                    ' An orange disc from (40,20) to (120,100) covers the centre (80,60) on a
                    ' steel-blue ground; the crop window test reads the screen there for orange,
                    ' and the print tests look for the blue.
                    g.FillEllipse(Brushes.Orange, 40, 20, 80, 80)
                End Using
                ' Saved as JPEG whatever extension the path carries.
                b.Save(file, ImageFormat.Jpeg)
            End Using
        Next
    End Sub

    ''' <summary>
    ''' A new photo of today on the user's desk (status New), with its files, for tests that
    ''' change a photo.
    ''' </summary>
    Private Shared Function NewPhoto(ByVal caption As String) As String
        ' The register path is MAIN_PATH\<day>\T_<8 hex>.JPG: the day is the current time minus
        ' Module1.definetime1 hours as ddMMyy, and eight upper-case hex characters of a new GUID
        ' keep the name apart from other tests and runs.
        Dim registerPath As String = Module1.MAIN_PATH & "\" & Date.Now.AddHours(-Module1.definetime1).ToString("ddMMyy") & "\T_" & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper() & ".JPG"
        ' toscanner and scanned are '0', which the tests treat as status New; deskcode '1' puts it
        ' on the user's desk and now() in today's list. The path and caption bind in order to @p0
        ' and @p1.
        Module1.conn.getqueryresult("insert into photoinfo (photocode,filepath,caption,filesize,format,deskcode,photographer,photodate,employeecode,source,sourcecode,converted,toscanner,scanned,col,parentdeskcode,languagecode,resolution,centercode) values (90,@p0,@p1,'1 MB','JPG','1','Ramesh Kumar',now(),'E001','Center','1','1','0','0','2','','1','300','1')", registerPath, caption)
        ' Files are written after the row, so the forms find both when they list and preview the
        ' photo.
        MakeFiles(registerPath)
        Return registerPath
    End Function

    ''' <summary>The main window after login, switched to its picture view (Options "Photo Manager").</summary>
    Private Shared Function OpenPictureView() As Deskinchargeform
        ' The main window is opened only after a user has logged in.
        Login()
        ' Every photo dated from getfunction.fromdate on gets its files, so seeded rows and photos
        ' of earlier tests have thumbnails and previews on disk when the grid loads.
        For Each r As DataRow In Rows("select filepath from photoinfo where photodate>=@p0", getfunction.fromdate()).Rows
            MakeFiles(r(0).ToString())
        Next
        ' The default instance is used, the one other forms of the program reach; disposing it at
        ' the end makes the next access create a new one.
        Dim f As Deskinchargeform = Galvevo.My.MyProject.Forms.Deskinchargeform
        f.Show()
        ' Show queues Load and the first paint; DoEvents runs them before the view is switched.
        Application.DoEvents()
        ' The picture view is chosen only after Load, and the second DoEvents lets the grid fill
        ' and its handlers run before the test touches it.
        f.ShowPictureGroup()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Index of the row whose filepath cell equals the register path, ignoring case; -1 when
    ''' absent, which tests assert to prove a photo left the list.
    ''' </summary>
    Private Shared Function RowOf(ByVal grid As DataGridView, ByVal registerPath As String) As Integer
        For Each r As DataGridViewRow In grid.Rows
            If String.Equals(CStr(r.Cells("filepath").Value), registerPath, StringComparison.OrdinalIgnoreCase) Then Return r.Index
        Next
        Return -1
    End Function

    Private Shared Function ListedFiles(ByVal grid As DataGridView) As List(Of String)
        Dim names As New List(Of String)
        For Each r As DataGridViewRow In grid.Rows
            ' Backslashes become slashes before GetFileName because on Unix only '/' separates
            ' path parts, and a Windows-style register path would come back whole.
            names.Add(Path.GetFileName(CStr(r.Cells("filepath").Value).Replace("\", "/")))
        Next
        Return names
    End Function

    Private Shared Sub Tick(ByVal grid As DataGridView, ByVal registerPath As String)
        Dim i As Integer = RowOf(grid, registerPath)
        ' Assert.True(False, ...) throws, so the next line is never reached with -1; the message
        ' lists the names that were shown to make a missing row easy to diagnose.
        If i < 0 Then Assert.True(False, registerPath & " is not listed in " & String.Join(",", ListedFiles(grid)))
        ' Cell 0 is the tick column; writing True ticks the row without a mouse click, and the
        ' buttons tested here act on ticked rows.
        grid.Rows(i).Cells(0).Value = True
    End Sub

    ''' <summary>A click on a row's file name cell (the old selection goes first, as with the mouse).</summary>
    Private Shared Sub SelectRow(ByVal grid As DataGridView, ByVal registerPath As String)
        Dim i As Integer = RowOf(grid, registerPath)
        Assert.True(i >= 0, registerPath & " is not listed")
        ' Messages records any message box raised while the selection changes; the check below
        ' expects none.
        Using m As New Messages
            ' The old selection is cleared first, so the selection handlers see only the new row.
            grid.ClearSelection()
            ' Making column 2 of the row current moves the current row and raises the grid's
            ' selection events, which fill the preview and the metadata boxes.
            grid.CurrentCell = grid.Rows(i).Cells(2)
            ' DoEvents lets those handlers and anything they queue run before the check.
            Application.DoEvents()
            Assert.Empty(m.Texts)
        End Using
    End Sub

    ''' <summary>A right click on a row of the picture grid (it picks the row the context menu acts on).</summary>
    Private Shared Sub RightClick(ByVal f As Deskinchargeform, ByVal registerPath As String)
        Dim i As Integer = RowOf(f.DataGridViewPicture, registerPath)
        Assert.True(i >= 0, registerPath & " is not listed")
        ' Column 2, row i, at (5,5) inside the cell with the right button: the arguments a real
        ' right press on the file name would carry.
        Dim args As New DataGridViewCellMouseEventArgs(2, i, 5, 5, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        ' The handler is private, so it is found and called through reflection; it picks the row
        ' the context-menu items then act on.
        GetType(Deskinchargeform).GetMethod("DataGridViewPicture_CellMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, New Object() {f.DataGridViewPicture, args})
    End Sub

    ''' <summary>
    ''' A real double click on a row's file name, as Mono's X11 driver delivers it: the pointer on
    ''' the cell, then down, up, double-click down, up.
    ''' </summary>
    Private Shared Sub DoubleClickRow(ByVal grid As DataGridView, ByVal registerPath As String)
        Dim i As Integer = RowOf(grid, registerPath)
        ' The row is scrolled to the top first because GetCellDisplayRectangle gives an empty
        ' rectangle for a row that is not on screen.
        grid.FirstDisplayedScrollingRowIndex = i
        Dim r As Rectangle = grid.GetCellDisplayRectangle(2, i, False)
        ' The centre of the file name cell in grid client coordinates: a cell at (100,40) sized
        ' 120 by 22 gives (160,51).
        Dim p As New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2)
        ' The screen cursor is moved there too, for code that reads the cursor position rather
        ' than the message.
        Cursor.Position = grid.PointToScreen(p)
        ' Left button down, up, double click, up, in the order the X11 driver sends a double
        ' click.
        For Each msg As Integer In New Integer() {&H201, &H202, &H203, &H202}
            ' wParam 1 marks the left button held during the down messages and 0 on the up; lParam
            ' packs y in the high word and x in the low one, so (160,51) becomes 51 * 65536 + 160.
            Dim m As Message = Message.Create(grid.Handle, msg, New IntPtr(If(msg = &H202, 0, 1)), New IntPtr((p.Y << 16) Or p.X))
            ' Delivered straight to the grid's WndProc, so the grid runs its own mouse and
            ' double-click handling at once instead of waiting in the queue.
            GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, New Object() {m})
        Next
        ' DoEvents lets forms opened by the double click show before the caller looks for them.
        Application.DoEvents()
    End Sub

    Private Shared Sub Invoke(ByVal target As Object, ByVal method As String)
        ' Calls a named event handler, public or not, with Nothing as sender and empty arguments;
        ' a wrong name ends in a NullReferenceException because GetMethod returns Nothing.
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, New Object() {Nothing, EventArgs.Empty})
    End Sub

    Private Shared Sub Pump(ByVal until As Func(Of Boolean), Optional ByVal seconds As Integer = 5)
        ' Pumps messages until the condition holds or the time runs out (5 s unless given); it
        ' returns quietly on timeout, so callers assert the condition afterwards.
        Dim stopAt As Date = Date.Now.AddSeconds(seconds)
        While Not until() AndAlso Date.Now < stopAt
            Application.DoEvents()
            ' The short sleep keeps the loop from spinning while background loads finish.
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
            ' The index is taken from the names list, which was built in grid row order.
            Dim cricket As DataGridViewRow = f.DataGridViewPicture.Rows(names.IndexOf("CRICKET_FINAL_01.JPG"))
            Assert.Equal("Attached", CStr(cricket.Cells("Status").Value))
            ' Cell 1 is the thumbnail column; an Image there means the THUMB file written by
            ' OpenPictureView was read.
            Assert.IsAssignableFrom(Of Image)(cricket.Cells(1).Value)
            ' The desk box opens on the user's own desk.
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
            ' Only the cricket photo's caption contains the search text, so the list shrinks to
            ' that one file.
            f.txtsearch.Text = "trophy"
            f.Searchpic.PerformClick()
            Assert.Equal(New List(Of String) From {"CRICKET_FINAL_01.JPG"}, ListedFiles(f.DataGridViewPicture))
            ' Another desk lists none of the City desk's photos.
            f.txtsearch.Text = ""
            ' With the search cleared and another desk chosen, Refresh lists that desk's photos in
            ' place of the search result.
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
        ' Sent and scanned, and linked to story C-1-3501 in storypictures, the photo counts as
        ' attached; the later checks read the edition and page of that story.
        Dim attached As String = NewPhoto("Attached photo")
        Module1.conn.getqueryresult("update photoinfo set toscanner='1', scanned='1' where filepath=@p0", attached)
        Module1.conn.getqueryresult("insert into storypictures (path, storycode, scan, deskcode, caption, col, currentdate) values (@p0, 'C-1-3501', '1', '1', 'Attached photo', '2', now())", attached)
        Dim f As Deskinchargeform = OpenPictureView()
        Try
            ' The seeded row with photocode 1 is selected; its caption and desk are then checked.
            SelectRow(f.DataGridViewPicture, Rows("select filepath from photoinfo where photocode=1").Rows(0)(0).ToString())
            Assert.Equal("New overhead tank in the eastern wards", f.txtcaption.Text)
            ' Country and city boxes are joined, so the check passes whichever of the two holds
            ' City.
            Assert.Equal("City", f.txtcountry.Text & f.txtcity.Text)
            ' For a New photo the tag names the large copy; the image itself arrives later, hence
            ' the Pump.
            Assert.Contains("PICTURES\LARGE", CStr(f.pbxPreview.Tag))
            Pump(Function() f.pbxPreview.Image IsNot Nothing)
            Assert.NotNull(f.pbxPreview.Image)
            ' An attached photo shows the processed image and the edition and page of its story.
            f.Refresh.PerformClick()
            SelectRow(f.DataGridViewPicture, attached)
            ' For an attached photo the preview comes from PROCESSEDIMAGE instead of the large
            ' copy.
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
                ' The first press, with no column chosen, must be refused with a single message.
                Tick(f.DataGridViewPicture, photo)
                f.Scaner.PerformClick()
                Assert.Equal(New List(Of String) From {"Select column first"}, m.Texts)
            ' Ticked again before the second press, so the test does not depend on the tick
            ' outliving the refused press.
            Tick(f.DataGridViewPicture, photo)
            ' Column 3 is chosen; storypictures must then hold that column and the photo's
            ' caption.
            f.comcolunm.Text = "3"
            f.Scaner.PerformClick()
            ' toscanner turns '1' and the grid status turns Assigned without a Refresh.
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
            ' All desks are listed, so the desk 2 photo can be ticked next to the assigned one.
            f.cmddesk.Text = "All"
            f.Refresh.PerformClick()
            Tick(f.DataGridViewPicture, assigned)
            Tick(f.DataGridViewPicture, other)
            f.comcolunm.Text = "2"
            f.Scaner.PerformClick()
            ' Neither ticked photo is sent: no storypictures row for either, and the other desk's
            ' photo keeps toscanner '0'.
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
        ' A composing right on Metro Edition page 5 for the test user gives the page tool a second
        ' edition; Finally deletes it because the table is shared with other tests.
        Rows("insert into quarkcomposingright (cperson, edutitle, edorsupcode, pageno) values ('E001', 'Metro Edition', '2', '5')")
        Dim f As Deskinchargeform = OpenPictureView()
        Try
                ' Pressed with nothing ticked, which is refused.
                f.PageAssign.PerformClick()
                Assert.Equal(New List(Of String) From {"Please select a valid picture"}, m.Texts)
                ' Cleared so the later check sees only the success message.
                m.Texts.Clear()
                Tick(f.DataGridViewPicture, photo)
                f.PageAssign.PerformClick()
                ' The tool is the default instance and is not modal, so the test fills its boxes
                ' directly.
                Dim tool As Frm_Pageassign_Tool = Galvevo.My.MyProject.Forms.Frm_Pageassign_Tool
                Assert.True(tool.Visible)
                ' Another edition picked first leaves none of its pages listed.
                tool.Cmb_page_edition.SelectedItem = "Metro Edition"
                ' Picking Metro Edition and then City Edition checks that the page list is
                ' replaced, not added to: only City Edition's page 1 remains.
                tool.Cmb_page_edition.SelectedItem = "City Edition"
                Assert.Equal({"1"}, tool.Cmb_page_no.Items.Cast(Of Object)().Select(Function(o) o.ToString()))
                tool.Cmb_page_no.SelectedIndex = 0
                tool.Btn_pageassign_ok.PerformClick()
                Assert.Equal(New List(Of String) From {"Picture Attached Sucessfully"}, m.Texts)
            Dim sp As DataTable = Rows("select storycode from storypictures where path=@p0", photo)
            Assert.Equal(1, sp.Rows.Count)
            ' The story the photo went to is found through storypictures; its page assignment must
            ' be page 1.
            Dim story As String = sp.Rows(0)(0).ToString()
            Assert.Equal("1", Rows("select pageno from storypageassignmentdetails where storycode=@p0", story).Rows(0)(0).ToString())
            Assert.Equal("1", Rows("select toscanner from photoinfo where filepath=@p0", photo).Rows(0)(0).ToString())
            ' Its picture story (language 2) opens in My Basket.
            f.ShowStoryGroup()
            ' The My Basket tab of the story view lists the new picture story; making its Heading
            ' cell current selects it.
            f.CustTabStory.SelectedIndex = Module1.Select_CustTabStory(f.CustTabStory, "My Basket")
            Application.DoEvents()
            Dim row As DataGridViewRow = f.DataGridViewStory.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("StoryCode").Value) = story)
            f.DataGridViewStory.CurrentCell = row.Cells("Heading")
            Application.DoEvents()
            ' Still a single message, so opening the story raised none.
            Assert.Equal(New List(Of String) From {"Picture Attached Sucessfully"}, m.Texts)
            Assert.Equal("Page assign test photo", f.txtheading.Text)
        Finally
            Rows("delete from quarkcomposingright where edutitle='Metro Edition'")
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
            ' The desk is set both by text and by index, so handlers of either change see
            ' National.
            d.cmbdesk.SelectedIndex = d.cmbdesk.FindStringExact("National")
            d.btntransfer.PerformClick()
            Dim r As DataRow = Rows("select deskcode, parentdeskcode from photoinfo where filepath=@p0", photo).Rows(0)
            ' deskcode moves to '2' and parentdeskcode keeps the desk it came from, '1'.
            Assert.Equal("2", r(0).ToString())
            Assert.Equal("1", r(1).ToString())
            ' The photo leaves the list without a Refresh.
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
                ' With an empty preview tag no picture counts as chosen, so Change Caption is
                ' refused.
                f.pbxPreview.Tag = ""
                f.Btn_Ccaption.PerformClick()
                Assert.Equal(New List(Of String) From {"Select an image first"}, m.Texts)
            SelectRow(f.DataGridViewPicture, photo)
            ' Change Caption, a language, the new text and Save make one caption change.
            f.Btn_Ccaption.PerformClick()
            f.comfontchange.Text = "English"
            f.txtcaption.Text = "New caption"
            f.Btn_cap_save.PerformClick()
            Assert.Equal("New caption", Rows("select caption from photoinfo where filepath=@p0", photo).Rows(0)(0).ToString())
            ' The old caption is kept in photoversion as version 1, and the history window must
            ' list exactly that row.
            Dim v As DataTable = Rows("select caption, version from photoversion where photopath=@p0", photo)
            Assert.Equal("Old caption", v.Rows(0)("caption").ToString())
            Assert.Equal("1", v.Rows(0)("version").ToString())
            ' The history lists the kept caption.
            f.btn_history.PerformClick()
            Dim h As Frm_photohistory = Galvevo.My.MyProject.Forms.Frm_photohistory
            Application.DoEvents()
            Assert.Equal(1, h.DGV_photohistory.Rows.Count)
            Assert.Equal("Old caption", CStr(h.DGV_photohistory.Rows(0).Cells("Caption").Value))
            ' The history window is disposed here, apart from the main form, so the next test gets
            ' a fresh one.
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
        ' toscanner '1' and a storypictures row with an empty story code: the photo is assigned
        ' but not attached.
        Module1.conn.getqueryresult("insert into storypictures (path, storycode, scan, deskcode, caption, col, currentdate) values (@p0, '', '0', '1', 'Pull back test photo', '2', now())", photo)
        Dim f As Deskinchargeform = OpenPictureView()
        Try
                f.PullBack.PerformClick()
                Assert.Equal(New List(Of String) From {"Select a valid picture to pullback"}, m.Texts)
            Tick(f.DataGridViewPicture, photo)
            f.PullBack.PerformClick()
            ' Pull back undoes the assignment: toscanner back to '0', the storypictures row
            ' deleted and the status New again.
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
        ' A story code with a random suffix, so no other test's story matches it.
        Dim story As String = "T-PIC-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Module1.conn.getqueryresult("update photoinfo set toscanner='1', scanned='1' where filepath=@p0", attached)
        Module1.conn.getqueryresult("insert into storypictures (path, storycode, scan, deskcode, caption, col, currentdate) values (@p0, @p1, '1', '1', 'Release test photo', '2', now())", attached, story)
        Dim fresh As String = NewPhoto("Not attached")
        Dim f As Deskinchargeform = OpenPictureView()
        Try
            Tick(f.DataGridViewPicture, attached)
            Tick(f.DataGridViewPicture, fresh)
                ' Both photos are ticked; only the fresh one is refused, so exactly one message
                ' appears.
                f.Relese.PerformClick()
                Assert.Equal(New List(Of String) From {"Sorry,picture cann't be released"}, m.Texts)
            ' The attached photo keeps its storypictures row, but its story code becomes empty.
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
        ' Six hours before the start of the listed day puts the photo on the previous day.
        Module1.conn.getqueryresult("update photoinfo set photodate=@p1 where filepath=@p0", photo, CDate(getfunction.fromdate()).AddHours(-6))
        Dim f As Deskinchargeform = OpenPictureView()
        Try
            ' Not listed in today's range.
            Assert.Equal(-1, RowOf(f.DataGridViewPicture, photo))
            ' The from date goes back a day so Refresh lists it.
            f.DTPpicturefromdate.Value = f.DTPpicturefromdate.Value.AddDays(-1)
            f.Refresh.PerformClick()
            ' The right click picks the row the menu item acts on.
            RightClick(f, photo)
            f.TSMenuPicPullCDNew.PerformClick()
            ' Pulled in, its photodate lies at or after the start of today's range.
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
            ' The log window fills its text after it shows, so it is pumped until the text is not
            ' empty.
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
    Public Sub Double_click_shows_a_new_photo_in_the_crop_window_and_refuses_an_assigned_one()
        Using m As New Messages
        Dim photo As String = NewPhoto("Crop test photo")
        Dim assigned As String = NewPhoto("Assigned crop photo")
        Module1.conn.getqueryresult("update photoinfo set toscanner='1' where filepath=@p0", assigned)
        Dim f As Deskinchargeform = OpenPictureView()
        Dim t As frmtoscanner = Nothing
        Try
            ' The preview is loaded before the double click, as a user would see it.
            SelectRow(f.DataGridViewPicture, photo)
            Pump(Function() f.pbxPreview.Image IsNot Nothing)
            DoubleClickRow(f.DataGridViewPicture, photo)
            t = Galvevo.My.MyProject.Forms.frmtoscanner
            Assert.True(t.Visible)
            Assert.Equal("Crop test photo", t.RTBCaption.Text)
            ' The tag holds the large copy's path followed by ~width~height, here the 160 by 120
            ' written by MakeFiles.
            Assert.StartsWith(photo.Replace("CENTERSTORIES", "PICTURES\LARGE") & "~160~120", CStr(t.PB_image.Tag))
            Pump(Function() t.PB_image.Image IsNot Nothing)
            ' Drawn on the screen: the orange middle of the photo, not the grey of the window.
            Dim c As Color = ScreenColor(t.PB_image)
            Assert.True(c.R > 200 AndAlso c.B < 100, c.ToString())
            t.Dispose()
                ' An assigned photo opens no crop window and gives one message instead.
                DoubleClickRow(f.DataGridViewPicture, assigned)
                Assert.Equal(New List(Of String) From {"This picture is already assigned pull the picture and send again "}, m.Texts)
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Upload_saves_the_chosen_file_into_the_register_with_its_thumbnail()
        Using m As New Messages
        ' A unique name and a folder of its own keep the upload from meeting a register row of an
        ' earlier run.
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
        Login()
        ' The upload window takes the chosen files from Module1.filenm as it opens, so the file is
        ' set there before Show.
        Module1.filenm = New String() {file}
        Dim f As frmpicinfo = Galvevo.My.MyProject.Forms.frmpicinfo
        Try
                f.Show()
                Application.DoEvents()
                ' The size box shows width x height.
                Assert.Equal("640x480", f.txtFILESIZE.Text)
                f.TxtCap.Text = "Uploaded caption"
                f.Btnsave.PerformClick()
                Assert.Equal(New List(Of String) From {"File has uploaded sucessfully"}, m.Texts)
            ' The register path ends in the upper-cased name with .JPG.
            Dim r As DataTable = Rows("select filepath, caption, deskcode from photoinfo where filepath like @p0", "%" & name & ".JPG")
            Assert.Equal(1, r.Rows.Count)
            Assert.Equal("Uploaded caption", r.Rows(0)("caption").ToString())
            Dim registerPath As String = r.Rows(0)("filepath").ToString()
            Assert.True(IO.File.Exists(ServerFile(registerPath)))
            ' The original, the thumbnail and the large copy must all exist.
            Assert.True(IO.File.Exists(ServerFile(registerPath.Replace("CENTERSTORIES", "PICTURES\THUMB"))))
            Assert.True(IO.File.Exists(ServerFile(registerPath.Replace("CENTERSTORIES", "PICTURES\LARGE"))))
            ' Before 04:00 the day folder is the previous day's: an upload at 03:30 lands in
            ' yesterday's ddMMyy folder, one at 04:00 in today's.
            Assert.Equal(Module1.MAIN_PATH & "\" & If(Date.Now.Hour < 4, Date.Today.AddDays(-1), Date.Today).ToString("ddMMyy") & "\" & name & ".JPG", registerPath)
            ' The same file a second time is refused as the upload window opens.
            m.Texts.Clear()
            ' Opening the window again with the same file still in filenm is refused at once.
            Galvevo.My.MyProject.Forms.frmpicinfo.Show()
            Assert.Equal(New List(Of String) From {"Photo already exists " & file}, m.Texts)
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Story_pictures_browse_attaches_a_scanned_photo_the_window_shows_and_removes()
        Using m As New Messages
        Dim photo As String = NewPhoto("Scanned for a story")
        Module1.conn.getqueryresult("update photoinfo set toscanner='1', scanned='1' where filepath=@p0", photo)
        ' Scanned and in storypictures with an empty story code: a picture ready to attach.
        Module1.conn.getqueryresult("insert into storypictures (path, storycode, scan, deskcode, caption, col, currentdate) values (@p0, '', '1', '1', 'Scanned for a story', '2', now())", photo)
        Login()
        Dim story As String = "T-PIC-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' The picture windows attach to the story named in Module1.storycode.
        Module1.storycode = story
        Dim a As Attachpicture = Galvevo.My.MyProject.Forms.Attachpicture
        Dim t As attachPictoStory = Nothing
        Try
            ' As the story editor opens it (editor.HeadingStyles.vb ToolStripButton13): browse enabled.
            a.Cmdremovepic.Enabled = True
            a.Btnbrowse.Enabled = True
            a.Show()
            Application.DoEvents()
            ' Browse opens the scanned-picture list; DoEvents lets it fill.
            a.Btnbrowse.PerformClick()
            t = Galvevo.My.MyProject.Forms.attachPictoStory
            Application.DoEvents()
            Dim i As Integer = -1
            ' Found by exact path; i stays -1 when it is not listed.
            For Each r As DataGridViewRow In t.DgvScannedPic.Rows
                If CStr(r.Cells("filepath").Value) = photo Then i = r.Index
            Next
            Assert.True(i >= 0)
                ' Attach with nothing ticked is refused.
                t.BtnAttach.PerformClick()
                Assert.Equal(New List(Of String) From {"Sorry, you have not select any picture"}, m.Texts)
                m.Texts.Clear()
                t.DgvScannedPic.Rows(i).Cells(0).Value = True
                t.BtnAttach.PerformClick()
                Assert.Empty(m.Texts)
            Assert.Equal(story, Rows("select storycode from storypictures where path=@p0", photo).Rows(0)(0).ToString())
            ' The processed copy goes under THUMB in today's folder; a night upload sits in the news day's folder, without THUMB.
            Dim day As String = Date.Today.ToString("ddMMyy")
            ' The day folder gains a THUMB level: ...\PROCESSEDIMAGE\ddMMyy\T_X.JPG becomes
            ' ...\PROCESSEDIMAGE\ddMMyy\THUMB\T_X.JPG.
            Assert.True(IO.File.Exists(ServerFile(photo.Replace("CENTERSTORIES", "PROCESSEDIMAGE").Replace(day, day & "\THUMB"))))
            ' Back on the story's Pictures window (Windows raises Activated): it lists the picture,
            ' previews its large copy and removes it from the story.
            Invoke(a, "Attachpicture_Activated")
            Assert.Empty(m.Texts)
            Assert.Equal({Path.GetFileName(photo.Replace("\", "/"))}, a.lstPicname.Items.Cast(Of Object).Select(Function(o) o.ToString()))
            a.lstPicname.SelectedIndex = 0
            ' Width 160 is the large copy from MakeFiles, so the wait ends only when that file is
            ' shown.
            Pump(Function() a.Pbattachpic.Image IsNot Nothing AndAlso a.Pbattachpic.Image.Width = 160)
            Assert.Equal(160, a.Pbattachpic.Image.Width)
            a.Cmdremovepic.PerformClick()
            ' Remove clears the story code again without deleting the row.
            Assert.Equal("", Rows("select storycode from storypictures where path=@p0", photo).Rows(0)(0).ToString())
            Assert.Empty(m.Texts)
        Finally
            ' Both windows are default instances and are disposed even when a check fails.
            If t IsNot Nothing Then t.Dispose()
            a.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Send_to_workflow_pulls_an_agency_photo_into_the_register_once()
        Using m As New Messages
        ' An agency register path for the news day, in the agency tree, so MakeFiles writes its
        ' copies there too.
        Dim agency As String = "GALVEVO\AGENCY\CENTERSTORIES\" & Date.Now.AddHours(-Module1.definetime1).ToString("ddMMyy") & "\A_" & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper() & ".JPG"
        Module1.conn.getqueryresult("insert into photoinfo_agency (photocode,filepath,caption,filesize,format,deskcode,photodate,employeecode,source,sourcecode,converted,toscanner,scanned,languagecode) values (1,@p0,'Agency caption','1 MB','JPG','1',now(),'E001','Agency','1','1','0','0','1')", agency)
        MakeFiles(agency)
        Dim f As Deskinchargeform = OpenPictureView()
        Try
            f.cmdcenter.SelectedItem = "Agency"
            ' Choosing the Agency centre switches the desk box to the agency desk.
            Assert.Equal("Agencyphoto", f.cmddesk.Text)
            f.Refresh.PerformClick()
                Tick(f.DataGridViewPicture, agency)
                ' Send to workflow copies the ticked agency photo into photoinfo, linked by
                ' agencypath, with its caption and source Center, and writes its file.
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
                ' The third press has no new tick and gets the selection message, so the refused
                ' press left nothing ticked.
                f.TSMenuworkflow.PerformClick()
                Assert.Equal(New List(Of String) From {"Kindly select the picture first"}, m.Texts)
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Selecting_an_agency_photo_previews_it_with_its_agency()
        Using m As New Messages
        Dim f As Deskinchargeform = OpenPictureView()
        Try
            f.cmdcenter.SelectedItem = "Agency"
            f.Refresh.PerformClick()
            ' The seeded agency photo is found by the end of its file name.
            SelectRow(f.DataGridViewPicture, Rows("select filepath from photoinfo_agency where filepath like '%PTI_MONSOON_01.JPG'").Rows(0)(0).ToString())
            Assert.Equal("Monsoon clouds over the coast", f.txtcaption.Text)
            ' The source box reads Agency followed by the agency's name.
            Assert.Equal("Agency\PTI", f.txtsource1.Text)
            ' Its seeded file (scripts/db.sh) shows, not the error image.
            Pump(Function() f.pbxPreview.Image IsNot Nothing)
            ' ErrorImage is what a PictureBox shows when loading fails; a different image means
            ' the file loaded.
            Assert.NotSame(f.pbxPreview.ErrorImage, f.pbxPreview.Image)
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    ' ---------------------------------------------------------------- photo manager (frmImage)

    ''' <summary>Sets an application setting for this process (the settings collection is read-only).</summary>
    Private Shared Sub SetAppSetting(ByVal key As String, ByVal value As String)
        ' IsReadOnly is an internal property of NameObjectCollectionBase; clearing it lets a
        ' read-only settings collection take a new value.
        Dim ro As PropertyInfo = GetType(Specialized.NameObjectCollectionBase).GetProperty("IsReadOnly", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' The program reads them through its AppSettingsReader, which holds its own collection.
        Dim held As FieldInfo = GetType(System.Configuration.AppSettingsReader).GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).First(Function(x) GetType(Specialized.NameValueCollection).IsAssignableFrom(x.FieldType))
        ' Both the ConfigurationManager collection and the one held by
        ' Module1.configurationAppSettings are changed, so code reading either sees the value.
        For Each settings As Specialized.NameValueCollection In New Specialized.NameValueCollection() {System.Configuration.ConfigurationManager.AppSettings, CType(held.GetValue(Module1.configurationAppSettings), Specialized.NameValueCollection)}
            ro.SetValue(settings, False)
            settings(key) = value
            ' Read-only again afterwards, as before.
            ro.SetValue(settings, True)
        Next
    End Sub

    <Fact>
    Public Sub Photo_manager_opens_in_its_own_window_when_the_setting_asks_for_it()
        Using m As New Messages
        Dim main As Deskinchargeform = OpenPictureView()
        Dim f As frmImage = Nothing
        ' Set after the view opened, so only the next ShowPictureGroup sees it.
        SetAppSetting("openpicinnewwindow", "1")
        Try
            ' Switching to the picture view again now opens frmImage.
            main.ShowPictureGroup()
            Application.DoEvents()
            f = Galvevo.My.MyProject.Forms.frmImage
            Assert.True(f.Visible)
            ' The window must lie wholly inside the primary screen's working area.
            Assert.True(Screen.PrimaryScreen.WorkingArea.Contains(f.Bounds), f.Bounds.ToString())
            Assert.Contains("WATER_TANK_01.JPG", ListedFiles(f.DataGridViewPicture))
            Assert.Equal("City", f.cmddesk.Text)
        Finally
            ' Reset in Finally because the setting lives for the whole process and would still
            ' apply to later tests.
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
        Login()
        Dim f As frmImage = Galvevo.My.MyProject.Forms.frmImage
        Try
            f.Show()
            Application.DoEvents()
            SelectRow(f.DataGridViewPicture, photo)
            Pump(Function() f.pbxPreview.Image IsNot Nothing)
            ' The print form is taken before the click, so the test holds the instance the click
            ' fills.
            Dim p As frmimageprint = Galvevo.My.MyProject.Forms.frmimageprint
            ' Only output written after this moment is checked by PrintedPdf.
            Dim since As Date = Now
            f.Button1.PerformClick()
            Assert.Equal("Printed caption", p.rtfcaption.Text)
            ' The timer snaps the panel and prints it, then closes the form.
            Pump(Function() p.IsDisposed OrElse Not p.Visible, 10)
            Assert.Empty(m.Texts)
            ' The printed page holds the photo (its blue) and the caption text (dark pixels), not a blank.
            Assert.True(PrintedPdf(since, Function(pdf)
                                              Dim page As Bitmap = PdfPage(pdf)
                                              Dim blue As Boolean = False, dark As Boolean = False
                                              ' Every second pixel in both directions is sampled.
                                              For x As Integer = 0 To page.Width - 1 Step 2
                                                  For y As Integer = 0 To page.Height - 1 Step 2
                                                      Dim c As Color = page.GetPixel(x, y)
                                                      ' Blue: the steel-blue picture (70,130,180) passes B
                                                      ' over 150 and R under 120.
                                                      If c.B > 150 AndAlso c.R < 120 Then blue = True
                                                      ' Dark: all channels under 60, as caption text
                                                      ' gives; a blank page has neither.
                                                      If c.R < 60 AndAlso c.G < 60 AndAlso c.B < 60 Then dark = True
                                                  Next
                                              Next
                                              ' Both must be found on the page.
                                              Return blue And dark
                                          End Function), "photo or caption missing on the printed page")
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Photo_manager_sends_the_ticked_photo_to_the_scanner()
        Using m As New Messages
        Dim photo As String = NewPhoto("Photo manager scanner photo")
        Login()
        Dim f As frmImage = Galvevo.My.MyProject.Forms.frmImage
        Try
            f.Show()
            Application.DoEvents()
            Tick(f.DataGridViewPicture, photo)
            f.comcolunm.Text = "4"
            ' Column 4 is written to storypictures and the status turns Assigned, as in the main
            ' window's picture view.
            f.Scaner.PerformClick()
            Assert.Equal("4", Rows("select col from storypictures where path=@p0", photo).Rows(0)(0).ToString())
            Assert.Equal("Assigned", CStr(f.DataGridViewPicture.Rows(RowOf(f.DataGridViewPicture, photo)).Cells("Status").Value))
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Photo_manager_double_click_opens_a_new_photo_for_cropping()
        Using m As New Messages
        Dim photo As String = NewPhoto("Photo manager crop photo")
        Dim f As frmImage = OpenPhotoManager()
        Try
            SelectRow(f.DataGridViewPicture, photo)
            Pump(Function() f.pbxPreview.Image IsNot Nothing)
            ' The same double click as in the picture view, on the photo manager's grid.
            DoubleClickRow(f.DataGridViewPicture, photo)
            Dim t As frmtoscanner = Galvevo.My.MyProject.Forms.frmtoscanner
            Assert.True(t.Visible)
            Assert.Equal("Photo manager crop photo", t.RTBCaption.Text)
            ' Waits for the 160-wide large copy in the crop window.
            Pump(Function() t.PB_image.Image IsNot Nothing AndAlso t.PB_image.Image.Width = 160)
            Assert.Equal(160, t.PB_image.Image.Width)
            t.Dispose()
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Photo_manager_transfer_moves_the_ticked_photo_and_refreshes_its_list()
        Using m As New Messages
        Dim photo As String = NewPhoto("Photo manager transfer photo")
        Login()
        Dim f As frmImage = Galvevo.My.MyProject.Forms.frmImage
        Try
            f.Show()
            Application.DoEvents()
                f.Transfer.PerformClick()
                ' The refusal text differs from the main window's: "to transfer" here, "for
                ' transfer" there.
                Assert.Equal(New List(Of String) From {"Select a valid picture to transfer"}, m.Texts)
            Tick(f.DataGridViewPicture, photo)
            f.Transfer.PerformClick()
            Dim d As frmSelectdesk = Galvevo.My.MyProject.Forms.frmSelectdesk
            d.cmbdesk.SelectedIndex = d.cmbdesk.FindStringExact("National")
            d.btntransfer.PerformClick()
            Assert.Equal("2", Rows("select deskcode from photoinfo where filepath=@p0", photo).Rows(0)(0).ToString())
            ' The list refreshes by itself: the photo is gone.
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
                ' The centre lists hold the centres of every desk, each once.
                Module1.conn.getqueryresult("insert into centerstorycodes (deskcode, centercode) values ('1','1'),('2','1'),('2','2')")
                Invoke(f, "btnstorylibrary_Click")
                p = Galvevo.My.MyProject.Forms.Frmpictures
                Application.DoEvents()
                Assert.Equal({"All", "Head Office", "North Bureau"}, p.cmdadvcenter.Items.Cast(Of String)().ToArray())
                ' A night user searches from the news day.
                p.DTPfromdate.Value = NewsDay()
                p.Search.PerformClick()
                ' The texts are joined into the failure message, so an unexpected box shows in the
                ' report.
                Assert.True(m.Texts.Count = 0, String.Join(" | ", m.Texts))
            Assert.True(p.Visible)
            Dim names As New List(Of String)
            For Each r As DataGridViewRow In p.DataGridViewPicture.Rows
                ' This grid's file name column is Filename, not filepath.
                names.Add(Path.GetFileName(CStr(r.Cells("Filename").Value).Replace("\", "/")))
            Next
            Assert.Contains("WATER_TANK_01.JPG", names)
            ' Selecting a row shows its caption.
                p.DataGridViewPicture.ClearSelection()
                ' Making column 2 current selects the row, as SelectRow does on the other grids.
                p.DataGridViewPicture.CurrentCell = p.DataGridViewPicture.Rows(names.IndexOf("WATER_TANK_01.JPG")).Cells(2)
                Application.DoEvents()
                Assert.Empty(m.Texts)
            Assert.Equal("New overhead tank in the eastern wards", p.txtcaption.Text)
            ' ... and previews its large picture.
            Pump(Function() p.pbxPreview.Image IsNot Nothing AndAlso p.pbxPreview.Image.Width = 160)
            Assert.Equal(160, p.pbxPreview.Image.Width)
            ' A photo whose thumbnail is missing is listed without one; the others keep theirs.
            Dim bare As String = NewPhoto("Story library photo without its thumbnail")
            ' Only the thumbnail is deleted; the row and the other copies stay.
            File.Delete(ServerFile(bare.Replace("CENTERSTORIES", "PICTURES\THUMB")))
            p.Search.PerformClick()
            Assert.Empty(m.Texts)
            Assert.Contains(p.DataGridViewPicture.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("Filename").Value).EndsWith(Path.GetFileName(bare)))
            ' Every row but the bare photo's must still hold a value in the thumbnail cell.
            Assert.True(p.DataGridViewPicture.Rows.Cast(Of DataGridViewRow).All(Function(r) CStr(r.Cells("Filename").Value).EndsWith(Path.GetFileName(bare)) Or r.Cells(1).Value IsNot Nothing))
            ' A user allowed desk 13 alone does not see the photos of desk 1.
            Module1.conn.getqueryresult("update userpermissions set criteria='13' where employeecode='E001' and permissioncode='Bo'")
            p.Search.PerformClick()
            Assert.DoesNotContain(p.DataGridViewPicture.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("Filename").Value).EndsWith("WATER_TANK_01.JPG"))
        Finally
            Module1.conn.getqueryresult("update userpermissions set criteria='1~2' where employeecode='E001' and permissioncode='Bo'")
            Module1.conn.getqueryresult("delete from centerstorycodes")
            If p IsNot Nothing Then p.Dispose()
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Story_library_save_copies_the_selected_photo_to_the_chosen_file()
        Dim photo As String = NewPhoto("Story library saved photo")
        Dim target As String = Path.Combine(Path.GetTempPath(), "galvevo-storysave-" & Guid.NewGuid().ToString("N") & ".jpg")
        ' The save dialog is answered with target, and the message texts are collected here too,
        ' since no Messages is used.
        Using d As New Dialogs With {.FileName = target}
        Dim f As Deskinchargeform = OpenPictureView()
        Dim p As Frmpictures = Nothing
        Try
            Invoke(f, "btnstorylibrary_Click")
            p = Galvevo.My.MyProject.Forms.Frmpictures
            Application.DoEvents()
            p.DTPfromdate.Value = NewsDay()
            ' Times of the day's own choosing (the photo came in at noon): from 10:00 to 13:00.
            p.DTPfromtime.Value = Date.Today.AddHours(10)
            p.DTPtotime.Value = Date.Today.AddHours(13)
            p.Search.PerformClick()
            ' The file name cell holds only the name, so it is compared with the name part of the
            ' register path.
            Dim row As DataGridViewRow = p.DataGridViewPicture.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("Filename").Value) = Path.GetFileName(photo.Replace("\", "/")))
            p.DataGridViewPicture.ClearSelection()
            p.DataGridViewPicture.CurrentCell = row.Cells(2)
            ' Save on the "Search Parameters" tab, as its click would.
            Invoke(p, "cmdsave_Click")
            Assert.Equal(New List(Of String) From {"Successfully Save"}, d.Texts)
            ' The saved file must equal the original byte for byte.
            Assert.Equal(IO.File.ReadAllBytes(ServerFile(photo)), IO.File.ReadAllBytes(target))
        Finally
            If p IsNot Nothing Then p.Dispose()
            f.Dispose()
            ' The saved file is removed even when a check fails.
            IO.File.Delete(target)
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Picture_library_button_opens_the_library_and_searches_it()
        Using m As New Messages
        Dim f As Deskinchargeform = OpenPictureView()
        Dim s As frmSearchPic = Nothing
        Try
            ' The button is found in the tool strip by its name.
            f.ToolStrip3.Items("btnpicturelibrary").PerformClick()
            s = Galvevo.My.MyProject.Forms.frmSearchPic
            Application.DoEvents()
            Assert.True(s.Visible)
            ' The seeded lighthouse photo is of 2019: the window's range (today) does not find it, 2019's does.
            s.txtSearchText.Text = "lighthouse"
            ' The search handler is called directly with no sender.
            s.cmdsearch_Click(Nothing, EventArgs.Empty)
            Assert.Equal("Total photos found  :  0", s.lblphotos.Text.Trim())
            s.datefrom1.Value = New Date(2019, 1, 1)
            s.dateto1.Value = New Date(2019, 11, 9)
            s.cmdsearch_Click(Nothing, EventArgs.Empty)
            Assert.Equal("Total photos found  :  1", s.lblphotos.Text.Trim())
            ' Ignore Date finds it whatever the dates.
            s.chkingnore.Checked = True
            s.datefrom1.Value = Today.AddDays(-3)
            s.dateto1.Value = Today
            s.cmdsearch_Click(Nothing, EventArgs.Empty)
            Assert.Equal("Total photos found  :  1", s.lblphotos.Text.Trim())
            Assert.Empty(m.Texts)
        Finally
            If s IsNot Nothing Then s.Dispose()
            f.Dispose()
        End Try
        End Using
    End Sub

    ' ---------------------------------------------------------------- main window

    ''' <summary>Selects a row's tick cell (Save and "Pull Current Date" act on it).</summary>
    Private Shared Sub SelectTickCell(ByVal grid As DataGridView, ByVal registerPath As String)
        Dim i As Integer = RowOf(grid, registerPath)
        Assert.True(i >= 0, registerPath & " is not listed")
        ' Only the tick cell is selected, not the file name cell; ClearSelection first makes it
        ' the only selected cell.
        grid.ClearSelection()
        grid.Rows(i).Cells(0).Selected = True
    End Sub

    <Fact>
    Public Sub Save_downloads_the_selected_photo_to_the_chosen_file()
        Dim photo As String = NewPhoto("Downloaded photo")
        Dim target As String = Path.Combine(Path.GetTempPath(), "galvevo-save-" & Guid.NewGuid().ToString("N") & ".jpg")
        Using d As New Dialogs
        Dim f As Deskinchargeform = OpenPictureView()
        Try
            f.DataGridViewPicture.ClearSelection()
            ' With nothing selected Save is refused before any dialog opens.
            f.Save.PerformClick()
            Assert.Equal(New List(Of String) From {"Sorry, there aren't select any picture to save"}, d.Texts)
            d.Texts.Clear()
            SelectTickCell(f.DataGridViewPicture, photo)
            ' The file name is set before the press that opens the save dialog.
            d.FileName = target
            f.Save.PerformClick()
            Assert.Empty(d.Texts)
            Assert.True(IO.File.Exists(target))
            ' Same length as the original on the server.
            Assert.Equal(New FileInfo(ServerFile(photo)).Length, New FileInfo(target).Length)
            Assert.Contains("Image download by", Rows("select description from photolog where filepath=@p0", photo).Rows(0)(0).ToString())
        Finally
            f.Dispose()
            IO.File.Delete(target)
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub New_filename_sets_the_photos_file_name_and_logs_it()
        Dim photo As String = NewPhoto("Renamed photo")
        Using d As New Dialogs
        Dim f As Deskinchargeform = OpenPictureView()
        Try
            ' The right click first picks the row the menu item renames.
            RightClick(f, photo)
            ' The InputBox is answered with the new name.
            d.InputText = "harbour_dawn.jpg"
            f.Menunewfile.PerformClick()
            Assert.Empty(d.Texts)
            ' The new name is stored in image_url; the register path itself stays.
            Assert.Equal("harbour_dawn.jpg", Rows("select image_url from photoinfo where filepath=@p0", photo).Rows(0)(0).ToString())
            Assert.Contains("Filename Change By : ", Rows("select description from photolog where filepath=@p0", photo).Rows(0)(0).ToString())
            ' An empty name (or Cancel) changes nothing.
            RightClick(f, photo)
            ' Empty text presses Cancel, which must give the empty-name message and change
            ' nothing.
            d.InputText = ""
            f.Menunewfile.PerformClick()
            Assert.Equal(New List(Of String) From {"Please enter the filename"}, d.Texts)
            Assert.Equal("harbour_dawn.jpg", Rows("select image_url from photoinfo where filepath=@p0", photo).Rows(0)(0).ToString())
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Pull_original_frees_an_old_assigned_photo_and_pull_modify_keeps_its_assignment()
        ' Six hours before the listed day's start, as in the pull-in test.
        Dim yesterday As Date = CDate(getfunction.fromdate()).AddHours(-6)
        Dim original As String = NewPhoto("Pulled as original")
        Dim modify As String = NewPhoto("Pulled as modified")
        For Each p As String In New String() {original, modify}
            ' Both photos are moved to yesterday and assigned, each with a storypictures row of
            ' that time.
            Module1.conn.getqueryresult("update photoinfo set photodate=@p1, toscanner='1' where filepath=@p0", p, yesterday)
            Module1.conn.getqueryresult("insert into storypictures (path, storycode, scan, deskcode, caption, col, currentdate) values (@p0, '', '0', '1', 'x', '2', @p1)", p, yesterday)
        Next
        Using d As New Dialogs
        Dim f As Deskinchargeform = OpenPictureView()
        Try
            ' The range goes back a day so both are listed.
            f.DTPpicturefromdate.Value = f.DTPpicturefromdate.Value.AddDays(-1)
            f.Refresh.PerformClick()
            ' Each menu item acts on the row its right click picked.
            RightClick(f, original)
            f.TSMenuPullCDOrignal.PerformClick()
            RightClick(f, modify)
            f.TSMenuPullCDModify.PerformClick()
            Assert.Empty(d.Texts)
            ' Pull as original: the photo moves to today, toscanner back to '0', its storypictures
            ' row removed and the log says it came in as New.
            Dim o As DataRow = Rows("select photodate, toscanner from photoinfo where filepath=@p0", original).Rows(0)
            Assert.True(CDate(o(0)) >= CDate(getfunction.fromdate()))
            Assert.Equal("0", o(1).ToString())
            Assert.Equal(0, Rows("select * from storypictures where path=@p0", original).Rows.Count)
            Assert.Contains("pull in current date as New", Rows("select description from photolog where filepath=@p0", original).Rows(0)(0).ToString())
            ' Pull as modify: the photo moves to today but stays assigned, and its storypictures
            ' row is dated today as well.
            Dim m As DataRow = Rows("select photodate, toscanner from photoinfo where filepath=@p0", modify).Rows(0)
            Assert.True(CDate(m(0)) >= CDate(getfunction.fromdate()))
            Assert.Equal("1", m(1).ToString())
            Assert.True(CDate(Rows("select currentdate from storypictures where path=@p0", modify).Rows(0)(0)) >= CDate(getfunction.fromdate()))
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Library_buttons_open_the_picture_portal_the_story_library_and_the_photo_library()
        Using m As New Messages
        Dim f As Deskinchargeform = OpenPictureView()
        Try
            ' The portal button opens the bellevan form.
            f.bellevan_tool.PerformClick()
            Dim b As bellevan = Galvevo.My.MyProject.Forms.bellevan
            Assert.True(b.Visible)
            ' Its address comes from the BellevanURL setting, on this machine (Mono's WebBrowser has no
            ' engine here, so the page itself is not loaded).
            Assert.StartsWith("http://127.0.0.1/", System.Configuration.ConfigurationManager.AppSettings("BellevanURL"))
            b.Dispose()
            Dim library As ToolStripItem = f.ToolStrip3.Items("btnpicturelibrary")
            ' The library button is found by name and checked by its tooltip before it is pressed.
            Assert.Equal("Picture Library", library.ToolTipText)
            library.PerformClick()
            Dim s As frmSearchPic = Galvevo.My.MyProject.Forms.frmSearchPic
            Assert.True(s.Visible)
            s.Dispose()
            f.btnstorylibrary.PerformClick()
            Dim p As Frmpictures = Galvevo.My.MyProject.Forms.Frmpictures
            Assert.True(p.Visible)
            p.Dispose()
            ' None of the three windows raised a message.
            Assert.Empty(m.Texts)
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    ' ---------------------------------------------------------------- photo manager

    ''' <summary>A JPEG of the given size in a folder of its own.</summary>
    Private Shared Function MakeJpeg(ByVal name As String, ByVal width As Integer, ByVal height As Integer) As String
        ' A GUID folder per call, so two files of one name can exist and nothing of an earlier run
        ' is in the way.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "galvevo-pic-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim file As String = Path.Combine(dir, name)
        Using b As New Bitmap(width, height)
            Using g As Graphics = Graphics.FromImage(b)
                ' Plain dark green; callers use only its size and name.
                g.Clear(Color.DarkGreen)
            End Using
            b.Save(file, ImageFormat.Jpeg)
        End Using
        Return file
    End Function

    Private Shared Function OpenPhotoManager() As frmImage
        ' Logs in, shows the default frmImage and lets its Load fill the grid.
        Login()
        Dim f As frmImage = Galvevo.My.MyProject.Forms.frmImage
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    <Fact>
    Public Sub Photo_manager_version_history_dates_each_version()
        Dim f As frmImage = OpenPhotoManager()
        Try
            ' Version 2 of story C-1-2348 must show its storydate, as the table holds it, in its
            ' line.
            Dim text As String = HistoryText(f, "C-1-2348")
            Assert.Contains(" DATETIME :  " & Rows("select storydate from storyinfo where storycode='C-1-2348' and version=2").Rows(0)(0).ToString & " STATUS", text)
            ' A story transferred from the City desk to National lists each desk's own story.
            Module1.conn.getqueryresult("insert into storyinfo (storycode,version,heading,author,status,source,sourcecode,deskcode,transferstorycode,storydate) values ('C-1-TRA1',1,'Moved','E001','New','Center','1','1','',now()),('C-1-TRA2',1,'Moved','E001','New','Center','1','2','C-1-TRA1',now())")
            text = HistoryText(f, "C-1-TRA2")
            Assert.Contains("DESK    : National", text)
            Assert.Contains("DESK    : City", text)
            ' A story without a source code lists its versions; the second, approved by another
            ' editor, names its author.
            Module1.conn.getqueryresult("insert into storyinfo (storycode,version,heading,author,owner,status,source,sourcecode,deskcode,transferstorycode,storydate) values ('C-1-TRA3',1,'Kept','E001','E001','New','Center','','1','',now()),('C-1-TRA3',2,'Kept','E001','E002','Approved','Center','','1','',now())")
            text = HistoryText(f, "C-1-TRA3")
            ' [^|]* keeps the match inside one history line, since HistoryText joins the lines
            ' with '|'.
            Assert.Matches("APPROVED BY :  Anil Mehta[^|]*VERSION :    2", text)
        Finally
            ' The rows are deleted so the codes are free for the next run.
            Module1.conn.getqueryresult("delete from storyinfo where storycode in ('C-1-TRA1','C-1-TRA2','C-1-TRA3')")
            f.Dispose()
        End Try
    End Sub

    ''' <summary>The lines of the version history the photo manager opens for a story, joined by "|".</summary>
    Private Shared Function HistoryText(ByVal f As frmImage, ByVal code As String) As String
        ' versionhistory shows a versiondetails window; the newest open one is read and then
        ' closed.
        f.versionhistory(code)
        Dim vd As versiondetails = Application.OpenForms.OfType(Of versiondetails)().Last()
        Dim text As String = String.Join("|", vd.lstversionhistory.Items.Cast(Of Object))
        vd.Close()
        Return text
    End Function

    <Fact>
    Public Sub Photo_manager_drop_uploads_the_dropped_photo_once()
        ' A .JPG name with a random part, so the LIKE checks on its end match only this test's
        ' rows.
        Dim name As String = "DROP_" & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper() & ".JPG"
        Dim file As String = MakeJpeg(name, 600, 400)
        Using d As New Dialogs
        Dim f As frmImage = OpenPhotoManager()
        Try
            ' One data object with the file list and Copy allowed, reused for the repeated drop.
            Dim drop As New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {file}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
            ' Dragged over the grid, the photo is taken as a copy and nothing is uploaded yet.
            GetType(frmImage).GetMethod("DataGridViewPicture_DragEnter", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, New Object() {f.DataGridViewPicture, drop})
            ' DragEnter only sets the effect; no row exists yet.
            Assert.Equal(DragDropEffects.Copy, drop.Effect)
            Assert.Equal(0, Rows("select * from photoinfo where filepath like @p0", "%" & name).Rows.Count)
            Dim onDrop As MethodInfo = GetType(frmImage).GetMethod("DataGridViewPicture_DragDrop", BindingFlags.Instance Or BindingFlags.NonPublic)
            onDrop.Invoke(f, New Object() {f.DataGridViewPicture, drop})
            Assert.Empty(d.Texts)
            Dim r As DataTable = Rows("select filepath, filesize, deskcode from photoinfo where filepath like @p0", "%" & name)
            Assert.Equal(1, r.Rows.Count)
            Dim registerPath As String = r.Rows(0)("filepath").ToString()
            ' The day folder is the current time minus four hours: a drop at 02:00 goes to the
            ' previous day's folder.
            Assert.Equal(Module1.MAIN_PATH & "\" & Date.Now.AddHours(-4).ToString("ddMMyy") & "\" & name, registerPath)
            ' filesize holds width-height, 600-400.
            Assert.Equal("600-400", r.Rows(0)("filesize").ToString())
            Assert.True(IO.File.Exists(ServerFile(registerPath)))
            ' From the 600-wide picture the form writes a 450-wide large copy and a 60-wide
            ' thumbnail.
            Assert.Equal(450, Image.FromFile(ServerFile(registerPath.Replace("CENTERSTORIES", "PICTURES\LARGE"))).Width)
            Assert.Equal(60, Image.FromFile(ServerFile(registerPath.Replace("CENTERSTORIES", "PICTURES\THUMB"))).Width)
            Assert.Contains("Upload", Rows("select description from photolog where filepath=@p0", registerPath).Rows(0)(0).ToString())
            ' The new photo is shown in the grid.
            Assert.NotEqual(-1, RowOf(f.DataGridViewPicture, registerPath))
            ' The same photo dropped again the same day is refused.
            onDrop.Invoke(f, New Object() {f.DataGridViewPicture, drop})
            Assert.Equal(New List(Of String) From {"This photo already exists"}, d.Texts)
            Assert.Equal(1, Rows("select * from photoinfo where filepath like @p0", "%" & name).Rows.Count)
            ' Dropped with another photo, only the recorded one is refused.
            d.Texts.Clear()
            Dim second As String = MakeJpeg(name.Replace(".JPG", "_D.JPG"), 600, 400)
            ' Two files, one already recorded: one refusal, and the other is uploaded.
            onDrop.Invoke(f, New Object() {f.DataGridViewPicture, New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {file, second}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)})
            Assert.Equal(New List(Of String) From {"This photo already exists"}, d.Texts)
            Assert.Equal(1, Rows("select * from photoinfo where filepath like @p0", "%" & name.Replace(".JPG", "_D.JPG")).Rows.Count)
            ' The progress bar is hidden once the drop is done.
            Assert.False(f.ProgressBar1.Visible)
            ' A .jpeg is uploaded too, under a .JPG name.
            d.Texts.Clear()
            Dim jpeg As String = MakeJpeg(name.Replace(".JPG", "_B.jpeg"), 600, 400)
            onDrop.Invoke(f, New Object() {f.DataGridViewPicture, New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {jpeg}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)})
            Assert.Empty(d.Texts)
            ' The .jpeg file is registered under a .JPG name.
            Assert.Equal(1, Rows("select * from photoinfo where filepath like @p0", "%" & name.Replace(".JPG", "_B.JPG")).Rows.Count)
            ' A file that is no picture is not uploaded, and the user is told.
            Dim bad As String = jpeg.Replace("_B.jpeg", "_C.JPG")
            ' Text in a .JPG file is no picture; the handler reports it with a message that starts
            ' with its own name.
            IO.File.WriteAllText(bad, "no picture")
            onDrop.Invoke(f, New Object() {f.DataGridViewPicture, New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {bad}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)})
            Assert.StartsWith("DataGridViewPicture_DragDrop :", d.Texts.Single())
            Assert.Equal(0, Rows("select * from photoinfo where filepath like @p0", "%" & name.Replace(".JPG", "_C.JPG")).Rows.Count)
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Photo_manager_imports_the_picture_whose_address_is_on_the_clipboard()
        ' A portal picture carries its caption, city and country as IPTC fields.
        Dim file As String = MakeJpeg("bellevan.jpg", 900, 600)
        ' IPTC record 2 datasets 120, 90 and 101 are caption, city and country; this text file is
        ' the profile convert embeds.
        IO.File.WriteAllText(file & ".txt", "2#120#Caption=""Harbour at dawn""" & vbLf & "2#90#City=""Kochi""" & vbLf & "2#101#Country=""India""" & vbLf)
        ' convert rewrites the JPEG in place with the text as its IPTC profile, and the test waits
        ' for it to finish.
        Using p As Process = Process.Start(New ProcessStartInfo("convert", """" & file & """ -profile ""8BIMTEXT:" & file & ".txt"" """ & file & """") With {.UseShellExecute = False})
            p.WaitForExit()
        End Using
        Using d As New Dialogs
        Dim f As frmImage = OpenPhotoManager()
        Try
            ' Plain text that is no address is refused.
            Clipboard.SetText("no picture here")
            f.ToolStripButton1.PerformClick()
            Assert.Equal(New List(Of String) From {"Please enter the proper image path"}, d.Texts)
            d.Texts.Clear()
            ' An address that can't be reached is told, not dropped.
            Clipboard.SetText(New Uri(file & ".gone.jpg").AbsoluteUri)
            f.ToolStripButton1.PerformClick()
            Assert.StartsWith("ToolStripButton1_Click :", d.Texts.Single())
            d.Texts.Clear()
            ' Imports of earlier runs are counted first, so exactly one new row can be checked.
            Dim before As Integer = Rows("select * from photoinfo where filepath like '%BELLEVAN-%'").Rows.Count
            Clipboard.SetText(New Uri(file).AbsoluteUri)
            f.ToolStripButton1.PerformClick()
            Assert.Empty(d.Texts)
            ' Newest first, so row 0 is this import.
            Dim r As DataTable = Rows("select filepath, filesize, caption, city, country_name from photoinfo where filepath like '%BELLEVAN-%' order by photodate desc")
            Assert.Equal(before + 1, r.Rows.Count)
            ' 900-600 from the 900 by 600 picture; caption, city and country come from the IPTC
            ' fields, trimmed.
            Assert.Equal("900-600", r.Rows(0)("filesize").ToString())
            Assert.Equal("Harbour at dawn", r.Rows(0)("caption").ToString().Trim())
            Assert.Equal("Kochi", r.Rows(0)("city").ToString().Trim())
            Assert.Equal("India", r.Rows(0)("country_name").ToString().Trim())
            Dim registerPath As String = r.Rows(0)("filepath").ToString()
            Assert.True(IO.File.Exists(ServerFile(registerPath)))
            Assert.True(IO.File.Exists(ServerFile(registerPath.Replace("CENTERSTORIES", "PICTURES\THUMB"))))
            Assert.NotEqual(-1, RowOf(f.DataGridViewPicture, registerPath))
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Photo_manager_deletes_a_ticked_new_photo_and_keeps_an_assigned_one()
        Dim photo As String = NewPhoto("Photo to delete")
        Dim assigned As String = NewPhoto("Assigned photo kept")
        Module1.conn.getqueryresult("update photoinfo set toscanner='1' where filepath=@p0", assigned)
        Using d As New Dialogs
        Dim f As frmImage = OpenPhotoManager()
        Try
            Tick(f.DataGridViewPicture, assigned)
            ' An assigned photo is refused and its row stays.
            f.tooldelete.PerformClick()
            Assert.Equal(New List(Of String) From {"Select a valid picture to delete"}, d.Texts)
            Assert.Equal(1, Rows("select * from photoinfo where filepath=@p0", assigned).Rows.Count)
            f.Refresh.PerformClick()
            Tick(f.DataGridViewPicture, photo)
            f.tooldelete.PerformClick()
            ' The new photo's row and grid entry are gone.
            Assert.Equal(0, Rows("select * from photoinfo where filepath=@p0", photo).Rows.Count)
            Assert.Equal(-1, RowOf(f.DataGridViewPicture, photo))
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Photo_manager_slider_enlarges_the_thumbnails()
        Using m As New Messages
        Dim f As frmImage = OpenPhotoManager()
        Try
            Assert.True(f.DataGridViewPicture.RowCount > 0)
            f.TrackBar2.Value = 95
            ' Setting Value does not raise Scroll, which comes only from user input, so the
            ' handler is called through reflection.
            GetType(frmImage).GetMethod("TrackBar2_Scroll", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, New Object() {f.TrackBar2, EventArgs.Empty})
            ' At 95 the row height and the thumbnail column width are the configured thumbnail
            ' sizes plus 60.
            Assert.Equal(CInt(Module1.Thumbviewheightsize) + 60, f.DataGridViewPicture.Rows(0).Height)
            Assert.Equal(CInt(Module1.Thumbviewwidthsize) + 60, f.DataGridViewPicture.Columns(1).Width)
            Assert.Empty(m.Texts)
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    ' ---------------------------------------------------------------- crop window

    ''' <summary>
    ''' The crop window of a new photo, opened by a double click in the picture view once the
    ''' preview shows its large picture (width pixels wide).
    ''' </summary>
    Private Shared Function OpenCropWindow(ByVal main As Deskinchargeform, ByVal photo As String, Optional ByVal width As Integer = 160) As frmtoscanner
        ' The preview must show the large copy at the expected width before the double click.
        SelectRow(main.DataGridViewPicture, photo)
        Pump(Function() main.pbxPreview.Image IsNot Nothing AndAlso main.pbxPreview.Image.Width = width)
        DoubleClickRow(main.DataGridViewPicture, photo)
        Dim t As frmtoscanner = Galvevo.My.MyProject.Forms.frmtoscanner
        ' The crop window's picture is waited for at the same width and then asserted.
        Pump(Function() t.PB_image.Image IsNot Nothing AndAlso t.PB_image.Image.Width = width)
        Assert.Equal(width, t.PB_image.Image.Width)
        Return t
    End Function

    ''' <summary>Select, a drag from (20, 10) to (100, 70) in the box, then Crop.</summary>
    Private Shared Sub DragAndCrop(ByVal t As frmtoscanner)
        ' Select makes the next drag mark a selection.
        t.TSSelect.PerformClick()
        ' Down at (20,10), move and up at (100,70): an 80 by 60 rectangle in box coordinates.
        Mouse(t.PB_image, "Down", 20, 10)
        Mouse(t.PB_image, "Move", 100, 70)
        Mouse(t.PB_image, "Up", 100, 70)
        t.TSCrop.PerformClick()
    End Sub

    Private Shared Sub Mouse(ByVal box As PictureBox, ByVal what As String, ByVal x As Integer, ByVal y As Integer)
        ' The protected OnMouseDown, OnMouseMove or OnMouseUp of the box is called with the left
        ' button at (x, y), raising its mouse events as a real press would.
        GetType(Control).GetMethod("OnMouse" & what, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(box, New Object() {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    <Fact>
    Public Sub Crop_window_crops_the_part_dragged_over_after_select()
        Dim photo As String = NewPhoto("Photo to crop")
        Dim large As String = NewPhoto("Large photo to crop")
        Using d As New Dialogs
        Dim f As Deskinchargeform = OpenPictureView()
        Try
            Dim t As frmtoscanner = OpenCropWindow(f, photo)
            ' Crop without a selection is refused.
            t.TSCrop.PerformClick()
            Assert.Equal(New List(Of String) From {"First select part of picture that you want to crop"}, d.Texts)
            d.Texts.Clear()
            DragAndCrop(t)
            Assert.Empty(d.Texts)
            Dim cropped As String = ServerFile(photo.Replace("CENTERSTORIES", "SEMIPROCESSEDIMAGE"))
            ' The crop saved to SEMIPROCESSEDIMAGE must be 80 by 60, the drag at scale 1; reading
            ' through a MemoryStream leaves the file unlocked, as Image.FromFile would not.
            Using img As Image = Image.FromStream(New MemoryStream(IO.File.ReadAllBytes(cropped)))
                Assert.Equal(New Size(80, 60), img.Size)
            End Using
            ' The tag now ends in the cropped size.
            Assert.EndsWith("~80~60", CStr(t.PB_image.Tag))
            Pump(Function() t.PB_image.Image IsNot Nothing AndAlso t.PB_image.Image.Width = 80)
            Assert.Equal(80, t.PB_image.Image.Width)
            Assert.Contains("Image cropped by", Rows("select description from photolog where filepath=@p0", photo).Rows(0)(0).ToString())
            t.Dispose()
            ' A picture larger than the box (1400x800, shown in 700x400) is cut at its own scale:
            ' the same drag takes twice the size.
            Using big As New Bitmap(1400, 800)
                ' A 1400 by 800 picture replaces the large copy before the crop window opens.
                big.Save(ServerFile(large.Replace("CENTERSTORIES", "PICTURES\LARGE")), ImageFormat.Jpeg)
            End Using
            t = OpenCropWindow(f, large, 1400)
            DragAndCrop(t)
            Assert.Empty(d.Texts)
            Using img As Image = Image.FromStream(New MemoryStream(IO.File.ReadAllBytes(ServerFile(large.Replace("CENTERSTORIES", "SEMIPROCESSEDIMAGE")))))
                ' Shown at half size, the same 80 by 60 drag covers 160 by 120 of the picture.
                Assert.Equal(New Size(160, 120), img.Size)
            End Using
            t.Dispose()
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Crop_window_saves_the_original_to_the_chosen_file_and_prints_the_photo()
        Dim photo As String = NewPhoto("Photo to save from the crop window")
        Dim target As String = Path.Combine(Path.GetTempPath(), "galvevo-crop-" & Guid.NewGuid().ToString("N") & ".jpg")
        Using d As New Dialogs
        Dim f As Deskinchargeform = OpenPictureView()
        Try
            Dim t As frmtoscanner = OpenCropWindow(f, photo)
            ' The save dialog is answered with target.
            d.FileName = target
            t.TSSave.PerformClick()
            Assert.Empty(d.Texts)
            ' The saved file equals the original byte for byte.
            Assert.Equal(IO.File.ReadAllBytes(ServerFile(photo)), IO.File.ReadAllBytes(target))
            Assert.Contains("Image download by", Rows("select description from photolog where filepath=@p0", photo).Rows(0)(0).ToString())
            ' Print: OK in the print dialog; the printed page holds the photo (its blue) at its corner.
            Dim printDialogs As Integer = 0
            ' The print dialog reaches the callback; it is counted and closed with OK.
            d.OnModal = Sub(dlg As Form)
                            printDialogs += 1
                            dlg.DialogResult = DialogResult.OK
                        End Sub
            Dim since As Date = Now
            t.TSPrint.PerformClick()
            ' Exactly one print dialog opened.
            Assert.Equal(1, printDialogs)
            Assert.True(PrintedPdf(since, Function(pdf)
                                              ' Pixel (5,5) of the page must be the picture's
                                              ' steel blue.
                                              Dim c As Color = PdfPage(pdf).GetPixel(5, 5)
                                              Return c.B > 150 AndAlso c.R < 120
                                          End Function), "photo missing on the printed page")
            Assert.Contains("Image print has taken by", Rows("select description from photolog where filepath=@p0", photo).Rows(0)(0).ToString())
            t.Dispose()
        Finally
            f.Dispose()
            IO.File.Delete(target)
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Crop_window_sends_the_photo_to_the_scanner_with_its_column()
        Dim photo As String = NewPhoto("Photo sent from the crop window")
        Dim paged As String = NewPhoto("Photo sent to a page")
        ' The size of a seeded photo.
        Module1.conn.getqueryresult("update photoinfo set filesize=@p2 where filepath in (@p0, @p1)", photo, paged, Rows("select filesize from photoinfo where filepath like '%MARKET_FIRE_01.JPG'").Rows(0)(0))
        Using d As New Dialogs
        Dim f As Deskinchargeform = OpenPictureView()
        Try
            Dim t As frmtoscanner = OpenCropWindow(f, photo)
            t.TSScaner.PerformClick()
            ' Each press first asks for confirmation, closed with OK, then refuses without a
            ' column.
            Assert.Equal(New List(Of String) From {"Are you sure do you want to send this picture", "Select column first"}, d.Texts)
            d.Texts.Clear()
            t.TSComb_col.Text = "2.0"
            t.TSScaner.PerformClick()
            Assert.Equal(New List(Of String) From {"Are you sure do you want to send this picture", "Picture assigned sucessfully"}, d.Texts)
            Dim sp As DataTable = Rows("select col, caption from storypictures where path=@p0", photo)
            Assert.Equal(1, sp.Rows.Count)
            Assert.Equal("2.0", sp.Rows(0)("col").ToString())
            Assert.Equal("Photo sent from the crop window", sp.Rows(0)("caption").ToString())
            Assert.Equal("1", Rows("select toscanner from photoinfo where filepath=@p0", photo).Rows(0)(0).ToString())
            Assert.True(IO.File.Exists(ServerFile(photo.Replace("CENTERSTORIES", "SEMIPROCESSEDIMAGE"))))
            ' The window is closed or hidden after a successful send.
            Assert.True(t.IsDisposed OrElse Not t.Visible)
            ' A page assignment on a day-first regional setting goes through.
            d.Texts.Clear()
            Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
            ' The day-first culture covers only the send; Finally restores it so later tests on
            ' this thread keep theirs.
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
            Try
                t = OpenCropWindow(f, paged)
                t.TSComb_col.Text = "2.0"
                t.TSCEdition.Text = "City Edition"
                t.TSCPagenno.Text = "1"
                t.TSScaner.PerformClick()
            Finally
                Threading.Thread.CurrentThread.CurrentCulture = culture
            End Try
            Assert.Equal(New List(Of String) From {"Are you sure do you want to send this picture", "Picture assigned sucessfully"}, d.Texts)
            ' urgency stores the edition and page joined by '-'.
            Assert.Equal("City Edition-1", Rows("select urgency from photoinfo where filepath=@p0", paged).Rows(0)(0).ToString())
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    ' ---------------------------------------------------------------- photo library

    ''' <summary>A library photo of its own (tbl_asset_general_details and photolibrary); returns its path.</summary>
    Private Shared Function LibraryPhoto(ByVal headline As String, Optional ByVal folder As String = "T") As String
        ' Path LIBRARY\PHOTOS\<folder>\L_<8 hex>.JPG; the asset table keeps it without a server,
        ' photolibrary with \\LibraryServer\ in front.
        Dim asset As String = "LIBRARY\PHOTOS\" & folder & "\L_" & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper() & ".JPG"
        Module1.conn.getqueryresult("insert into tbl_asset_general_details (asset_physical_location_path, asset_type_unique_id, asset_category_name, asset_event, asset_filename, asset_headline, asset_keywords, asset_place) values (@p0, '2', 'City', '', @p1, @p2, '', '')", asset, Path.GetFileName(asset.Replace("\", "/")), headline)
        Module1.conn.getqueryresult("insert into photolibrary (filepath, caption, category, filename) values (@p0, @p1, 'City', @p2)", "\\" & Module1.LibraryServer & "\" & asset, headline, Path.GetFileName(asset.Replace("\", "/")))
        ' The server form is returned, the one thumbnails show as ImageLocation.
        Return "\\" & Module1.LibraryServer & "\" & asset
    End Function

    ''' <summary>The library window opened from the main window, after a search for the text on any date.</summary>
    Private Shared Function SearchLibrary(ByVal main As Deskinchargeform, ByVal text As String) As frmSearchPic
        main.ToolStrip3.Items("btnpicturelibrary").PerformClick()
        Dim s As frmSearchPic = Galvevo.My.MyProject.Forms.frmSearchPic
        Application.DoEvents()
        ' Ignore Date is ticked so results do not depend on the photo dates.
        s.chkingnore.Checked = True
        s.txtSearchText.Text = text
        s.cmdsearch.PerformClick()
        Return s
    End Function

    ' Update, Delete and Close (cmdupdate, cmdDelete, cmdclose) are hidden in the designer; their
    ' handlers are called as their clicks would.
    <Fact>
    Public Sub Library_update_saves_the_clicked_photos_details()
        Dim tag As String = "Quay " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim photo As String = LibraryPhoto(tag & " at noon")
        ' Yes answers the update confirmation.
        Using d As New Dialogs With {.Answer = DialogResult.Yes}
        Dim f As Deskinchargeform = OpenPictureView()
        Try
            Dim s As frmSearchPic = SearchLibrary(f, tag)
            ' The first thumbnail slot shows the only match.
            Assert.Equal(photo, s.AxImagN.ImageLocation)
            ' OnClick raises the thumbnail's Click, which loads the photo's details into the
            ' boxes.
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(s.AxImagN, New Object() {EventArgs.Empty})
            Assert.Equal(Path.GetFileName(photo.Replace("\", "/")), s.txtfilename.Text)
            s.txtcaption.Text = tag & " in the rain"
            s.txtupdateplace.Text = "Old port"
            Invoke(s, "cmdupdate_Click")
            Assert.Equal(New List(Of String) From {"Are you sure to update this information", "Updated successfully"}, d.Texts)
            Dim r As DataRow = Rows("select caption, place from photolibrary where filepath=@p0", photo).Rows(0)
            Assert.Equal(tag & " in the rain", r("caption").ToString())
            Assert.Equal("Old port", r("place").ToString())
            ' "No" leaves the details as they are.
            d.Texts.Clear()
            ' No leaves the saved details unchanged.
            d.Answer = DialogResult.No
            s.txtcaption.Text = "not saved"
            Invoke(s, "cmdupdate_Click")
            Assert.Equal(tag & " in the rain", Rows("select caption from photolibrary where filepath=@p0", photo).Rows(0)(0).ToString())
            s.Dispose()
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Library_delete_removes_the_clicked_photo_and_close_closes_the_window()
        Dim tag As String = "Pier " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim photo As String = LibraryPhoto(tag & " at dusk")
        Using d As New Dialogs With {.Answer = DialogResult.Yes}
        Dim f As Deskinchargeform = OpenPictureView()
        Try
            Dim s As frmSearchPic = SearchLibrary(f, tag)
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(s.AxImagN, New Object() {EventArgs.Empty})
            Invoke(s, "cmdDelete_Click")
            ' The last message is the success; a confirmation comes before it.
            Assert.Equal("Delete successfully", d.Texts.Last())
            Assert.Equal(0, Rows("select * from photolibrary where filepath=@p0", photo).Rows.Count)
            Invoke(s, "cmdclose_Click")
            Application.DoEvents()
            ' Closed or hidden after the close handler.
            Assert.True(s.IsDisposed OrElse Not s.Visible)
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Library_pages_through_results_of_more_than_one_page()
        Dim tag As String = "Lamp " & Guid.NewGuid().ToString("N").Substring(0, 6)
        ' 22 matches at 21 thumbnails a page make two pages: 21 on the first, 1 on the second.
        For i As Integer = 1 To 22
            LibraryPhoto(tag & " " & i)
        Next
        Using d As New Dialogs
        Dim f As Deskinchargeform = OpenPictureView()
        Try
            Dim s As frmSearchPic = SearchLibrary(f, tag)
            Assert.Equal("Total photos found  :  22", s.lblphotos.Text.Trim())
            Assert.Equal("Of  2", s.txtpageno.Text.Trim())
            Assert.Equal("1", s.txtpage.Text)
            ' On the first page Next is on and Previous off; on the last page the reverse.
            Assert.True(s.cmdmovenext.Enabled)
            Assert.False(s.cmdmoveprev.Enabled)
            s.cmdmovenext.PerformClick()
            Assert.Equal("2", s.txtpage.Text)
            Assert.False(s.cmdmovenext.Enabled)
            Assert.True(s.cmdmoveprev.Enabled)
            s.cmdmovefirst.PerformClick()
            Assert.Equal("1", s.txtpage.Text)
            Assert.Empty(d.Texts)
            s.Dispose()
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Photo_manager_sends_the_previewed_photo_to_another_centre()
        Dim photo As String = NewPhoto("Photo for the south centre")
        Using d As New Dialogs
        Dim f As frmImage = OpenPhotoManager()
        Try
            SelectRow(f.DataGridViewPicture, photo)
            ' sent makes the callback act once, so later modals are left alone.
            Dim sent As Boolean = False
            d.OnModal = Sub(dlg As Form)
                            If sent OrElse Not TypeOf dlg Is Frm_SendPicture Then Return
                            sent = True
                            ' BeginInvoke defers the clicks until the send window's own message
                            ' loop runs, instead of acting inside the timer tick.
                            dlg.BeginInvoke(New MethodInvoker(Sub()
                                                                  Dim sp As Frm_SendPicture = DirectCast(dlg, Frm_SendPicture)
                                                                  ' The first send with no centre checked is refused,
                                                                  ' the first expected message.
                                                                  sp.btnsend.PerformClick()
                                                                  For Each n As TreeNode In sp.tvcenter.Nodes(0).Nodes
                                                                      If n.Text = "South Printing Centre" Then n.Checked = True
                                                                  Next
                                                                  sp.cmb_desk.SelectedIndex = sp.cmb_desk.FindStringExact("South Desk")
                                                                  sp.btnsend.PerformClick()
                                                              End Sub))
                        End Sub
            f.SendToOtherCenterToolStripMenuItem.PerformClick()
            Assert.Equal(New List(Of String) From {"Please select the center", "successfully sent to South Printing Centre"}, d.Texts)
            ' The copy's register path has the target centre code 3 before .JPG.
            Dim copy As String = photo.Replace(".JPG", "3.JPG")
            Dim r As DataTable = Rows("select centercode, deskcode, caption from photoinfo where filepath=@p0", copy)
            Assert.Equal(1, r.Rows.Count)
            Assert.Equal("3", r.Rows(0)("centercode").ToString())
            Assert.Equal("7", r.Rows(0)("deskcode").ToString())
            Assert.Equal("Photo for the south centre", r.Rows(0)("caption").ToString())
            Assert.True(IO.File.Exists(ServerFile(copy)))
            ' The send is recorded in communicationphotoinfo for centre 3.
            Assert.Equal(1, Rows("select * from communicationphotoinfo where filepath=@p0 and centerto='3'", copy).Rows.Count)
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    ' ---------------------------------------------------------------- photo library files

    '''<summary>A JPEG of the given width where the library share path maps to (changepath.pathchnage).</summary>
    Private Shared Function LibraryFile(ByVal sharePath As String, ByVal width As Integer) As String
        ' The share path already names the library server, so only pathchnage maps it.
        Dim file As String = CStr(changepath.pathchnage(sharePath))
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        ' Height is 30 and width the caller's, so a loaded thumbnail's width tells which file it
        ' came from.
        Using b As New Bitmap(width, 30)
            b.Save(file, ImageFormat.Jpeg)
        End Using
        Return file
    End Function

    <Fact>
    Public Sub Library_thumbnail_shows_the_seeded_photo_and_a_click_shows_its_details()
        ' Width 61 marks the file written here for the seeded lighthouse row.
        LibraryFile("\\" & Module1.LibraryServer & "\LIBRARY\PHOTOS\2019\LIGHTHOUSE_01.JPG", 61)
        Using d As New Dialogs
        Dim f As Deskinchargeform = OpenPictureView()
        Try
            Dim s As frmSearchPic = SearchLibrary(f, "lighthouse")
            Pump(Function() s.AxImagN.Image IsNot Nothing AndAlso s.AxImagN.Image.Width = 61)
            Assert.Equal(61, s.AxImagN.Image.Width)
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(s.AxImagN, New Object() {EventArgs.Empty})
            Assert.Equal("LIGHTHOUSE_01.JPG", s.txtfilename.Text)
            Assert.Equal("The old lighthouse at dusk", s.txtcaption.Text)
            Assert.Equal("City", s.cmbupdatecat.Text)
            Assert.Equal("Harbour", s.txtupdateplace.Text)
            Assert.Equal("Heritage walk", s.txtupdateevents.Text)
            ' A search that finds nothing leaves no picture in the slot.
            s.txtSearchText.Text = "no such photo " & Guid.NewGuid().ToString("N")
            s.cmdsearch.PerformClick()
            Assert.Null(s.AxImagN.Image)
            Assert.Empty(d.Texts)
            s.Dispose()
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    ' "Local Save" (cmdcopy) is hidden in the designer; its handler is called as its click would.
    <Fact>
    Public Sub Library_local_save_copies_the_clicked_photo_or_says_it_is_not_on_the_server()
        Dim tag As String = "Dock " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim photo As String = LibraryPhoto(tag & " with file")
        ' Only the first photo gets a file, 47 wide; the second has none on the server.
        LibraryFile(photo, 47)
        Dim missing As String = LibraryPhoto(tag & " without file")
        ' No extension: the saved file is read back as target with .jpg added.
        Dim target As String = Path.Combine(Path.GetTempPath(), "galvevo-libsave-" & Guid.NewGuid().ToString("N"))
        Using d As New Dialogs With {.FileName = target}
        Dim f As Deskinchargeform = OpenPictureView()
        Try
            Dim s As frmSearchPic = SearchLibrary(f, tag & " with")
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(s.AxImagN, New Object() {EventArgs.Empty})
            Invoke(s, "cmdcopy_Click")
            Assert.Equal(New List(Of String) From {"Save Successfully"}, d.Texts)
            Using saved As Image = Image.FromFile(target & ".jpg")
                Assert.Equal(47, saved.Width)
            End Using
            d.Texts.Clear()
            s.txtSearchText.Text = tag & " without"
            s.cmdsearch.PerformClick()
            ' The photo without a file is the only match now.
            Assert.Equal(missing, s.AxImagN.ImageLocation)
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(s.AxImagN, New Object() {EventArgs.Empty})
            Invoke(s, "cmdcopy_Click")
            Assert.Equal(New List(Of String) From {"File is not exist on the server."}, d.Texts)
            s.Dispose()
        Finally
            f.Dispose()
            File.Delete(target & ".jpg")
        End Try
        End Using
    End Sub

    ' ---------------------------------------------------------------- library pages and thumbnail menu

    <Fact>
    Public Sub Library_second_page_shows_its_thumbnails_and_a_click_shows_its_details()
        Dim tag As String = "Mast " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim widths As New Dictionary(Of String, Integer)
        For i As Integer = 1 To 22
            Dim photo As String = LibraryPhoto(tag & " " & i)
            ' Widths 41 to 62 tell the 22 photos apart; the caption number is the width minus 40.
            LibraryFile(photo, 40 + i)
            widths(photo) = 40 + i
        Next
        Using d As New Dialogs
        Dim f As Deskinchargeform = OpenPictureView()
        Try
            Dim s As frmSearchPic = SearchLibrary(f, tag)
            ' The first page's thumbnails have loaded.
            Dim page1 As List(Of PictureBox) = Enumerable.Range(0, 21).Select(Function(k) DirectCast(s.Controls.Find("AxImagN" & If(k = 0, "", CStr(k)), True)(0), PictureBox)).ToList()
            ' All first-page thumbnails must load, 30 high, within 10 s.
            Pump(Function() page1.All(Function(b) b.Image IsNot Nothing AndAlso b.Image.Height = 30), 10)
            Dim onFirst As String = s.AxImagN.ImageLocation
            s.cmdmovenext.PerformClick()
            Dim shown As String = s.AxImagN.ImageLocation
            Assert.NotEqual(onFirst, shown)
            Assert.True(widths.ContainsKey(shown), shown & " is not one of the photos")
            Pump(Function() s.AxImagN.Image IsNot Nothing AndAlso s.AxImagN.Image.Width = widths(shown))
            Assert.Equal(widths(shown), s.AxImagN.Image.Width)
            ' The rest of the second page is blank.
            Assert.Equal("", s.AxImagN1.ImageLocation)
            Assert.Null(s.AxImagN1.Image)
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(s.AxImagN, New Object() {EventArgs.Empty})
            Assert.Equal(Path.GetFileName(shown.Replace("\", "/")), s.txtfilename.Text)
            ' The caption number is the shown photo's width minus 40.
            Assert.Equal(tag & " " & (widths(shown) - 40), s.txtcaption.Text)
            ' Back on the first page its thumbnails show again.
            s.cmdmoveprev.PerformClick()
            ' Back on page one its last slot shows one of the photos again.
            Dim first As String = s.AxImagN20.ImageLocation
            Assert.True(widths.ContainsKey(first), first & " is not one of the photos")
            Pump(Function() s.AxImagN20.Image IsNot Nothing AndAlso s.AxImagN20.Image.Width = widths(first))
            Assert.Equal(widths(first), s.AxImagN20.Image.Width)
            Assert.Empty(d.Texts)
            s.Dispose()
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Library_thumbnail_menu_local_save_copies_the_clicked_photo()
        Dim tag As String = "Buoy " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim photo As String = LibraryPhoto(tag & " by the menu")
        LibraryFile(photo, 39)
        Dim target As String = Path.Combine(Path.GetTempPath(), "galvevo-libmenu-" & Guid.NewGuid().ToString("N"))
        Using d As New Dialogs With {.FileName = target}
        Dim f As Deskinchargeform = OpenPictureView()
        Try
            Dim s As frmSearchPic = SearchLibrary(f, tag)
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(s.AxImagN, New Object() {EventArgs.Empty})
            ' CreateMyMenu builds the thumbnail menu; item 0 is local save.
            s.CreateMyMenu().MenuItems(0).PerformClick()
            Assert.Equal(New List(Of String) From {"Save Successfully"}, d.Texts)
            Using saved As Image = Image.FromFile(target & ".jpg")
                Assert.Equal(39, saved.Width)
            End Using
            s.Dispose()
        Finally
            f.Dispose()
            File.Delete(target & ".jpg")
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Library_thumbnail_menu_imports_the_right_clicked_photo()
        Dim tag As String = "Mole " & Guid.NewGuid().ToString("N").Substring(0, 6)
        LibraryFile(LibraryPhoto(tag & " one"), 33)
        LibraryFile(LibraryPhoto(tag & " two"), 44)
        Using d As New Dialogs
        Dim f As Deskinchargeform = OpenPictureView()
        Try
            Dim s As frmSearchPic = SearchLibrary(f, tag)
            ' A left click on the first thumbnail, then a right click on the second opens the menu
            ' (closed again once it shows), and "Import Picture" is chosen from it.
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(s.AxImagN, New Object() {EventArgs.Empty})
            ' Posted before the right press: the press shows the thumbnail's context menu, and the
            ' posted call hides the menu's window once messages are pumped, so the press returns.
            s.BeginInvoke(New MethodInvoker(Sub() DirectCast(GetType(Menu).GetField("Wnd", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(s.AxImagN1.ContextMenu), Control).Hide()))
            GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(s.AxImagN1, New Object() {New MouseEventArgs(MouseButtons.Right, 1, 10, 10, 0)})
            ' Item 1 imports the photo of the right-clicked thumbnail.
            s.AxImagN1.ContextMenu.MenuItems(1).PerformClick()
            Assert.Equal(New List(Of String) From {"Save Successfully"}, d.Texts)
            ' Only the right-clicked photo is imported, not the left-clicked one.
            Assert.Equal(1, Rows("select * from photoinfo where filepath like @p0", "%" & Path.GetFileName(s.AxImagN1.ImageLocation.Replace("\", "/"))).Rows.Count)
            Assert.Equal(0, Rows("select * from photoinfo where filepath like @p0", "%" & Path.GetFileName(s.AxImagN.ImageLocation.Replace("\", "/"))).Rows.Count)
            s.Dispose()
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub

    <Fact>
    Public Sub Library_thumbnail_menu_import_copies_the_clicked_photo_into_todays_register_once()
        Dim tag As String = "Keel " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim photo As String = LibraryPhoto(tag & " to import")
        LibraryFile(photo, 57)
        Dim name As String = Path.GetFileName(photo.Replace("\", "/"))
        ' Before 04:00 the import goes to the previous day's folder.
        Dim folder As String = If(Date.Now.Hour < 4, Date.Today.AddDays(-1), Date.Today).ToString("ddMMyy")
        Using d As New Dialogs
        Dim f As Deskinchargeform = OpenPictureView()
        Try
            Dim s As frmSearchPic = SearchLibrary(f, tag)
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(s.AxImagN, New Object() {EventArgs.Empty})
            s.CreateMyMenu().MenuItems(1).PerformClick()
            Assert.Equal(New List(Of String) From {"Save Successfully"}, d.Texts)
            Dim r As DataTable = Rows("select filepath, filesize, deskcode, employeecode, source from photoinfo where filepath like @p0", "%" & name)
            Assert.Equal(1, r.Rows.Count)
            Assert.Equal(Module1.MAIN_PATH & "\" & folder & "\" & name, r.Rows(0)("filepath").ToString())
            ' filesize here is "30-57" for a picture 57 wide and 30 high.
            Assert.Equal("30-57", r.Rows(0)("filesize").ToString())
            Assert.Equal(Module1.userdeskcode, r.Rows(0)("deskcode").ToString())
            Assert.Equal("E001", r.Rows(0)("employeecode").ToString())
            ' The original, thumbnail and large copies are all the 57-wide library file.
            For Each p As String In New String() {Module1.MAIN_PATH, Module1.Thumb_path, Module1.Large_Path}
                Using copy As Image = Image.FromFile(ServerFile(p & "\" & folder & "\" & name))
                    Assert.Equal(57, copy.Width)
                End Using
            Next
            ' A second import of the same photo is refused.
            d.Texts.Clear()
            s.CreateMyMenu().MenuItems(1).PerformClick()
            Assert.Equal(New List(Of String) From {"File already exists"}, d.Texts)
            Assert.Equal(1, Rows("select * from photoinfo where filepath like @p0", "%" & name).Rows.Count)
            s.Dispose()
            ' A TIF picture (its thumbnail and large copy are JPGs) is imported once too.
            Dim tif As String = LibraryPhoto(tag & " tif", "centerstories")
            LibraryFile(tif.Replace("centerstories", "pictures\thumb"), 45)
            LibraryFile(tif.ToUpper.Replace("\CENTERSTORIES", "\PICTURES\LARGE"), 45)
            ' The original exists as .TIF.
            LibraryFile(tif.ToUpper.Replace(".JPG", ".TIF"), 45)
            d.Texts.Clear()
            s = SearchLibrary(f, tag & " tif")
            ' Clicked and imported twice: saved the first time, refused the second.
            For n As Integer = 1 To 2
                GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(s.AxImagN, New Object() {EventArgs.Empty})
                s.CreateMyMenu().MenuItems(1).PerformClick()
            Next
            Assert.Equal(New List(Of String) From {"Save Successfully", "File already exists"}, d.Texts)
            ' The photo is registered once, under its .TIF name.
            Assert.Equal(1, Rows("select * from photoinfo where filepath like @p0", "%" & Path.GetFileName(tif.Replace("\", "/")).Replace(".JPG", ".TIF")).Rows.Count)
            s.Dispose()
        Finally
            f.Dispose()
        End Try
        End Using
    End Sub
End Class
