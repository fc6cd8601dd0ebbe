' Lets the user pick a media file, shows its name, size and duration, then copies it to a server
' folder and records it as a new media row for the current story. Picking goes through load_file,
' which keeps the chosen path in strvedio and calls vedio_details to fill file_name, file_path,
' file_ext and File_size. savevedio reads those fields later, so a file must be picked before
' saving. Save and close are each reachable from a button and a menu item. Most methods catch
' their own exceptions, show the message and write it to the log.
Imports AxWMPLib
Imports WMPLib
Imports System.Configuration

Public Class uplodevedio

    ''' <summary>
    ''' Full path of the chosen source file. It is empty until a file is picked, and a later
    ''' cancelled dialog keeps the previous path.
    ''' </summary>
    Dim strvedio As String
    ''' <summary>
    ''' The player is created with the form and disposed in the FormClosing handler.
    ''' </summary>
    Dim player As New AxWindowsMediaPlayer
    ''' <summary>
    ''' Size text in kilobytes with a " KB" suffix, built in vedio_details and written into the
    ''' insert as it stands.
    ''' </summary>
    Dim File_size As String
    Dim file_name As String
    Dim file_ext As String
    ''' <summary>
    ''' Destination path, made of the configured copy folder, the story code, an underscore and the
    ''' file name.
    ''' </summary>
    Dim file_path As String
    ''' <summary>
    ''' Set by savevedio from the existing rows of the story just before the insert.
    ''' </summary>
    Dim version As String

    Private Sub uplodevedio_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            player.Dispose()
        Catch ex As Exception
            MsgBox("uplodevedio_FormClosing" & ex.Message)
            getfunction.createLogFile("uplodevedio_FormClosing :" & ex.Message)
        End Try
    End Sub

    Private Sub uplodevedio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Calls play and then pause on the player's controls, in that order.
    ''' </summary>
    Private Sub vediopause()
        Try
            player.Ctlcontrols.play()
            player.Ctlcontrols.pause()
        Catch ex As Exception
            MsgBox("vediopause_uploadvideo" & ex.Message)
            getfunction.createLogFile("uplodevedio_vediopause :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The hover handlers for lblcomment and Label1 work in pairs: moving over a label shows a hand
    ''' cursor and a 3D border, and leaving restores the arrow and removes the border.
    ''' </summary>
    Private Sub lblcomment_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblcomment.MouseMove
        Try
            Me.Cursor = Cursors.Hand
            lblcomment.BorderStyle = BorderStyle.Fixed3D
        Catch ex As Exception
            MsgBox("lblcomment_MouseMove_uploadvideo" & ex.Message)
            getfunction.createLogFile("uplodevedio_lblcomment_MouseMove :" & ex.Message)
        End Try
    End Sub

    Private Sub lblcomment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblcomment.Click
        Try
            ' Textcomment becomes editable only after this label is clicked, and its text goes
            ' into the insert as the comment.
            Textcomment.ReadOnly = False
        Catch ex As Exception
            MsgBox("lblcomment_Click_uploadvideo" & ex.Message)
            getfunction.createLogFile("uplodevedio_lblcomment_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub lblcomment_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblcomment.MouseLeave
        Try
            lblcomment.BorderStyle = BorderStyle.None
            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
            MsgBox("lblcomment_MouseLeave_uploadvideo" & ex.Message)
            getfunction.createLogFile("uplodevedio_lblcomment_MouseLeave :" & ex.Message)
        End Try
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        Try
            load_file()
        Catch ex As Exception
            MsgBox("Label1_Click_uploadvideo" & ex.Message)
            getfunction.createLogFile("uplodevedio_Label1_Click :" & ex.Message)
        End Try
    End Sub
    Private Sub load_file()
        Try
            vediofilediloge.Filter = "All Media Types|*.avi;*.mpg;*.mpeg;*.wmv;*.Mp3|AVI Files (*.avi)|*.avi|MPEG Files (*.mpg;*.mpeg)|*.mpg;*.mpeg|VCD Files (*.dat;*.DAT)|*.dat;*.DAT|WMV Files (*.wmv;*asf)|*.wmv;*.asf|All Files (*.*)|*.*"
            vediofilediloge.Title = "Attech Vedio File"
            vediofilediloge.FileName = ""
            ' On Cancel, strvedio is left as it was, but vedio_details still runs below, so the
            ' details of any earlier pick are shown again.
            If vediofilediloge.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Else
                strvedio = ""
                strvedio = vediofilediloge.FileName
            End If
            vedio_details()
        Catch ex As Exception
            MsgBox("load_file_uploadvideo" & ex.Message)
            getfunction.createLogFile("uplodevedio_load_file :" & ex.Message)
        End Try
    End Sub

    Private Sub Label1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.MouseLeave
        Try
            Label1.BorderStyle = BorderStyle.None
            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
            MsgBox("Label1_MouseLeave_uploadvideo" & ex.Message)
            getfunction.createLogFile("uplodevedio_Label1_MouseLeave :" & ex.Message)
        End Try
    End Sub

    Private Sub Label1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseMove
        Try
            Me.Cursor = Cursors.Hand
            Label1.BorderStyle = BorderStyle.Fixed3D
        Catch ex As Exception
            MsgBox("Label1_MouseMove_uploadvideo" & ex.Message)
            getfunction.createLogFile("uplodevedio_Label1_MouseMove :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the display and save fields from strvedio. When no path is set, it only copies the
    ''' current file_name and File_size into the labels and shows the form.
    ''' </summary>
    Private Sub vedio_details()
        Try
            Dim appSettingsReader As New AppSettingsReader()
            If strvedio = "" Then
            Else

                Dim fileinfo As System.IO.FileInfo = New System.IO.FileInfo(strvedio)

                file_name = fileinfo.Name

                ' The copy folder comes from the copyfilepath app setting. With "\media\", story
                ' code "S12" and file "clip.avi", file_path becomes "\media\S12_clip.avi".
                Dim copyfilepath As String = CStr(appSettingsReader.GetValue("copyfilepath", GetType(String)))

                file_path = copyfilepath & storycode & "_" & file_name

                ' The form stays hidden until the Show at the end of this method. An exception
                ' thrown in between skips that Show.
                Me.Hide()
                file_ext = fileinfo.Extension.ToString()
                ' The division gives a Double, and CInt rounds half to even. 1536 bytes gives 1.5,
                ' which rounds to "2 KB", and 2560 bytes gives 2.5, which also rounds to "2 KB".
                File_size = CInt(fileinfo.Length / 1024).ToString() & " KB"

                txttime.Text = GetDuration(fileinfo.FullName)

            End If
            GroupBox1.Text = file_name
            lblsize.Text = File_size
            Me.Show()
        Catch ex As Exception
            MsgBox("vedio_details_uploadvideo" & ex.Message)
            getfunction.createLogFile("uplodevedio_vedio_details :" & ex.Message)
        End Try
    End Sub

    Private Sub OpenFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFileToolStripMenuItem.Click
        Try
            load_file()
        Catch ex As Exception
            MsgBox("OpenFileToolStripMenuItem_Click_uploadvideo" & ex.Message)
            getfunction.createLogFile("uplodevedio_OpenFileToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub saveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveToolStripMenuItem.Click
        Try
            savevedio()
        Catch ex As Exception
            MsgBox("saveToolStripMenuItem_Click_uploadvideo" & ex.Message)
            getfunction.createLogFile("uplodevedio_saveToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value fits inside a quoted SQL literal; "it's" becomes
    ''' "it''s".
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    Private Sub savevedio()
        Dim ds As New DataSet
        Dim str As String

        Try
            ' Each media row of the current story is read so that the next version number can be
            ' worked out.
            ds = conn.getqueryresult("select Version from media where storycode='" & SqlText(storycode) & "'")
            If ds.Tables(0).Rows.Count > 0 Then
                ' The next version is the highest Version plus one, so rows holding 1 and 3 give
                ' 4. A story with no media rows starts at 1.
                version = CInt(ds.Tables(0).Compute("Max(Version)", "")) + 1
            Else
                version = 1
            End If
            ' When sourcecode is unset, it defaults to 1 before it is written into the row.
            If sourcecode = Nothing Then
                sourcecode = 1
            End If
            ds.Dispose()
            ' The insert has no column list, so the order of these sixteen values must match the
            ' column order of the media table. The date uses the dformat pattern.
            str = "insert into media values('" & SqlText(file_name) & "','" & SqlText(file_path) & "','" & SqlText(EmployeeName) & "','" & File_size & "','" & SqlText(status) & "','" & version & "','Y','" & SqlText(source) & "','" & SqlText(sourcecode) & "','" & Date.Today.ToString(dformat) & "','" & SqlText(deskcod) & "','Medium','" & SqlText(storycode) & "','" & SqlText(Textcomment.Text) & "','" & SqlText(txttime.Text) & "','" & SqlText(file_ext) & "')"
            ' The row is inserted after the copy, and also when no file was chosen. The copy runs
            ' only when a path is set.
            If strvedio = "" Then
            Else
                ' The form is disabled while the file copies. CopyTo with True overwrites an
                ' existing file at the destination.
                Me.Enabled = False
                Dim filecopy As System.IO.FileInfo
                filecopy = New System.IO.FileInfo(strvedio)
                ' If the copy throws, the Catch below re-enables the form and the insert on the
                ' last line never runs.
                filecopy.CopyTo(CStr(changepath.Add_ServerName(file_path)), True)
                MessageBox.Show("Vedio Successfully Saved On Server", "Vedio Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Enabled = True
            End If
            conn.executenonquery1(str)

        Catch ex As Exception
            MsgBox("savevedio_uploadvideo" & ex.Message)
            getfunction.createLogFile("uplodevedio_savevedio :" & ex.Message)
            Me.Enabled = True
        End Try
    End Sub


    ''' <summary>
    ''' Finds the file's duration through the Windows Shell folder details. It returns an empty
    ''' string when the file does not exist or no folder item matches.
    ''' </summary>
    Public Function GetDuration(ByVal MovieFullPath As String) As String
        If System.IO.File.Exists(MovieFullPath) Then
            Dim objShell, objFolder, objFile As Object
            Dim strFileName, strFileExt As String
            objShell = CreateObject("Shell.Application")
            objFolder = objShell.Namespace(System.IO.Path.GetDirectoryName(MovieFullPath))
            ' Each item of the folder is checked by name, and the first match returns.
            For Each objFile In objFolder.Items


                strFileName = objFile.Name.ToString.ToUpper
                strFileExt = System.IO.Path.GetExtension(MovieFullPath)


                ' The item name is compared, in upper case, against the file name with its
                ' extension text removed. For "C:\v\Clip.avi" the two sides are "CLIP" and the
                ' upper-cased Shell name.
                If strFileName = System.IO.Path.GetFileName(MovieFullPath).Replace(strFileExt, "").ToUpper Then
                    Dim os As String = My.Computer.Info.OSFullName
                    ' The details column index depends on the OS name: 21 when it contains "XP",
                    ' 27 otherwise.
                    If os.ToString().Contains("XP") Then
                        Return objFolder.GetDetailsOf(objFile, 21).ToString
                    Else
                        Return objFolder.GetDetailsOf(objFile, 27).ToString
                    End If

                End If
            Next
            Return ""
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' When the BlueShade menu item on Deskinchargeform is checked, both group boxes drop their
    ''' images and take the bg colour, and the form's own background is left alone. Otherwise the
    ''' col image is set on the form, stretched, and on both group boxes.
    ''' </summary>
    Private Sub backgrnd()
        Try
            If Deskinchargeform.BlueShadeToolStripMenuItem.Checked = True Then
                GroupBox1.BackgroundImage = Nothing
                GroupBox2.BackgroundImage = Nothing
                GroupBox1.BackColor = bg
                GroupBox2.BackColor = bg
            Else
                Me.BackgroundImage = col
                Me.BackgroundImageLayout = ImageLayout.Stretch
                GroupBox1.BackgroundImage = col
                GroupBox2.BackgroundImage = col
            End If
        Catch ex As Exception
            MsgBox("backgrnd_uploadvideo" & ex.Message)
            getfunction.createLogFile("uplodevedio_backgrnd :" & ex.Message)
        End Try
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        Try
            savevedio()
        Catch ex As Exception
            MsgBox("btnsave_Click_uploadvideo" & ex.Message)
            getfunction.createLogFile("uplodevedio_btnsave_Click :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Closing raises FormClosing, which disposes the player.
    ''' </summary>
    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Try
            Me.Close()
        Catch ex As Exception
            MsgBox("btncancel_Click_uploadvideo" & ex.Message)
            getfunction.createLogFile("uplodevedio_btncancel_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub ExitToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem1.Click
        Try
            Me.Close()
        Catch ex As Exception
            MsgBox("ExitToolStripMenuItem1_Click_uploadvideo" & ex.Message)
            getfunction.createLogFile("uplodevedio_ExitToolStripMenuItem1_Click :" & ex.Message)
        End Try
    End Sub

End Class
