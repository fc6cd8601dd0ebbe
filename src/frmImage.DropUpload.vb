' Handles the picture grid's drag-and-drop upload and three menu or button actions of the picture
' form. Each dropped JPEG or BMP is staged locally, with a BMP re-saved as JPEG. It is then
' checked against photoinfo for a record with the same path since the 04:00 cut-off, copied to the
' day's folder under MAIN_PATH, and scaled into large and thumbnail copies by the external convert
' tool. Finally it is inserted into photoinfo and logged, and the staged copy is deleted. Option
' Strict Off lets grid cell values and dates convert implicitly, which the delete handler's
' Boolean and Date reads rely on.
Option Strict Off
Imports System.IO
Partial Public Class frmImage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds one picture's metadata. The drop handler blanks and then reads only caption, FILESIZE,
    ''' City and COUNTRY_NAME of element 1 of pictureinfiostr.
    ''' </summary>
    Public Structure pictureinfio
        Dim path As String
        Dim serverpath As String
        Dim CAPTION_WRITER As String
        Dim caption As String
        Dim FILESIZE As String
        Dim PHOTOGRAPHER As String
        Dim COUNTRY_NAME As String
        Dim City As String
        Dim BYLINE_TITLE As String
        Dim Byline As String
        Dim checked As Integer
        Dim Colorspace As String
        Dim resolutionx As Integer
        Dim resolutiony As Integer
    End Structure
    ''' <summary>
    ''' Files dragged over the grid are taken as a copy; they are uploaded when dropped.
    ''' </summary>
    Private Sub DataGridViewPicture_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridViewPicture.DragEnter
        ' Without a Copy effect the drop is refused and DragDrop is not raised for this drag.
        If e.Data.GetDataPresent(DataFormats.FileDrop, False) Then e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub DataGridViewPicture_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridViewPicture.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop, False) = True Then

            Dim fpath1 As String
            ' FileDrop data is an array of full paths, one per dropped item. Items whose extension
            ' is not jpg, jpeg or bmp, in any case, fail the check below and are skipped silently.
            Dim MyString() As String = DirectCast(e.Data.GetData(DataFormats.FileDrop), String())
            For i As Integer = 0 To MyString.Length - 1
                Dim fi1 As New System.IO.FileInfo(MyString(i))
                If fi1.Extension.ToLower = ".jpg" Or fi1.Extension.ToLower = ".jpeg" Or fi1.Extension.ToLower = ".bmp" Then
                    ProgressBar1.Visible = True
                    ProgressBar1.Maximum = 0
                    ProgressBar1.Maximum = 100
                    ' The bar is reset to 0 for every accepted file.
                    ProgressBar1.Value = 0
                    Me.Cursor = Cursors.WaitCursor
                    If Not System.IO.Directory.Exists(pathchnage("C:\Galvevo\Bellevan")) Then
                        IO.Directory.CreateDirectory(pathchnage("C:\Galvevo\Bellevan"))
                    End If
                    ' The staging name is upper-cased because server file names and the duplicate
                    ' check use the upper-case name; a .JPEG is staged as .JPG, as the upload reads it.
                    fpath1 = pathchnage("C:\Galvevo\Bellevan\" & fi1.Name.ToUpper.Replace(".JPEG", ".JPG"))
                    Application.DoEvents()
                    ' Overwrite is on, so dropping a file with the same name again replaces the
                    ' staged copy.
                    fi1.CopyTo(fpath1, True)
                    If fi1.Extension.ToLower = ".bmp" Then
                        Dim bmpim As Bitmap = New Bitmap(fpath1)
                        ' A BMP is decoded and written again as JPEG beside the staged copy, so
                        ' PHOTO.BMP also yields PHOTO.jpg. The next line then points fpath1 at
                        ' that file; for JPEG input the Replace changes nothing.
                        bmpim.Save(fpath1.Replace(".BMP", ".jpg"), Imaging.ImageFormat.Jpeg)
                    End If
                    fpath1 = fpath1.Replace(".BMP", ".jpg")
                    ' ReDim without Preserve first discards the previous file's metadata, and the
                    ' Preserve then leaves two empty elements, of which only index 1 is used.
                    ReDim pictureinfiostr(0)
                    ReDim Preserve pictureinfiostr(1)
                    Dim count As Integer = 1
                    pictureinfiostr(count).City = ""
                    pictureinfiostr(count).caption = ""
                    pictureinfiostr(count).COUNTRY_NAME = ""
                    pictureinfiostr(count).FILESIZE = ""
                    Try
                        Dim ds1 As New DataSet
                        Dim tpath As String = fpath1

                        ' Staged names always contain .jpg after the lines above, so this message
                        ' needs an unexpected name. Exit Sub leaves the whole handler, so later
                        ' files, hiding the bar and the refresh are not reached.
                        If tpath.ToLower.IndexOf(".jpg") <= 0 Then
                            MsgBox("Please enter the proper image path", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Galvevo")
                            Exit Sub
                        End If

                        Dim numaricvalue As Integer
                        Dim RESIZE As Double
                        Dim resizeLarge As Double
                        Dim qutry As String
                        Dim processstart As New CallProcess.ProcessStart
                        Dim tommorwdate As String
                        Dim tommorwate As String
                        ' Before 04:00 an upload counts for the previous day. A drop at 03:30 goes
                        ' under yesterday's ddMMyy folder, and one at 09:00 under today's.
                        If Date.Now.Hour < 4 Then
                            tommorwdate = Date.Today.AddDays(-1)
                            tommorwate = (Date.Today.AddDays(-1)).ToString("ddMMyy")
                        Else
                            tommorwdate = Date.Today
                            tommorwate = (Date.Today).ToString("ddMMyy")
                        End If

                        ' The dated folder is created under each of the four roots before any
                        ' copy, so the copies and convert outputs below have a directory to write
                        ' to.
                        If Not System.IO.Directory.Exists(pathchnage(Add_ServerName(MAIN_PATH) & filepathspretor & tommorwate)) Then
                            Directory.CreateDirectory(pathchnage(Add_ServerName(MAIN_PATH) & filepathspretor & tommorwate))
                        End If
                        If Not System.IO.Directory.Exists(pathchnage(Add_ServerName(Large_Path) & filepathspretor & tommorwate)) Then
                            IO.Directory.CreateDirectory(pathchnage(Add_ServerName(Large_Path) & filepathspretor & tommorwate))
                        End If
                        If Not Directory.Exists(pathchnage(Add_ServerName(Thumb_path) & filepathspretor & tommorwate)) Then
                            Directory.CreateDirectory(pathchnage(Add_ServerName(Thumb_path) & filepathspretor & tommorwate))
                        End If
                        If Not Directory.Exists(pathchnage(Add_ServerName(small_path) & filepathspretor & tommorwate)) Then
                            Directory.CreateDirectory(pathchnage(Add_ServerName(small_path) & filepathspretor & tommorwate))
                        End If

                        ' The filepath built here matches the one stored by the insert, so a
                        ' re-upload of the same name on the same day is found. Single quotes are
                        ' doubled to keep the values inside SQL string literals.
                        qutry = "select * from photoinfo where filepath= '" & Replace(MAIN_PATH & "\" & tommorwate & "\" & Path.GetFileName(tpath).ToUpper, "'", "''") & "' and photodate>='" & If(Hour(Now) > 4, Date.Today.ToString("yyyy-MM-dd 04:00:00"), Date.Today.AddDays(-1).ToString("yyyy-MM-dd 04:00:00")) & "'"
                        qutry = convertquery.changequery(qutry)
                        ds1 = conn.getqueryresult(qutry)
                        ' Continue For skips only this file; the rest of the drop is still
                        ' uploaded.
                        If ds1.Tables(0).Rows.Count > 0 Then
                            MsgBox("This photo already exists", MsgBoxStyle.Exclamation, "Galvevo")
                            Me.Cursor = Cursors.Arrow
                            Continue For
                        End If
                        ds1.Clear()
                        Dim tpath2 As String = Path.GetFileName(tpath)
                        ' Index 1 matches the element the following lines read FILESIZE, caption,
                        ' City and COUNTRY_NAME from.
                        getfileinfo(tpath, 1)
                        Application.DoEvents()
                        IO.File.Copy(tpath, pathchnage(Add_ServerName(MAIN_PATH) & filepathspretor & tommorwate & filepathspretor & tpath2.ToUpper), True)
                        ' FILESIZE is split on x, and its first part scales both outputs. With
                        ' 1200 as that part, RESIZE is 60/1200*100 = 5 and resizeLarge is
                        ' 450/1200*100 = 37.5, giving 60 and 450 in that dimension. An empty or
                        ' non-numeric first part makes CLng throw into the Catch.
                        Dim dimensions() As String = Split(pictureinfiostr(count).FILESIZE, "x")
                        RESIZE = (60 / CLng(dimensions(0))) * 100
                        resizeLarge = (450 / CLng(dimensions(0))) * 100
                        Dim fs As New Microsoft.VisualBasic.FileIO.FileSystem
                        ' Only the name's extension is taken, so the thumbnail file need not exist
                        ' yet; it is .JPG here, and both outputs end in .JPG. The large copy is
                        ' made next from the main-folder copy, scaled by resizeLarge percent into
                        ' Large_Path.
                        Dim fileinfofile As String = fs.GetFileInfo(pathchnage(Add_ServerName(Thumb_path) & filepathspretor & tommorwate & filepathspretor & tpath2.ToUpper)).Extension
                        'call process start
                        processstart.RunProcess("" & Application.StartupPath & "\convert", Chr(34) & pathchnage(Add_ServerName(MAIN_PATH) & filepathspretor & tommorwate & filepathspretor & tpath2.ToUpper) & Chr(34) & " -resize " & resizeLarge & "%%" & " " & Chr(34) & pathchnage(Add_ServerName(Large_Path) & filepathspretor & tommorwate & filepathspretor & tpath2.ToUpper.Replace(fileinfofile, ".JPG") & ""))

                        ' The thumbnail is made from the same main-folder copy into Thumb_path,
                        ' scaled by RESIZE percent.
                        processstart.RunProcess("" & Application.StartupPath & "\convert", Chr(34) & pathchnage(Add_ServerName(MAIN_PATH) & filepathspretor & tommorwate & filepathspretor & tpath2.ToUpper) & Chr(34) & " -resize " & RESIZE & "%%" & " " & Chr(34) & pathchnage(Add_ServerName(Thumb_path) & filepathspretor & tommorwate & filepathspretor & tpath2.ToUpper.Replace(fileinfofile, ".JPG") & ""))

                        ' Photocode is fixed at 100, and Source is 'Center' with the user's center
                        ' code. The caption uses an N'' literal so non-ASCII text is kept, and
                        ' FILESIZE is stored with x turned into a dash.
                        Dim inserquery As String = "Insert into Photoinfo (Photocode,filepath,CAPTION,FILESIZE,Deskcode,PHOTOGRAPHER,EMPLOYEECODE,Source,SourceCode,CONVERTED,CAPTION_WRITER,BYLINE,BYLINE_TITLE,CITY,COUNTRY_NAME,CATEGORY,publication,languagecode,centercode,copyright)"
                        inserquery = inserquery + "values(" & 100 & ",'" & Replace(MAIN_PATH & "\" & tommorwate & "\" & tpath2.ToUpper, "'", "''") & "',N'" & pictureinfiostr(count).caption.Replace("'", "''") & "','" & Replace(Replace(pictureinfiostr(count).FILESIZE, "x", "-"), "'", "''") & "','" & Replace(userdeskcode, "'", "''") & "','','" & Replace(Empcode, "'", "''") & ""
                        inserquery = inserquery & "','Center','" & Replace(usercentercode, "'", "''") & "','1','','','','" & Replace(pictureinfiostr(count).City, "'", "''") & "','" & _
                                                                                  Replace(pictureinfiostr(count).COUNTRY_NAME, "'", "''") & "','','" & Replace(publicationcode, "'", "''") & "','1','" & Replace(usercentercode, "'", "''") & "','')"
                        Dim obj As New Class1
                        obj.executenonquery1(inserquery)
                        ' An error text from Class1 is rethrown so the Catch reports it. The log
                        ' entry and the deletion of the staged file are then skipped.
                        If obj.err1 <> "" Then Throw New Exception(obj.err1)
                        Dim uploadedtmsg As String = "-> Image uploaded by: " & EmployeeName & " at :" & Now.ToLongTimeString
                        getfunction.photolog(Replace(MAIN_PATH & "\" & tommorwate & "\" & tpath2.ToUpper, "'", "''"), "Upload")
                        ' The staged file is removed only after the insert and the log have both
                        ' succeeded.
                        File.Delete(tpath)
                        ProgressBar1.Value = ProgressBar1.Value + 10
                    Catch ex As Exception
                        Me.Cursor = Cursors.Arrow
                        MsgBox("DataGridViewPicture_DragDrop :" & ex.Message)
                        getfunction.createLogFile("DataGridViewPicture_DragDrop :" & ex.Message)
                    End Try
                    Me.Cursor = Cursors.Arrow
                End If
            Next
            ProgressBar1.Visible = False
            ' The grid is reloaded once after all files, which shows the new photoinfo rows.
            Refresh_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Opens the send form modally, so this form waits until it is closed.
    ''' </summary>
    Private Sub SendToOtherCenterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendToOtherCenterToolStripMenuItem.Click
        Frm_SendPicture.ShowDialog()
    End Sub
    ''' <summary>
    ''' Deletes photoinfo records for checked rows that fall inside the date range, belong to the
    ''' user's desk and still have status New. The delete SQL also matches the current employee
    ''' code, so only that employee's own records are removed.
    ''' </summary>
    Private Sub tooldelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tooldelete.Click
        Dim count As Integer = 0
        Try
            For row As Integer = 0 To DataGridViewPicture.Rows.Count - 1
                Dim temp As Boolean = DataGridViewPicture.Rows(row).Cells(0).Value
                If temp = True Then
                    Dim datevalue1 As Date = DataGridViewPicture.Rows(row).Cells(3).Value
                    Dim photodate As String = datevalue1.ToString("yyyy/MM/dd HH:mm:ss")
                    ' This compares strings, so it orders chronologically only if fromdate uses
                    ' the same zero-padded yyyy/MM/dd HH:mm:ss layout.
                    If photodate < getfunction.fromdate Then
                        Continue For
                    End If
                    Dim status As String = DataGridViewPicture.Rows(row).Cells(4).Value
                    ' Only the status's first word is compared, so "New something" counts as new.
                    ' A leading space gives IndexOf 0, which takes the Trim branch instead.
                    If status.IndexOf(" ") > 0 Then
                        status = status.Substring(0, status.ToString.IndexOf(" "))
                    Else
                        status = status.Trim
                    End If
                    Dim deskcodesgos As String = DataGridViewPicture.Rows(row).Cells(9).Value
                    If deskcodesgos = deskcod Then
                        If status.ToLower = "new" Then
                            Dim pathofrecord As String = DataGridViewPicture.Rows(row).Cells("filepath").Value
                            conn.executenonquery1("delete from photoinfo where filepath='" & Replace(pathofrecord, "'", "''") & "' and employeecode='" & Replace(Empcode, "'", "''") & "'")
                            count = count + 1
                        End If
                    End If
                End If
            Next
            ' count tallies the deletes sent, not the rows actually removed. Any delete reloads
            ' the grid, and none gives the message.
            If count > 0 Then
                fillpictures("")
            Else
                MsgBox("Select a valid picture to delete", MsgBoxStyle.Information, "Galvevo")
            End If
        Catch ex As Exception
            MsgBox("PullBack_Click :" & ex.Message)
            getfunction.createLogFile("PullBack_Click :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Hands the current caption text and preview image to the print form and enables its timer
    ''' before showing it without blocking this form.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        frmimageprint.rtfcaption.Text = txtcaption.Text
        frmimageprint.PictureBox1.Image = pbxPreview.Image
        frmimageprint.Timer1.Enabled = True
        frmimageprint.Show()
    End Sub

#Region " Windows Form Designer generated code "

#End Region

End Class
