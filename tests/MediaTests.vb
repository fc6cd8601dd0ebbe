' Drives the story media windows and the media archive windows through their real forms, in
' process, while a Dialogs timer answers any modal box or file dialog they open. Most tests first
' seed rows with AddMedia or NewArchivedFile under a fresh story code or path, or use existing
' stories such as C-1-2348. They set the Module1 globals the form reads, show the form, and click
' its buttons with PerformClick or ClickOn. Values are captured while the form is alive and
' asserted after it is disposed. MakeClip needs ffmpeg on the PATH, and a Dialogs must be opened
' before any action that can raise a modal window.
Imports System.IO
Imports System.Reflection

''' <summary>
''' Story audio/video (Showvedio, uplodevedio), the media archive (frmaudiovideo, frmuploadmedia,
''' frmchangemediastatus) and their openers in the main window.
''' </summary>
Public Class MediaTests

    ''' <summary>
    ''' A shared constructor runs once, before the first test of the class touches Module1, so
    ''' settings are loaded before any form or query.
    ''' </summary>
    Shared Sub New()
        Module1.LoadSettings()
        Watchdog.Start()
    End Sub

    ''' <summary>
    ''' Answers the modal windows the code opens, on the test's own message loop: message boxes are
    ''' recorded and closed; a file dialog gets FileToOpen and OK (Cancel when it is empty).
    ''' </summary>
    Private Class Dialogs
        Implements IDisposable
        ''' <summary>
        ''' Each message box found on a tick adds its text here, in the order found; tests compare
        ''' the list with exact strings, so a changed wording fails them.
        ''' </summary>
        Public ReadOnly Messages As New List(Of String)
        ''' <summary>
        ''' Set by the test before the click that opens the dialog, because the dialog is shown
        ''' inside that click's handler.
        ''' </summary>
        Public FileDialog As FileDialog
        Public FileToOpen As String = ""
        ''' <summary>
        ''' A Windows Forms timer ticks on this thread's message loop, which includes the nested
        ''' loop of a modal dialog, so answers arrive while ShowDialog blocks the test.
        ''' </summary>
        Private ReadOnly _timer As New Timer With {.Interval = 50}
        Private _dialogSeen As Date = Date.MinValue

        Public Sub New()
            ' Starting in the constructor means answering begins as soon as the Using block opens.
            AddHandler _timer.Tick, AddressOf Answer
            _timer.Start()
        End Sub

        Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
            ' ToList takes a copy because closing a form while looping would change
            ' Application.OpenForms.
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                ' The forms under test are shown modeless, so they are skipped; only modal windows
                ' get answers.
                If Not f.Modal Then Continue For
                ' Message boxes are recognised by type name alone, so any modal form whose type
                ' name contains MessageBox is treated as one.
                If f.GetType().Name.Contains("MessageBox") Then
                    Messages.Add(MessageText(f))
                    ' Setting DialogResult on a modal form ends its ShowDialog with OK, so the
                    ' code that raised the box carries on.
                    f.DialogResult = DialogResult.OK
                ElseIf DialogStood(_dialogSeen) Then
                    ' Mono's file dialog: the name is typed into its file name box, then Open.
                    AnswerFile(FileDialog, FileToOpen)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Disposing stops the timer, so a modal window opened after the Using block ends gets no
        ''' answer.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            _timer.Dispose()
        End Sub
    End Class

    ''' <summary>A short test clip (picture and sound) made with ffmpeg in a folder of its own.</summary>
    Private Shared Function MakeClip(ByVal name As String, ByVal seconds As Integer) As String
        ' A .mpg name gets MPEG-1 video and any other name MPEG-4; both use MP2 sound. For example
        ' "open.avi" gives mpeg4 plus mp2.
        Dim codecs As String = If(name.EndsWith(".mpg"), "-c:v mpeg1video -c:a mp2", "-c:v mpeg4 -c:a mp2")
        ' A new GUID folder per clip lets tests reuse names such as rally.avi without one clip
        ' overwriting another.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "galvevo-media-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim file As String = Path.Combine(dir, name)
        ' ffmpeg's lavfi inputs make a 320x240, 25 fps test picture and a sine tone, each lasting
        ' the given seconds; -shortest ends at the shorter one and -y overwrites. A 3 second call
        ' therefore gives about three seconds, which the upload test reads back as 00:00:03.
        Dim psi As New ProcessStartInfo("ffmpeg", "-y -loglevel error -f lavfi -i testsrc=duration=" & seconds & ":size=320x240:rate=25 -f lavfi -i sine=duration=" & seconds & " -shortest " & codecs & " """ & file & """")
        ' Without the shell, ffmpeg is started directly from the PATH and its arguments go through
        ' unchanged.
        psi.UseShellExecute = False
        Using p As Process = Process.Start(psi)
            p.WaitForExit()
        End Using
        ' The exit code is not checked, so the file's existence is the only proof ffmpeg worked.
        Assert.True(System.IO.File.Exists(file))
        Return file
    End Function

    Private Shared Sub AddMedia(ByVal story As String, ByVal version As Integer, ByVal filename As String)
        ' Fixed columns give every seeded row size "12 KB", status New, source Center and duration
        ' 00:00:02. The values after the SQL fill @p0 to @p5: filepath becomes
        ' "media/<story>_<filename>", description "comment <version>" and media_type the extension
        ' with its dot, so version 2 of second.mp3 has "comment 2" and ".mp3".
        Module1.conn.getqueryresult("insert into media (filename,filepath,employeename,imgname,status,version,flag,source,sourcecode,deskcode,priority,storycode,description,duration,media_type) values (@p0,@p1,'Anil  Mehta','12 KB','New',@p2,'Y','Center','1','1','Medium',@p3,@p4,'00:00:02',@p5)",
            filename, "media/" & story & "_" & filename, version, story, "comment " & version, Path.GetExtension(filename))
    End Sub

    ''' <summary>A mouse click on a label (raises its Click event).</summary>
    Private Shared Sub ClickOn(ByVal c As Control)
        ' OnClick is protected and labels have no PerformClick, so reflection calls
        ' Control.OnClick to raise Click as a mouse click would.
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    Private Shared Function NewStory() As String
        ' Gives "T-MED-" plus the first 8 hex digits of a GUID, so each test's media rows stay
        ' apart from other tests and runs.
        Return "T-MED-" & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    ' ---------------------------------------------------------------- main window openers

    <Fact>
    Public Sub Main_window_loads_and_marks_a_story_with_media()
        Login()
        ' My.Forms hands out one default instance until it is disposed, so disposing it at the end
        ' gives the next test a new window.
        Dim f As Deskinchargeform = Galvevo.My.MyProject.Forms.Deskinchargeform
        Dim icon As Object = Nothing
        Using d As New Dialogs
            f.Show()
            ' DoEvents lets queued messages from showing the window run before the grid rows are
            ' read.
            Application.DoEvents()
            For Each r As DataGridViewRow In f.DataGridViewStory.Rows
                ' The vedio cell of a story with media is expected to hold an Image; the assert
                ' below fails if it stays Nothing.
                If r.Cells("StoryCode").Value.ToString = "C-1-2348" Then icon = r.Cells("vedio").Value
            Next
            f.Dispose()
            ' Only a message beginning with font_col is barred here; other messages raised while
            ' loading do not fail this test.
            Assert.DoesNotContain(d.Messages, Function(m) m.StartsWith("font_col"))
        End Using
        Assert.IsAssignableFrom(Of System.Drawing.Image)(icon)
    End Sub

    <Fact>
    Public Sub Audio_Video_menu_shows_the_selected_story_media()
        Login()
        Dim f As Deskinchargeform = Galvevo.My.MyProject.Forms.Deskinchargeform
        Using d As New Dialogs
            f.Show()
            Application.DoEvents()
            ' Messages from loading the window are dropped so that only the menu click's messages
            ' are checked.
            d.Messages.Clear()
            Dim row As DataGridViewRow = f.DataGridViewStory.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("StoryCode").Value.ToString = "C-1-2348")
            ' Clearing first leaves the Heading cell of this one row as the only selection the
            ' menu handler can read.
            f.DataGridViewStory.ClearSelection()
            row.Cells("Heading").Selected = True
            ' PerformClick raises the item's Click even though its menu was never opened.
            f.VideosToolStripMenuItem.PerformClick()
            Dim sv As Showvedio = Galvevo.My.MyProject.Forms.Showvedio
            Dim versions As String() = sv.Textver.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray()
            Dim title As String = sv.Textheding.Text
            sv.Dispose()
            f.Dispose()
            Assert.Empty(d.Messages)
            Assert.Equal(New String() {"1", "2"}, versions)
            Assert.Equal("Heavy rain disrupts traffic in old city", title)
        End Using
    End Sub

    <Fact>
    Public Sub Attach_Media_File_opens_the_upload_for_the_selected_story()
        Login()
        Dim f As Deskinchargeform = Galvevo.My.MyProject.Forms.Deskinchargeform
        Using d As New Dialogs
            f.Show()
            Application.DoEvents()
            d.Messages.Clear()
            Dim row As DataGridViewRow = f.DataGridViewStory.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("StoryCode").Value.ToString = "C-1-1120")
            f.DataGridViewStory.ClearSelection()
            row.Cells("Heading").Selected = True
            ' Available is read before the click to show that the item is not hidden for this
            ' user.
            Dim visible As Boolean = f.AttechVedioToolStripMenuItem.Available
            f.AttechVedioToolStripMenuItem.PerformClick()
            Dim up As uplodevedio = Galvevo.My.MyProject.Forms.uplodevedio
            Dim shown As Boolean = up.Visible
            up.Dispose()
            f.Dispose()
            Assert.Empty(d.Messages)
            Assert.True(visible)
            Assert.True(shown)
            ' The menu hands the selected story to the upload form through Module1.storycode.
            Assert.Equal("C-1-1120", Module1.storycode)
        End Using
    End Sub

    <Fact>
    Public Sub Media_Files_button_opens_the_basket_with_todays_media()
        Login()
        Dim f As Deskinchargeform = Galvevo.My.MyProject.Forms.Deskinchargeform
        Using d As New Dialogs
            f.Show()
            Application.DoEvents()
            d.Messages.Clear()
            Dim visible As Boolean = f.btnmedia.Visible
            f.btnmedia.PerformClick()
            Dim b As frmaudiovideo = Galvevo.My.MyProject.Forms.frmaudiovideo
            ' Both seeded files are expected in the basket's default list, which this test treats
            ' as today's media.
            Dim names As List(Of String) = b.dgvmedia.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("filename").Value.ToString).ToList()
            b.Dispose()
            f.Dispose()
            Assert.Empty(d.Messages)
            Assert.True(visible)
            Assert.Contains("flood_camp.avi", names)
            Assert.Contains("mayor_speech.mp3", names)
        End Using
    End Sub

    ' ---------------------------------------------------------------- Showvedio

    Private Shared Function ShowStory(ByVal story As String) As Showvedio
        ' Showvedio reads these globals when it loads, so they must be set before the form is
        ' shown.
        Module1.storycode = story
        Module1.heading = "Media test story"
        Dim sv As New Showvedio
        sv.Show()
        Application.DoEvents()
        Return sv
    End Function

    Private Shared Function Player(ByVal sv As Showvedio) As AxWMPLib.AxWindowsMediaPlayer
        ' Single throws unless GroupBox1 holds exactly one player, so this also checks the form
        ' built one.
        Return sv.GroupBox1.Controls.OfType(Of AxWMPLib.AxWindowsMediaPlayer).Single()
    End Function

    <Fact>
    Public Sub Showvedio_plays_the_chosen_version()
        Dim story As String = NewStory()
        AddMedia(story, 1, "first.avi")
        AddMedia(story, 2, "second.mp3")
        Using d As New Dialogs
            Dim sv As Showvedio = ShowStory(story)
            ' Index 1 is the second entry, version 2 (second.mp3); the asserts expect this change
            ' alone to load and play it.
            sv.Textver.SelectedIndex = 1
            Dim url As String = Player(sv).URL
            Dim state As WMPLib.WMPPlayState = Player(sv).playState
            Dim shown As String() = {sv.GroupBox1.Text, sv.Textext.Text, sv.lblsize.Text, sv.Textcomment.Text, sv.txtsource.Text, sv.Textheding.Text}
            sv.Dispose()
            Assert.Empty(d.Messages)
            ' The player's URL is the stored filepath with Add_ServerName applied.
            Assert.Equal(changepath.Add_ServerName("media/" & story & "_second.mp3"), url)
            Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, state)
            ' Each expected value traces back to AddMedia for version 2, except the heading, which
            ' ShowStory set.
            Assert.Equal(New String() {"second.mp3", ".mp3", "12 KB", "comment 2", "Center", "Media test story"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub Showvedio_Next_and_Previous_step_through_the_versions()
        Dim story As String = NewStory()
        AddMedia(story, 1, "one.avi")
        AddMedia(story, 2, "two.avi")
        AddMedia(story, 3, "three.avi")
        Using d As New Dialogs
            Dim sv As Showvedio = ShowStory(story)
            Dim seen As New List(Of String)
            ' Trace: the first Next shows one.avi and the second two.avi; the third and fourth
            ' both leave three.avi, the last version. Previous then gives two.avi, and two more
            ' leave one.avi, the first.
            sv.nextToolStripMenuItem.PerformClick()
            seen.Add(sv.GroupBox1.Text)
            sv.nextToolStripMenuItem.PerformClick()
            seen.Add(sv.GroupBox1.Text)
            sv.nextToolStripMenuItem.PerformClick()
            sv.nextToolStripMenuItem.PerformClick()
            seen.Add(sv.GroupBox1.Text)
            sv.prevToolStripMenuItem.PerformClick()
            seen.Add(sv.GroupBox1.Text)
            sv.prevToolStripMenuItem.PerformClick()
            sv.prevToolStripMenuItem.PerformClick()
            seen.Add(sv.GroupBox1.Text)
            sv.Dispose()
            Assert.Empty(d.Messages)
            ' Next stops at the last version and Previous at the first.
            Assert.Equal(New String() {"one.avi", "two.avi", "three.avi", "two.avi", "one.avi"}, seen)
        End Using
    End Sub

    <Fact>
    Public Sub Showvedio_Remove_deletes_the_version_and_its_file()
        Dim story As String = NewStory()
        AddMedia(story, 1, "keep.avi")
        AddMedia(story, 2, "gone.avi")
        ' A placeholder file is written at the server path so Remove has a real file to delete.
        Dim file As String = changepath.Add_ServerName("media/" & story & "_gone.avi")
        System.IO.File.WriteAllText(file, "x")
        Using d As New Dialogs
            Dim sv As Showvedio = ShowStory(story)
            sv.Textver.SelectedIndex = 1
            sv.btnremove.PerformClick()
            sv.Dispose()
            Assert.Equal(New String() {"Vedio Successfully Delete"}, d.Messages.ToArray())
        End Using
        ' After Remove, the file is gone and only version 1 is left for the story.
        Assert.False(System.IO.File.Exists(file))
        Assert.Equal(New Object() {1}, Rows("select version from media where storycode=@p0", story).Rows.Cast(Of DataRow).Select(Function(r) r(0)).ToArray())
    End Sub

    <Fact>
    Public Sub Showvedio_for_a_story_without_media_says_so_and_closes()
        Using d As New Dialogs
            Dim sv As Showvedio = ShowStory(NewStory())
            ' The form may either dispose itself or only hide after its message, so either counts
            ' as closed.
            Dim gone As Boolean = sv.IsDisposed OrElse Not sv.Visible
            sv.Dispose()
            Assert.Equal(New String() {"No Media File In Spacific story"}, d.Messages.ToArray())
            Assert.True(gone)
        End Using
    End Sub

    <Fact>
    Public Sub Showvedio_comment_opens_for_editing_and_Cancel_closes()
        Dim story As String = NewStory()
        AddMedia(story, 1, "a.avi")
        Using d As New Dialogs
            Dim sv As Showvedio = ShowStory(story)
            ' The comment box starts read-only, and a click on its label opens it for editing.
            Dim before As Boolean = sv.Textcomment.ReadOnly
            ClickOn(sv.lblcomment)
            Dim after As Boolean = sv.Textcomment.ReadOnly
            sv.btncancel.PerformClick()
            Assert.True(before)
            Assert.False(after)
            ' Closing a modeless form disposes it, which is what Cancel is expected to do.
            Assert.True(sv.IsDisposed)
            Assert.Empty(d.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub Showvedio_Open_File_keeps_the_chosen_file()
        Dim story As String = NewStory()
        AddMedia(story, 1, "a.avi")
        Dim clip As String = MakeClip("open.avi", 1)
        Using d As New Dialogs
            Dim sv As Showvedio = ShowStory(story)
            d.FileDialog = sv.vediofilediloge
            d.FileToOpen = clip
            sv.OpenFileToolStripMenuItem.PerformClick()
            ' The chosen path is kept in the private field strvedio, read here through reflection.
            Dim chosen As Object = GetType(Showvedio).GetField("strvedio", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(sv)
            sv.Dispose()
            Assert.Empty(d.Messages)
            Assert.Equal(clip, chosen)
        End Using
    End Sub

    ' ---------------------------------------------------------------- uplodevedio

    <Fact>
    Public Sub Upload_video_shows_name_size_and_length_of_the_chosen_file()
        ' uplodevedio takes its story from Module1.storycode.
        Module1.storycode = NewStory()
        Dim clip As String = MakeClip("rally.avi", 3)
        Using d As New Dialogs
            Dim up As New uplodevedio
            up.Show()
            d.FileDialog = up.vediofilediloge
            d.FileToOpen = clip
            ' A click on Label1 opens the file dialog that Dialogs then answers.
            ClickOn(up.Label1)
            Dim shown As String() = {up.GroupBox1.Text, up.lblsize.Text, up.txttime.Text}
            up.Dispose()
            Assert.Empty(d.Messages)
            ' Size is the length divided by 1024 and rounded by CInt, so 153600 bytes shows "150
            ' KB"; a 3 second clip shows 00:00:03.
            Assert.Equal(New String() {"rally.avi", CInt(New FileInfo(clip).Length / 1024).ToString & " KB", "00:00:03"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub Save_video_copies_the_file_and_adds_the_version_after_the_highest()
        Dim story As String = NewStory()
        Module1.storycode = story
        ' Versions 1 and 3 leave a gap, so the new one must be 4, the highest plus one; a count
        ' plus one would give 3.
        AddMedia(story, 1, "old.avi")
        AddMedia(story, 3, "older.avi")
        Dim clip As String = MakeClip("march.avi", 1)
        Using d As New Dialogs
            Dim up As New uplodevedio
            up.Show()
            d.FileDialog = up.vediofilediloge
            d.FileToOpen = clip
            up.OpenFileToolStripMenuItem.PerformClick()
            ' The comment box only takes text after its label is clicked.
            ClickOn(up.lblcomment)
            up.Textcomment.Text = "Students' march"
            up.btnsave.PerformClick()
            up.Dispose()
            Assert.Equal(New String() {"Vedio Successfully Saved On Server"}, d.Messages.ToArray())
        End Using
        Dim t As DataTable = Rows("select filename,filepath,description,duration,media_type,employeename from media where storycode=@p0 and version=4", story)
        Assert.Equal(1, t.Rows.Count)
        ' The row records Module1.EmployeeName as uploader and 00:00:01 as length for the 1 second
        ' clip.
        Assert.Equal(New Object() {"march.avi", "media/" & story & "_march.avi", "Students' march", "00:00:01", ".avi", Module1.EmployeeName}, t.Rows(0).ItemArray)
        ' Equal lengths show that the whole clip was copied to the server path.
        Assert.Equal(New FileInfo(clip).Length, New FileInfo(changepath.Add_ServerName("media/" & story & "_march.avi")).Length)
        ' A copy that fails (the chosen file is gone) gives the form back after its message, and
        ' adds no version.
        Using d As New Dialogs
            Dim up As New uplodevedio
            up.Show()
            d.FileDialog = up.vediofilediloge
            d.FileToOpen = clip
            up.OpenFileToolStripMenuItem.PerformClick()
            ' Deleting the clip after choosing it makes the copy fail inside Save.
            File.Delete(clip)
            up.btnsave.PerformClick()
            Dim enabled As Boolean = up.Enabled
            up.Dispose()
            ' The failure gives a single message starting with savevedio_uploadvideo, and the form
            ' is enabled again afterwards.
            Assert.StartsWith("savevedio_uploadvideo", d.Messages.Single())
            Assert.True(enabled)
            ' Version 5 would come next after 4, so having no such row shows that nothing was
            ' added.
            Assert.Equal(0, Rows("select * from media where storycode=@p0 and version=5", story).Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Upload_video_Cancel_and_Exit_close_it()
        Using d As New Dialogs
            Dim up As New uplodevedio
            up.Show()
            up.btncancel.PerformClick()
            Dim up2 As New uplodevedio
            up2.Show()
            up2.ExitToolStripMenuItem1.PerformClick()
            Assert.True(up.IsDisposed)
            Assert.True(up2.IsDisposed)
            Assert.Empty(d.Messages)
        End Using
    End Sub

    ' ---------------------------------------------------------------- frmuploadmedia

    <Fact>
    Public Sub Media_upload_probes_stages_and_saves_the_file_and_refuses_it_a_second_time()
        ' A unique name keeps the archive check by filename from matching clips saved in earlier
        ' runs.
        Dim name As String = "clip" & Guid.NewGuid().ToString("N").Substring(0, 8) & ".mpg"
        Dim clip As String = MakeClip(name, 2)
        ' Today's folder is named by two-digit day, month and year, under the server's
        ' GALVEVO\VIDEO path.
        Dim day As String = Date.Now.ToString("ddMMyy")
        Dim folder As String = changepath.pathchnage(changepath.Add_ServerName("GALVEVO\VIDEO\" & day))
        ' A copy already in today's Media folder (browsed before, not saved) is saved with its path.
        Directory.CreateDirectory(Path.Combine(folder, "Media"))
        ' A copy already in today's Media folder must not stop the browse or the save.
        System.IO.File.Copy(clip, Path.Combine(folder, "Media", name))
        Using d As New Dialogs
            Dim f As New frmuploadmedia
            f.Show()
            d.FileDialog = f.OpenFileDialog1
            d.FileToOpen = clip
            f.cmdbrowse.PerformClick()
            Dim shown As String() = {f.txtfilename.Text, f.txtfileduration.Text, f.txtfiletype.Text, f.txtfilescreenrate.Text, f.txtfileformat.Text, f.txtfilesize.Text, f.txtfilepath.Text, f.txtfilethumb.Text}
            Assert.Empty(d.Messages)
            ' The duration starts with a space and the exact 2 second length; the rest varies, so
            ' it is blanked before the full comparison.
            Assert.StartsWith(" 00:00:02", shown(1))
            shown(1) = ""
            ' Screen rate " 320x240" matches MakeClip's picture size, size is the byte length, and
            ' path and thumb are relative to the server.
            Assert.Equal(New String() {name, "", "Audio/Video", " 320x240", ".mpg", New FileInfo(clip).Length.ToString,
                                       "GALVEVO\VIDEO\" & day & "\Media\" & name, "GALVEVO\VIDEO\" & day & "\thumb\" & Path.GetFileNameWithoutExtension(name) & ".jpg"}, shown)
            Assert.True(System.IO.File.Exists(Path.Combine(folder, "Media", name)))
            ' Browsing also puts a copy in the ORIGNAL folder.
            Assert.True(System.IO.File.Exists(Path.Combine(folder, "ORIGNAL", name)))
            ' The thumbnail is ffmpeg's frame (JPEG), not the stand-in picture.
            Dim thumb As String = Path.Combine(folder, "thumb", Path.GetFileNameWithoutExtension(name) & ".jpg")
            Assert.True(System.IO.File.Exists(thumb))
            Using img As System.Drawing.Image = System.Drawing.Image.FromFile(thumb)
                ' The thumbnail is 640 pixels wide although the clip is 320.
                Assert.Equal(640, img.Width)
            End Using
            f.txtfiledescription.Text = "Test clip"
            f.cmdsave.PerformClick()
            ' A successful save closes and disposes the upload form.
            Assert.True(f.IsDisposed)
        End Using
        ' The mediainfo row is found by its relative filepath, as shown in the path box.
        Dim t As DataTable = Rows("select filename,filetype,screenrate,status,caption,deskcode from mediainfo where filepath=@p0", "GALVEVO\VIDEO\" & day & "\Media\" & name)
        Assert.Equal(1, t.Rows.Count)
        Assert.Equal(New Object() {name, "Audio/Video", " 320x240", "New", "Test clip", "1"}, t.Rows(0).ItemArray)
        ' The same clip again: the upload says when it was archived and closes.
        Using d As New Dialogs
            Dim again As New frmuploadmedia
            again.Show()
            d.FileDialog = again.OpenFileDialog1
            d.FileToOpen = clip
            ' Browsing a file name already in mediainfo gives one message naming the archive time
            ' and closes the form.
            again.cmdbrowse.PerformClick()
            Assert.Single(d.Messages)
            Assert.StartsWith("The file " & name & " had been archived on ", d.Messages(0))
            Assert.True(again.IsDisposed)
        End Using
        ' Still one row, so the refused browse saved nothing.
        Assert.Equal(1, Rows("select * from mediainfo where filename=@p0", name).Rows.Count)
    End Sub

    <Fact>
    Public Sub Media_upload_Cancel_closes_it()
        Dim f As New frmuploadmedia
        f.Show()
        ' Cancel closes the modeless upload form, which disposes it.
        f.cmdcancle.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub

    ' ---------------------------------------------------------------- frmchangemediastatus and the basket

    Private Shared Function NewArchivedFile() As String
        ' A GUID name under a test folder gives each test its own archived file.
        Dim p As String = "GALVEVO\VIDEO\test\" & Guid.NewGuid().ToString("N") & ".avi"
        ' Path.GetFileName splits only on '/' on Unix-like systems, so backslashes become slashes
        ' first and the name is the GUID plus .avi. now() dates the row today, so the basket lists
        ' it.
        Module1.conn.getqueryresult("insert into mediainfo (filepath,filename,deskcode,status,mediadate) values (@p0,@p1,'1','New',now())", p, Path.GetFileName(p.Replace("\", "/")))
        Return p
    End Function

    <Fact>
    Public Sub Change_status_sets_the_file_status_and_adds_a_release()
        Login()
        Dim file As String = NewArchivedFile()
        ' Two passes store Approved, then New; each adds a release, giving versions 1 and 2 and
        ' leaving the file's status New.
        For Each choice As String In {"Approved", "New"}
            Module1.mediafilepath = file
            Dim f As New frmchangemediastatus
            f.Show()
            ' Find searches nested controls; index 0 throws if the group is missing.
            Dim grp As GroupBox = DirectCast(f.Controls.Find("Grp_Status", True)(0), GroupBox)
            ' Exactly two radio buttons are expected, New then Approved.
            Assert.Equal(New String() {"New", "Approved"}, grp.Controls.OfType(Of RadioButton).Select(Function(r) r.Text).ToArray())
            grp.Controls.OfType(Of RadioButton).First(Function(r) r.Text = choice).Checked = True
            f.cmdok.PerformClick()
            Assert.True(f.IsDisposed)
        Next
        Assert.Equal("New", Rows("select status from mediainfo where filepath=@p0", file).Rows(0)(0))
        Dim rel As DataTable = Rows("select version,status,employeecode from mediarelease where filepath=@p0 order by version", file)
        Assert.Equal(New Object() {1, "Approved", "E001"}, rel.Rows(0).ItemArray)
        Assert.Equal(New Object() {2, "New", "E001"}, rel.Rows(1).ItemArray)
    End Sub

    <Fact>
    Public Sub Change_status_without_a_choice_asks_for_one_and_Cancel_closes()
        Dim file As String = NewArchivedFile()
        Module1.mediafilepath = file
        Using d As New Dialogs
            Dim f As New frmchangemediastatus
            f.Show()
            ' OK with no button chosen asks for a choice and keeps the form open.
            f.cmdok.PerformClick()
            Dim open As Boolean = Not f.IsDisposed
            f.cmdcancel.PerformClick()
            Assert.Equal(New String() {"Kindly select the radiobox first"}, d.Messages.ToArray())
            Assert.True(open)
            Assert.True(f.IsDisposed)
        End Using
        ' No release is added when the form is cancelled.
        Assert.Equal(0, Rows("select * from mediarelease where filepath=@p0", file).Rows.Count)
    End Sub

    <Fact>
    Public Sub Basket_Status_and_Play_act_on_the_selected_file()
        Login()
        Dim file As String = NewArchivedFile()
        Using d As New Dialogs
            Dim b As New frmaudiovideo
            b.Show()
            Application.DoEvents()
            Dim row As DataGridViewRow = b.dgvmedia.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("filepath").Value.ToString = file)
            ' Setting CurrentCell makes this row the one that Play and Status act on.
            b.dgvmedia.CurrentCell = row.Cells("filename")
            b.btnplay.PerformClick()
            Dim url As String = b.player.URL
            b.btnstatus.PerformClick()
            ' Status opens the default status window and puts the row's filepath in
            ' Module1.mediafilepath.
            Dim st As frmchangemediastatus = Galvevo.My.MyProject.Forms.frmchangemediastatus
            Dim chosen As String = Module1.mediafilepath
            DirectCast(st.Controls.Find("Grp_Status", True)(0), GroupBox).Controls.OfType(Of RadioButton).First(Function(r) r.Text = "Approved").Checked = True
            st.cmdok.PerformClick()
            ' The list shows the new status once the status window has gone.
            Dim shown As String = b.dgvmedia.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("filepath").Value.ToString = file).Cells("status").Value.ToString
            ' A day with no files: nothing to select.
            b.dtpfrom.Value = Date.Today.AddYears(-20)
            b.dtpto.Value = Date.Today.AddYears(-20)
            ' A day twenty years back has no files, so Show empties the list and Status finds
            ' nothing selected.
            b.btnshow.PerformClick()
            b.btnstatus.PerformClick()
            b.Dispose()
            ' The player URL is the archived path after Add_ServerName and pathchnage.
            Assert.Equal(changepath.pathchnage(changepath.Add_ServerName(file)), url)
            Assert.Equal(file, chosen)
            Assert.Equal("Approved", shown)
            Assert.Equal(New String() {"Please select a media file"}, d.Messages.ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub Basket_Upload_opens_the_media_upload()
        Login()
        Dim b As New frmaudiovideo
        b.Show()
        ' The Upload button shows the default frmuploadmedia instance, read back through My.Forms.
        b.btnupload.PerformClick()
        Dim up As frmuploadmedia = Galvevo.My.MyProject.Forms.frmuploadmedia
        Dim shown As Boolean = up.Visible
        up.Dispose()
        b.Dispose()
        Assert.True(shown)
    End Sub

End Class
