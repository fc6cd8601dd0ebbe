''' <summary>
''' Shows the stored media versions of the current story in an embedded Windows Media Player and
''' lets the user step between them or delete one. On load, the form places the player inside
''' GroupBox1, applies the background and fills the Textver list with every version recorded for the
''' story. Selecting a version queries its row, fills the detail fields and starts the file. The
''' file path and extension kept from that query are shared with the remove button and the
''' play-state handler, so a version must be selected before removing. Versions are found through
''' the storycode value.
''' </summary>
Public Class Showvedio
    Dim strvedio As String
    ''' <summary>
    ''' The player control is created in code rather than on the designer surface, so the load
    ''' handler adds it to the form and the closing handler disposes it.
    ''' </summary>
    Dim player1 As New AxWMPLib.AxWindowsMediaPlayer
    Private Sub Showvedio_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            player1.Dispose()
        Catch ex As Exception
            MsgBox("Showvedio_FormClosing" + ex.Message)
            getfunction.createLogFile("Showvedio_FormClosing :" + ex.Message)
        End Try
    End Sub
    Private Sub showvedio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Fill docking makes the player take the whole client area of GroupBox1.
            player1.Dock = DockStyle.Fill
            GroupBox1.Controls.Add(player1)
            ' The description stays locked until lblcomment is clicked, which sets ReadOnly back
            ' to False.
            Textcomment.ReadOnly = True
            backgrnd()
            Textheding.Text = heading
            ' btnprev takes no parameters, and VB's relaxed delegate conversion still lets it
            ' handle PlayStateChange.
            AddHandler player1.PlayStateChange, AddressOf btnprev

            ' When the story has no media rows, this call closes the form while it is still
            ' loading.
            vedio_details()
            Textheding.Text = heading
        Catch ex As Exception
            MsgBox("showvedio_Load" + ex.Message)
            getfunction.createLogFile("showvedio_Load :" + ex.Message)
        End Try
    End Sub
    Dim File_size As String
    Dim file_name As String
    Dim file_ext As String
    Dim file_path As String
    Private Sub btnprev()
        Try
            If lblduration.Text = "00:00" Then
                If file_ext = ".gif" Or file_ext = ".bmp" Or file_ext = ".jpg" Or file_ext = ".png" Or file_ext = ".tif" Then

                Else

                End If
            End If

        Catch ex As Exception
            MsgBox("btnprev" + ex.Message)
            getfunction.createLogFile("showvedio_btnprev :" + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The hover border and hand cursor set here are undone in lblcomment_MouseLeave.
    ''' </summary>
    Private Sub lblcomment_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblcomment.MouseMove
        Try
            Cursor = Cursors.Hand
            lblcomment.BorderStyle = BorderStyle.Fixed3D
        Catch ex As Exception
            MsgBox("lblcomment_MouseMove" + ex.Message)
            getfunction.createLogFile("showvedio_lblcomment_MouseMove :" + ex.Message)
        End Try
    End Sub

    Private Sub lblcomment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblcomment.Click
        Try
            Textcomment.ReadOnly = False
        Catch ex As Exception
            MsgBox("lblcomment_Click" + ex.Message)
            getfunction.createLogFile("showvedio_lblcomment_Click :" + ex.Message)
        End Try
    End Sub

    Private Sub lblcomment_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblcomment.MouseLeave
        Try
            lblcomment.BorderStyle = BorderStyle.None
            Cursor = Cursors.Arrow
        Catch ex As Exception
            MsgBox("lblcomment_MouseLeave" + ex.Message)
            getfunction.createLogFile("showvedio_lblcomment_MouseLeave :" + ex.Message)
        End Try
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            load_file()
        Catch ex As Exception
            MsgBox("Label1_Click" + ex.Message)
            getfunction.createLogFile("showvedio_Label1_Click :" + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' On Cancel the method exits and strvedio keeps its earlier value; otherwise strvedio holds
    ''' the full path picked in the dialog.
    ''' </summary>
    Private Sub load_file()
        Try
            ' The filter is made of pipe-separated description and pattern pairs, and the first
            ' pair is the default shown when the dialog opens.
            vediofilediloge.Filter = "All Media Types|*.avi;*.mpg;*.mpeg;*.wmv;*.Mp3|AVI Files (*.avi)|*.avi|MPEG Files (*.mpg;*.mpeg)|*.mpg;*.mpeg|VCD Files (*.dat;*.DAT)|*.dat;*.DAT|WMV Files (*.wmv;*asf)|*.wmv;*.asf|All Files (*.*)|*.*"
            vediofilediloge.Title = "Attech Vedio File"
            vediofilediloge.FileName = ""
            If vediofilediloge.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub

            Else
                strvedio = ""
                strvedio = vediofilediloge.FileName
            End If
        Catch ex As Exception
            MsgBox("load_file" + ex.Message)
            getfunction.createLogFile("showvedio_load_file :" + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, e.g. O'Neil
    ''' becomes O''Neil. Nothing is returned unchanged, and VB string concatenation treats it as an
    ''' empty string.
    ''' </summary>
    Private Function sqltext(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("'", "''")
    End Function

    Private Sub Textver_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Textver.SelectedIndexChanged
        Try

            ' Only the first returned row is used if several rows share the same story and
            ' version.
            Dim ds As DataSet = conn.getqueryresult("select FileName,imgname,FilePath,Media_Type,Description,Source from media where storycode='" + sqltext(storycode) + "' and version='" + sqltext(Textver.Text) + "'")
            If ds.Tables(0).Rows.Count > 0 Then
                file_name = ds.Tables(0).Rows(0)("FileName").ToString
                ' The imgname column is what fills File_size and the size label.
                File_size = ds.Tables(0).Rows(0)("imgname").ToString
                file_path = ds.Tables(0).Rows(0)("FilePath").ToString
                file_ext = ds.Tables(0).Rows(0)("Media_Type").ToString
                Textcomment.Text = ds.Tables(0).Rows(0)("Description").ToString
                txtsource.Text = ds.Tables(0).Rows(0)("Source").ToString
                lblsize.Text = File_size
                Textext.Text = file_ext
                GroupBox1.Text = file_name
                ' The URL is cleared before the new path is assigned, so the assignment is always
                ' a change, even when the same path is chosen again.
                player1.URL = ""
                player1.URL = CStr(changepath.Add_ServerName(file_path))
                ' The duration is read right after the URL is assigned, before play is called
                ' below.
                lblduration.Text = player1.Ctlcontrols.currentItem.durationString
                player1.stretchToFit = True
                ' This toggles the player: a file that is already playing is paused, and any other
                ' state starts playback.
                If player1.playState = WMPLib.WMPPlayState.wmppsPlaying Then
                    player1.Ctlcontrols.pause()
                Else
                    player1.Ctlcontrols.play()
                End If
                Me.Show()
            Else

            End If
        Catch ex As Exception
            MsgBox("Textver_SelectedIndexChanged" + ex.Message)
            getfunction.createLogFile("showvedio_Textver_SelectedIndexChanged :" + ex.Message)
        End Try
    End Sub
    Dim version As String
    Private Sub vedio_details()
        Try
            Dim dv As DataSet = conn.getqueryresult("select VERSION from media where storycode='" + sqltext(storycode) + "'")
            If dv.Tables(0).Rows.Count > 0 Then
                ' Versions are added in the order the query returns them, and prev/next move
                ' through that order.
                For k As Integer = 0 To dv.Tables(0).Rows.Count - 1
                    version = dv.Tables(0).Rows(k)("VERSION").ToString
                    Textver.Items.Add(version)
                Next
            Else
                ' Reached when the story has no media rows. The delete and Close below end the
                ' form's load.
                MessageBox.Show("No Media File In Spacific story", "Media Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                conn.executenonquery1("delete from media where storycode='" + sqltext(storycode) + "'")
                Me.Close()
            End If

        Catch ex As Exception
            MsgBox("vedio_details" + ex.Message)
            getfunction.createLogFile("showvedio_vedio_details :" + ex.Message)
        End Try

    End Sub


    Private Sub OpenFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFileToolStripMenuItem.Click
        Try
            load_file()
        Catch ex As Exception
            MsgBox("OpenFileToolStripMenuItem_Click" + ex.Message)
            getfunction.createLogFile("showvedio_OpenFileToolStripMenuItem_Click :" + ex.Message)
        End Try
    End Sub
    Private Sub backgrnd()
        Try
            ' The look depends on a menu check on Deskinchargeform: when it is checked, the group
            ' box uses a solid color with no image; otherwise one image stretches over the form
            ' and the group box.
            If Deskinchargeform.BlueShadeToolStripMenuItem.Checked Then
                GroupBox1.BackgroundImage = Nothing
                GroupBox1.BackColor = bg
            Else
                Me.BackgroundImage = col
                Me.BackgroundImageLayout = ImageLayout.Stretch
                GroupBox1.BackgroundImage = col
            End If
        Catch ex As Exception
            MsgBox("backgrnd_showvideo" + ex.Message)
            getfunction.createLogFile("showvedio_backgrnd_showvideo :" + ex.Message)
        End Try

    End Sub

    Private Sub nextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nextToolStripMenuItem.Click
        Try
            ' Setting Text to a list item selects that item, which raises SelectedIndexChanged and
            ' loads the file. With 3 items at index 2 nothing changes; with nothing selected
            ' (index -1) the first item is chosen.
            If Textver.SelectedIndex < Textver.Items.Count - 1 Then
                Textver.Text = Textver.Items(Textver.SelectedIndex + 1).ToString
            End If
        Catch ex As Exception
            MsgBox("nextToolStripMenuItem_Click" + ex.Message)
            getfunction.createLogFile("showvedio_nextToolStripMenuItem_Click :" + ex.Message)
        End Try

    End Sub

    Private Sub prevToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles prevToolStripMenuItem.Click
        Try
            ' Does nothing at index 0 or when nothing is selected (-1).
            If Textver.SelectedIndex > 0 Then
                Textver.Text = Textver.Items(Textver.SelectedIndex - 1).ToString
            End If
        Catch ex As Exception
            MsgBox("prevToolStripMenuItem_Click" + ex.Message)
            getfunction.createLogFile("showvedio_prevToolStripMenuItem_Click :" + ex.Message)
        End Try

    End Sub

    Private Sub btnremove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnremove.Click
        Try
            ' The database row is deleted before the file. If the file delete throws, the row is
            ' already gone and the error is only reported and logged. The path comes from
            ' file_path, which was set by the last version selection.
            conn.executenonquery1("delete from media where storycode='" + sqltext(storycode) + "' and version='" + sqltext(Textver.Text) + "'")
            Dim df As New System.IO.FileInfo(changepath.Add_ServerName(file_path))
            ' FileInfo.Delete does not throw when the file is already missing.
            df.Delete()
            MessageBox.Show("Vedio Successfully Delete", "Vedio Deletion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Refresh()
        Catch ex As Exception
            MsgBox("btnremove_Click" + ex.Message)
            getfunction.createLogFile("showvedio_btnremove_Click :" + ex.Message)
        End Try
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.Close()
    End Sub
End Class
