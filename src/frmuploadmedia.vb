''' <summary>
''' Lets a user pick an audio or video file, probes it with ffmpeg, copies it into dated archive
''' folders and fills the form's text boxes so that Save can insert one row into mediainfo. The
''' browse handler runs loadaudiovedio. That method creates a ddMMyy folder under the configured
''' Video_path, with Media, thumb and ORIGNAL subfolders. It stops if mediainfo already holds
''' today's path for the same file name, and otherwise parses ffmpeg's stderr text for the media
''' details. The text boxes carry the results from browsing to cmdsave_Click, so Save is meant to
''' follow a successful browse. Errors during browsing show a message box and close the form.
''' </summary>
Public Class frmuploadmedia

    ''' <summary>
    ''' Declared as a Function but never assigns a return value; the click handler calls it only for
    ''' its effects on the form and the file system.
    ''' </summary>
    Public Function loadaudiovedio()
        Try
            Dim filepath As String = ""
            ' Clearing FileName first means a cancelled dialog leaves an empty path rather than
            ' the previous selection.
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.ShowDialog()
            filepath = OpenFileDialog1.FileName
            TextBox1.Text = filepath
            ' Keeps the text after the last separator. If filepathspretor is a backslash,
            ' "C:\clips\a.mp4" gives "a.mp4". If no separator occurs, LastIndexOf returns -1 and
            ' the whole path is kept.
            txtfilename.Text = filepath.Substring(filepath.LastIndexOf(filepathspretor) + 1)
            Dim mediacodec As String
            Dim mediathumb As String
            Dim tmbx As String

            ' Video_path is the root of the archive tree. Paths stored in the database use it as
            ' is, while file-system calls wrap it in changepath.Add_ServerName.
            Dim sPath As String = configurationAppSettings.GetValue("Video_path", GetType(System.String))
            Dim thumpath As String = configurationAppSettings.GetValue("Video_ThumbPath", GetType(System.String))

            '2nd
            If (Not System.IO.Directory.Exists(changepath.Add_ServerName(sPath) & "\" & System.DateTime.Now.ToString("ddMMyy"))) Then
                System.IO.Directory.CreateDirectory(changepath.Add_ServerName(sPath) & "\" & System.DateTime.Now.ToString("ddMMyy"))
            End If
            '3rd
            If (Not System.IO.Directory.Exists(changepath.Add_ServerName(sPath) & "\" & System.DateTime.Now.ToString("ddMMyy") & _
                     "\" & "Media")) Then

                System.IO.Directory.CreateDirectory(changepath.Add_ServerName(sPath) & "\" & System.DateTime.Now.ToString("ddMMyy") & "\" & "Media")
            End If

            '4
            If (Not System.IO.Directory.Exists(changepath.Add_ServerName(sPath) & "\" & System.DateTime.Now.ToString("ddMMyy") & _
                     "\" & "thumb")) Then

                System.IO.Directory.CreateDirectory(changepath.Add_ServerName(sPath) & "\" & System.DateTime.Now.ToString("ddMMyy") & "\" & "thumb")
            End If
            '5th=photos corresponding folder
            If (Not System.IO.Directory.Exists(changepath.Add_ServerName(sPath) & "\" & System.DateTime.Now.ToString("ddMMyy") & _
                     "\" & "ORIGNAL")) Then

                System.IO.Directory.CreateDirectory(changepath.Add_ServerName(sPath) & "\" & System.DateTime.Now.ToString("ddMMyy") & "\" & "ORIGNAL")
            End If
            ' Used only for the .flv output below. If sPath contains no "\ORIGNAL", path is
            ' identical to sPath.
            Dim path As String = sPath.Replace("\ORIGNAL", "\MEDIA")

            ' The path Save stores for this file today (txtfilepath below). Quotes are doubled so
            ' the text stays inside the SQL literal.
            Dim getexistsql As String = "select mediadate from mediainfo where Filepath='" & Replace(sPath & "\" & System.DateTime.Now.ToString("ddMMyy") & "\Media\" & txtfilename.Text, "'", "''") & "'"
            ' A failing lookup is treated like a duplicate: the message is shown and the form
            ' closes before any file is copied.
            Try
                Dim db As New DataSet
                db = conn.getqueryresult(getexistsql)
                If db.Tables(0).Rows.Count > 0 Then
                    MsgBox("The file " & txtfilename.Text & " had been archived on " & db.Tables(0).Rows(0).ItemArray(0).ToString)
                    Me.Close()
                    Exit Function
                End If
            Catch ex As Exception
                MsgBox(ex.Message.ToString())
                Me.Close()
                Exit Function
            End Try
            Dim fFileInfo As System.IO.FileInfo = New System.IO.FileInfo(filepath)

            Dim info As New Process ''declaring a variable of process  
            info.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            ' On "Window" the bundled ffmpeg.exe beside the application is quoted so that a
            ' startup path with spaces still works. Otherwise ffmpeg is found through the search
            ' path.
            info.StartInfo.FileName = IIf(OpratingSystem = "Window", """" & Application.StartupPath & "\ffmpeg.exe""", "ffmpeg")
            info.StartInfo.UseShellExecute = False  ''shell execution is disabled  

            info.StartInfo.RedirectStandardError = True ''setting a standard error  
            info.StartInfo.RedirectStandardOutput = True ''setting a standard output  
            info.StartInfo.CreateNoWindow = True  ''it creates no window   
            ' With an input but no output file, ffmpeg writes the stream description to standard
            ' error and exits; that text is the only source of the details parsed below.
            info.StartInfo.Arguments = " -i """ & filepath & """" ''file path is given   

            ''store video these properties  

            Dim tempvideofilepath As String = filepath ''file path is given to this variable  

            info.Start() 'application start  
            Dim strror As System.IO.StreamReader = info.StandardError ''declaring stream reader  
            Dim line As String = strror.ReadLine() ''assigning  
            ' Keeps reading until the process has exited and the stream is exhausted. Both
            ' conditions are needed because ReadLine can return Nothing while the process is still
            ' finishing.
            Do
                RichTextBox1.AppendText(line & System.Environment.NewLine) ''richtext box contains the file properties  
                line = strror.ReadLine()  ''reading each line from the stream reader  
            Loop Until info.HasExited() And line Is Nothing  '' has exited method  
            ' If ffmpeg printed nothing, all parsing, copying and thumbnail work is skipped, and
            ' only the path and name boxes are filled.
            If RichTextBox1.Text <> "" Then
                '**************************************DETAILS OF VIDEO***********************************
                Dim Dates As String
                Dim videoduration As String = ""
                Dim mediafiletype As String = ""
                ' Both stream markers give "Audio/Video". A description with neither leaves the
                ' type empty.
                If (RichTextBox1.Text.IndexOf("Audio:") > 0 And RichTextBox1.Text.IndexOf("Video:") > 0) Then
                    mediafiletype = "Audio/Video"
                ElseIf (RichTextBox1.Text.IndexOf("Audio:") > 0) Then
                    mediafiletype = "Audio"
                ElseIf (RichTextBox1.Text.IndexOf("Video:") > 0) Then
                    mediafiletype = "Video"
                End If

                ' Each field below is cut between a label and a terminator. Because IndexOf
                ' returns -1 when the label is missing, the start already includes the label
                ' length, which is why the label is searched again in the check.
                Dim positionst, positiondim As Integer
                positionst = RichTextBox1.Text.IndexOf("built on ")
                positionst = positionst + "built on ".Length
                positiondim = RichTextBox1.Text.IndexOf("with", positionst)
                If (RichTextBox1.Text.IndexOf("built on ") >= 0 And positiondim > 0 And positionst <> positiondim) Then
                    Dates = Me.RichTextBox1.Text.Substring(positionst, positiondim - positionst)
                    ' Convert.ChangeType throws a FormatException on text it cannot read as a
                    ' date, which lands in the outer Catch and closes the form.
                    Dim CreateDate As String = Convert.ChangeType(Dates, TypeCode.DateTime)
                    txtfilecreateddate.Text = CreateDate
                End If
                positionst = RichTextBox1.Text.IndexOf("Duration:")
                positionst = positionst + "Duration:".Length
                ' For "Duration: 00:01:05.20, start: 0.000000" this yields " 00:01:05.20", keeping
                ' the leading space.
                positiondim = RichTextBox1.Text.IndexOf(",", positionst)

                If (positionst > 0 And positiondim > 0 And positionst <> positiondim) Then
                    videoduration = Me.RichTextBox1.Text.Substring(positionst, positiondim - positionst)

                End If

                Dim Strbitrate As String = ""
                positionst = RichTextBox1.Text.IndexOf("bitrate:")
                positionst = positionst + "bitrate:".Length
                ' For "bitrate: 1205 kb/s" with a comma after it, this yields " 1205 kb/s".
                positiondim = RichTextBox1.Text.IndexOf(",", positionst)

                If (positionst > 0 And positiondim > 0 And positionst <> positiondim) Then
                    Strbitrate = Me.RichTextBox1.Text.Substring(positionst, positiondim - positionst)
                End If

                'SCREEN RATE
                Dim screen As String = ""

                positionst = RichTextBox1.Text.IndexOf("Video:")
                positionst = positionst + "Video:".Length
                ' Finds the first "x" after "Video:", then widens to the surrounding spaces. For
                ' "Video: h264 (High), yuv420p, 640x360 [SAR 1:1]" the result is " 640x360".
                positiondim = RichTextBox1.Text.IndexOf("x", positionst)
                positionst = RichTextBox1.Text.LastIndexOf(" ", positiondim)
                positiondim = RichTextBox1.Text.IndexOf(" ", positionst + 1)
                If (RichTextBox1.Text.IndexOf("Video:") >= 0 And positionst > 0 And positiondim > 0 And positionst <> positiondim) Then
                    screen = Me.RichTextBox1.Text.Substring(positionst, positiondim - positionst)

                End If

                '--------------------THUMBPICTURE OF VIDEO--------------
                info = New Process ''declaring a variable of process  
                info.StartInfo.WindowStyle = ProcessWindowStyle.Hidden 'hidden window
                ' On Windows this names ffmpeg.exe without Application.StartupPath, so it is
                ' resolved through the process-start search rather than the bundled path used for
                ' probing.
                info.StartInfo.FileName = IIf(OpratingSystem = "Window", "ffmpeg.exe", "ffmpeg")  ''the executable file we are setting  
                info.StartInfo.UseShellExecute = False  ''shell execution is disabled  

                info.StartInfo.RedirectStandardError = True ''setting a standard error  
                info.StartInfo.RedirectStandardOutput = True ''setting a standard output  
                info.StartInfo.CreateNoWindow = True  ''it creates no window   

                Dim videosplitilepath As String() = filepath.Split(filepathspretor)
                Dim FinalName As String = videosplitilepath(videosplitilepath.Length - 1)
                Dim splitstra As String() = FinalName.Split(".")
                ' Keeps only the part before the first dot, so "clip.final.mp4" becomes
                ' "clip.jpg". Two sources that differ only after their first dot share one
                ' thumbnail name.
                Dim finalstr As String = splitstra(0) & ".jpg"

                ' Writes one frame at 640x480 as a JPEG into today's thumb folder. The output path
                ' goes through changepath.pathchnage and is not quoted.
                info.StartInfo.Arguments = "-i """ & tempvideofilepath & """" & " -r 1 -s 640x480 -f image2 -vframes 1 " & changepath.pathchnage(changepath.Add_ServerName(sPath) & "\" & System.DateTime.Now.ToString("ddMMyy") & "\" & "thumb" & "\" & finalstr) 'file path is given   

                info.Start() 'application start  
                ''''''################STORING THE MEDIA######################
                'stores the media

                mediacodec = path & "\" & System.IO.Path.GetFileNameWithoutExtension(filepath) & ".flv"


                ' The same Process object is given new arguments to write an .flv named after the
                ' source into path.
                info.StartInfo.Arguments = "-i """ & tempvideofilepath & """ " & changepath.pathchnage(changepath.Add_ServerName(path) & "\" & System.IO.Path.GetFileNameWithoutExtension(filepath) & ".flv") 'file path is given   
                info.Start() 'application start  


                ''''''################STORING THE MEDIA######################

                System.Threading.Thread.Sleep(3000)
                strror = info.StandardError ''declaring stream reader
                Dim bit2 As String
                Dim bitratevalue() As String

                ' Stored without Add_ServerName because this is the form saved to the database.
                ' File calls below add the server name themselves.
                tmbx = sPath & "\" & System.DateTime.Now.ToString("ddMMyy") & "\thumb\" & finalstr
                bit2 = Strbitrate

                ' An empty bitrate still splits into one empty element, so index 0 does not throw.
                bitratevalue = bit2.Split("k")

                mediathumb = bitratevalue(0) & "kb/s"
                txtfileduration.Text = videoduration
                txtfilebitrate.Text = Strbitrate
                txtfilescreenrate.Text = screen
                txtfiletype.Text = mediafiletype
                txtfileformat.Text = fFileInfo.Extension
                ' File size in bytes, converted implicitly to text for the box and later stored as
                ' text.
                txtfilesize.Text = fFileInfo.Length

                videoduration = ""
                Strbitrate = ""
                screen = ""
                mediathumb = ""
                finalstr = ""
                ' AppendText accumulates, so the probe output is cleared here; otherwise the next
                ' browse would parse this file's text together with its own.
                RichTextBox1.Text = ""
                txtfilethumb.Text = tmbx
                If Not System.IO.File.Exists(changepath.Add_ServerName(tmbx)) Then
                    ' When no thumbnail exists yet, the placeholder avimages.jpg from the startup
                    ' folder is copied in its place, so the path saved in txtfilethumb points to a
                    ' file.
                    System.IO.File.Copy(Application.StartupPath & "\avimages.jpg", changepath.Add_ServerName(tmbx), True)
                End If
                '2nd  
                If (Not System.IO.File.Exists(changepath.Add_ServerName(sPath) & "\" & System.DateTime.Now.ToString("ddMMyy") & "\" & "Media" & "\" & fFileInfo.Name)) Then
                    ' Copies only when absent, so an existing file of the same name in today's
                    ' Media folder is kept and the overwrite flag has no effect.
                    System.IO.File.Copy(filepath, changepath.Add_ServerName(sPath) & "\" & System.DateTime.Now.ToString("ddMMyy") & "\" & "Media" & "\" & fFileInfo.Name, True)
                End If
                ' The same path the duplicate check looks for; Save stores it as filepath.
                txtfilepath.Text = sPath & "\" & System.DateTime.Now.ToString("ddMMyy") & "\Media\" & fFileInfo.Name
                '3    
                If (Not System.IO.File.Exists(changepath.Add_ServerName(sPath) & "\" & System.DateTime.Now.ToString("ddMMyy") & "\" & "ORIGNAL" & "\" & fFileInfo.Name)) Then
                    System.IO.File.Copy(filepath, changepath.Add_ServerName(sPath) & "\" & System.DateTime.Now.ToString("ddMMyy") & "\" & "ORIGNAL" & "\" & fFileInfo.Name, True)
                End If

                If System.IO.File.Exists(changepath.Add_ServerName(tmbx)) Then
                    ' LoadAsync returns at once, and the picture appears when loading completes.
                    PictureBox1.LoadAsync(changepath.Add_ServerName(tmbx))
                Else
                    PictureBox1.LoadAsync(Application.StartupPath & "\avimages.jpg")
                End If
            Else

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Me.Close()
        End Try

    End Function

    Private Sub cmdbrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdbrowse.Click
        loadaudiovedio()
    End Sub

    Private Sub cmdcancle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancle.Click
        Me.Dispose()
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Dim executeString As String
        ' Fixed values are written for deskcode, PHOTOGRAPHER (empty), source, sourcecode,
        ' converted and status ("New"). mediadate comes from the database's getdate(). Quotes in
        ' user text are doubled. Nothing checks that a file was browsed, so empty boxes insert
        ' empty strings.
        executeString = "Insert into mediainfo(filepath,thumbpath,filesize,fileduration,format,deskcode,PHOTOGRAPHER,mediadate,source,sourcecode,converted,status,filename,filetype,bitrate,screenrate,caption)values('" & txtfilepath.Text.ToString.Replace("'", "''").ToString & "','" & txtfilethumb.Text.Replace("'", "''").ToString & "','" & txtfilesize.Text.Replace("'", "''") & "','" & txtfileduration.Text.Replace("'", "''") & "','" & txtfileformat.Text.Replace("'", "''") & "','1','',getdate(),'1','Centers','1','New','" & txtfilename.Text.Replace("'", "''") & "','" & txtfiletype.Text.Replace("'", "''") & "','" & txtfilebitrate.Text.Replace("'", "''") & "','" & txtfilescreenrate.Text.Replace("'", "''") & "','" & txtfiledescription.Text.Replace("'", "''") & "')"
        executeString = convertquery.changequery(executeString)
        conn.executenonquery1(executeString)
        ' There is no Try here, so a failing insert propagates out of the handler before the form
        ' is disposed.
        Me.Dispose()
    End Sub
End Class
