''' <summary>
''' Lists converted, scanned pictures within a date range, lets the user tick or double-click them,
''' and attaches the chosen ones to the story held in storycode. Load and the search button both go
''' through fillscannedpic, which binds the grid and previews its first row. Clicks and selection
''' changes pass a row index to picFillRight, which refreshes the file name, caption and preview.
''' BtnAttach_Click and the double-click both hand file paths to attachnow, which copies the large
''' picture into the processed and semi-processed folders, writes or updates the storypictures row,
''' and logs the action before the window closes. The query text sqll is a form field shared by
''' these calls.
''' </summary>
Public Class attachPictoStory
    ''' <summary>
    ''' Rebuilt in full before every use, so no earlier value carries over between calls.
    ''' </summary>
    Dim sqll As String
    ''' <summary>
    ''' Holds the last grid result; fillscannedpic reads full paths from it by row index.
    ''' </summary>
    Dim dss As New DataSet
    ''' <summary>
    ''' Refreshed from getfunction on each fill and used both in the Status column call and in the
    ''' photodate filter.
    ''' </summary>
    Dim datefrom As String
    Dim dateend As String

    Private Sub attachPictoStory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' col is optional; without it the form keeps its designer background.
            If col IsNot Nothing Then
                Me.BackgroundImage = col
            End If

            ' Empty search text lists every matching picture in the date range.
            fillscannedpic("")

        Catch ex As Exception
            MsgBox("attachPictoStory_Load :" & ex.Message)
            getfunction.createLogFile("attachPictoStory_Load :" & ex.Message)
        End Try
    End Sub

    Private Sub DgvScannedPic_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvScannedPic.CellContentClick
        Try
            Dim incdx As Integer = e.RowIndex
            ' Toggles only when the checkbox cell in column 0 is selected; a click on any other
            ' cell just refreshes the preview below.
            If DgvScannedPic.Rows(incdx).Cells(0).Selected = True Then
                If DgvScannedPic.Rows(incdx).Cells(0).Value = True Then
                    DgvScannedPic.Rows(incdx).Cells(0).Value = False
                Else
                    DgvScannedPic.Rows(incdx).Cells(0).Value = True
                End If
            End If
            picFillRight(incdx)
        Catch ex As Exception
            MsgBox("attachPictoStory_DgvScannedPic_CellContentClick :" & ex.Message)
            getfunction.createLogFile("attachPictoStory_DgvScannedPic_CellContentClick :" & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Copies one row's name and caption to the side panel and starts loading the large version of
    ''' the picture. It returns False on success and callers ignore the result.
    ''' </summary>
    Function picFillRight(ByVal rowindex As Integer) As Boolean
        Try

            If DgvScannedPic.RowCount > 0 Then
                ' Displaying Selected Picture Information here.
                Txtfilenm.Text = DgvScannedPic.Rows(rowindex).Cells("filename").Value
                RTBCaption.Text = DgvScannedPic.Rows(rowindex).Cells("caption").Value

                Dim strs As String = DgvScannedPic.Rows(rowindex).Cells("filepath").Value
                Dim sttime As String
                sttime = Date.Today.ToString("ddMMyy")
                ' Grid paths point into CENTERSTORIES, and the preview reads the large copy, so
                ' X\CENTERSTORIES\A.JPG becomes X\PICTURES\LARGE\A.JPG. The match runs on the
                ' uppercased path.
                strs = Replace(strs.ToUpper, "\CENTERSTORIES", "\PICTURES\LARGE")
                strs = changepath.Add_ServerName(strs)
                ' LoadAsync keeps the form responsive while a network file loads.
                PicBoxPrev.LoadAsync(changepath.pathchnage(strs))
                PicBoxPrev.SizeMode = PictureBoxSizeMode.Zoom
            End If
            Return False
        Catch ex As Exception
            ' Logged only: the grid raises its state change while it rebinds, before its columns
            ' exist, and a message there would show each time the window opens.
            getfunction.createLogFile("attachPictoStory_picFillRight :" & ex.Message)
        End Try
    End Function
    Private Sub DgvScannedPic_CellStateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellStateChangedEventArgs) Handles DgvScannedPic.CellStateChanged
        Try
            ' CellStateChanged fires on each selection change, so the preview follows keyboard
            ' moves as well as clicks.
            Dim incdx As Integer = getfunction.getgridrowid(DgvScannedPic)
            picFillRight(incdx)
        Catch ex As Exception
            MsgBox("attachPictoStory_DgvScannedPic_CellStateChanged :" & ex.Message)
            getfunction.createLogFile("attachPictoStory_DgvScannedPic_CellStateChanged :" & ex.Message)
        End Try

    End Sub

    Private Sub BtnAttach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAttach.Click
        Try
            Dim str As String
            Dim a() As String
            ' Getting paths to attach pictures
            str = ""
            For i = 0 To DgvScannedPic.RowCount - 1
                If DgvScannedPic.Rows(i).Cells(0).Value Then
                    str = str & "©" & DgvScannedPic.Rows(i).Cells("filepath").Value
                End If
            Next
            If str <> "" Then
                ' The joined string starts with the separator, so ticking X and Y gives "©X©Y",
                ' which splits into "", "X" and "Y". The empty first item is skipped in the loop.
                a = str.Split("©")
                For i = 0 To UBound(a)
                    If a(i) <> "" Then
                        attachnow(a(i))
                    End If
                Next
                ' The window closes only after every ticked picture has been tried; attachnow
                ' reports its own errors, so one failure does not stop the rest.
                Me.Close()


            Else
                MsgBox("Sorry, you have not select any picture", MsgBoxStyle.Information, "Galvevo")
            End If
        Catch ex As Exception
            MsgBox("attachPictoStory_BtnAttach_Click :" & ex.Message)
            getfunction.createLogFile("attachPictoStory_BtnAttach_Click :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Attaches one picture path to the story. If the large picture is missing, the function exits
    ''' with nothing copied or written.
    ''' </summary>
    Function attachnow(ByVal imagepath As String) As Boolean
        Try
            Dim strr As String = imagepath


            Dim imgpath As String = strr
            ' socpath is the large source file, for example A.JPG under CENTERSTORIES becomes the
            ' same name under PICTURES\LARGE.
            Dim socpath As String = Replace(strr.ToUpper, "\CENTERSTORIES", "\PICTURES\LARGE")

            socpath = changepath.Add_ServerName(socpath)

            Dim sttime As String = Date.Today.ToString("ddMMyy")
            ' When the path holds today's ddMMyy folder, the processed copy goes into a THUMB
            ' subfolder of it, and CENTERSTORIES becomes PROCESSEDIMAGE. Both Replace calls match
            ' case exactly on the path as given.
            strr = Replace(strr, sttime, sttime & "\THUMB")
            imgpath = Replace(strr, "CENTERSTORIES", "PROCESSEDIMAGE")
            imgpath = changepath.Add_ServerName(imgpath)
            Dim imgfile As New System.IO.FileInfo(socpath)
            Dim ext As String
            ' Both copies overwrite existing files, so attaching the same picture again refreshes
            ' them.
            If System.IO.File.Exists(changepath.pathchnage(socpath)) = True Then
                System.IO.File.Copy(changepath.pathchnage(socpath), changepath.pathchnage(imgpath), True)
                System.IO.File.Copy(changepath.pathchnage(socpath), changepath.pathchnage(socpath.Replace("\PICTURES\LARGE", "\SEMIPROCESSEDIMAGE")), True)
            Else

                Exit Function
            End If

            ext = imgfile.Extension
            Dim ds As New DataSet
            sqll = "select * from storypictures where path='" & imagepath.Replace("'", "''") & "'"
            ds = conn.getqueryresult(sqll)
            ' An existing storypictures row for this path is moved onto this story at position
            ' LEFT; otherwise a new row is inserted.
            If ds.Tables(0).Rows.Count > 0 Then
                sqll = "update storypictures set position='LEFT', storycode='" & Replace(storycode, "'", "''") & "' where path='" & imagepath.Replace("'", "''") & "'"
                conn.executenonquery1(sqll)
                ' The scanner's row has no processed-image path; the story's Pictures window needs it.
                conn.getqueryresult("update storypictures set processimagepath=@p0 where path=@p1 and processimagepath is null", Replace(imagepath.ToUpper, "PICTURES\LARGE", "PROCESSEDIMAGE"), imagepath)
            Else
                ' Stores the path under CENTERSTORIES, the processed path under PROCESSEDIMAGE,
                ' and the semi path with its extension set to .jpg, so ...\A.PNG gives
                ' ...\SEMIPROCESSEDIMAGE\A.jpg. DATE_CREATED gets only the time of day. Both
                ' caption columns take the text in RTBCaption, so every picture attached in one
                ' click gets the same caption.
                sqll = "insert into StoryPictures(storycode,MergePicture,path,no,version,processimagepath,SemiImagePath,DATE_CREATED,Col,DeskCode,IsColor,ImageCaption,caption,urgency,scan) values ('" & Replace(storycode, "'", "''") & "','N','" & Replace(imagepath.ToUpper, "PICTURES\LARGE", "CENTERSTORIES").Replace("'", "''") & "',0,0,'" & Replace(imagepath.ToUpper, "PICTURES\LARGE", "PROCESSEDIMAGE").Replace("'", "''") & "','" & imagepath.ToUpper.Replace("CENTERSTORIES", "SEMIPROCESSEDIMAGE").Replace("PICTURES\LARGE", "SEMIPROCESSEDIMAGE").Replace(ext.ToUpper, ".jpg").Replace("'", "''") & "','" & Format(Now, "HH:mm:ss") & "','2','" & Replace(deskcod, "'", "''") & " ','1',N'" & Replace(Trim(RTBCaption.Text), "'", "''") & "',N'" & Replace(Trim(RTBCaption.Text), "'", "''") & "','','2')"
                conn.executenonquery1(sqll)
                ' Marks the photo as sent to the scanner but not yet scanned. Both list queries
                ' require scanned='1', so the photo drops out of this window's list.
                sqll = "update photoinfo set headline='A',ToScanner='1',Scanned='0' where filepath='" & imagepath.Replace("'", "''") & "'"
                conn.executenonquery1(sqll)
            End If
            ' Written after either branch, but not reached when the source file was missing.
            Dim logstring As String = "-> Picture attached to story by :" & EmployeeName & " at " & Now
            ' Adding Photo log
            getfunction.photolog(imagepath, logstring)
            Return False
        Catch ex As Exception
            MsgBox("attachPictoStory_attachnow :" & ex.Message)
            getfunction.createLogFile("attachPictoStory_attachnow :" & ex.Message)
        End Try
    End Function

    Private Sub DgvScannedPic_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvScannedPic.CellDoubleClick
        Try
            Dim incdx As Integer = e.RowIndex
            ' A double-click on the header gives row -1 and is ignored.
            If incdx >= 0 Then
                ' Attaches only this row, whatever else is ticked, then closes.
                Dim pathnam As String = DgvScannedPic.Rows(incdx).Cells("filepath").Value
                attachnow(pathnam)
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox("attachPictoStory_DgvScannedPic_CellDoubleClick :" & ex.Message)
            getfunction.createLogFile("attachPictoStory_DgvScannedPic_CellDoubleClick :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the list from the database. serchtxt must already have its apostrophes doubled, as
    ''' the search button does. There is no error handler here, so exceptions reach the caller.
    ''' </summary>
    Function fillscannedpic(ByVal serchtxt As String)
        datefrom = getfunction.fromdate()
        dateend = getfunction.dateend()

        'changing sql query according to the database
        If db_name = "sql" Then
            ' On SQL Server the list holds the user's desk's pictures. On other databases it holds
            ' pictures flagged for the scanner whose storypictures row has an empty storycode.
            sqll = "Select filepath as Filename,photodate As PhotoDate,dbo.getphotohead(filepath,'" & datefrom & "','" & dateend & "',employeecode) as Status,desks.description As Deskname,p.Source,filepath,p.caption,'' AS storycode from photoinfo p,desks where desks.deskcode=p.deskcode and converted='1' and scanned='1' and p.deskcode='" & Replace(userdeskcode, "'", "''") & "'"
        Else
            sqll = "Select filepath as Filename,photodate As PhotoDate,getphotohead(filepath,'" & datefrom & "','" & dateend & "',employeecode) as Status,desks.description As Deskname,p.Source,filepath,p.caption,sp.storycode from photoinfo p,desks,storypictures sp where p.filepath=sp.path and desks.deskcode=p.deskcode and converted='1' and Toscanner = '1' and scanned='1' and sp.storycode=''"
        End If

        If serchtxt = "" Then

        Else
            ' A search matches anywhere in the path or the caption.
            sqll = sqll & " and (filepath like '%" & serchtxt & "%' or p.caption like '%" & serchtxt & "%')"
        End If
        ' The date range applies whether or not there is search text.
        sqll = sqll & " and photodate>='" & datefrom & "' and photodate<='" & dateend & "' order by filepath desc"
        sqll = convertquery.changequery(sqll)

        dss = conn.getqueryresult(sqll)
        ' An empty result empties the grid and leaves the preview as it was. The extra new-row
        ' line is off before binding, or the loop below would count it and row i would have no
        ' matching row in dss.
        DgvScannedPic.AllowUserToAddRows = False
        DgvScannedPic.DataSource = dss.Tables(0)
        If dss.Tables(0).Rows.Count > 0 Then

            ' Only the visible Filename cell is cut to the bare name, read from dss because the
            ' cell itself is overwritten. The hidden filepath column keeps the full path used for
            ' preview and attach.
            For i As Integer = 0 To DgvScannedPic.RowCount - 1
                'Display only file name And hide path
                DgvScannedPic.Rows(i).Cells("Filename").Value = System.IO.Path.GetFileName(changepath.pathchnage(dss.Tables(0).Rows(i)("Filename").ToString()))
            Next

            ' Hidden columns stay readable by name in picFillRight and the attach handlers.
            DgvScannedPic.Columns("filepath").Visible = False
            DgvScannedPic.Columns("caption").Visible = False
            DgvScannedPic.Columns("storycode").Visible = False

            ' Displaying Selected Picture Information here.
            Txtfilenm.Text = DgvScannedPic.Rows(0).Cells("filename").Value
            RTBCaption.Text = DgvScannedPic.Rows(0).Cells("caption").Value

            ' Loading Pictures in PictureBoxPrev
            Dim strs As String = DgvScannedPic.Rows(0).Cells("filepath").Value
            Dim sttime As String
            sttime = Date.Today.ToString("ddMMyy")
            ' Uses the same preview path mapping as picFillRight.
            strs = Replace(strs.ToUpper, "\CENTERSTORIES", "\PICTURES\LARGE")
            strs = changepath.Add_ServerName(strs)
            PicBoxPrev.LoadAsync(changepath.pathchnage(strs))
            PicBoxPrev.SizeMode = PictureBoxSizeMode.Zoom
        End If

    End Function

    Private Sub BtnaptsSerch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnaptsSerch.Click
        ' Doubles apostrophes before the text goes into the LIKE clauses.
        fillscannedpic(Replace(Txtsrch.Text, "'", "''"))
    End Sub
End Class
