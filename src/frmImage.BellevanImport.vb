' Imports a JPEG whose location is read as clipboard text: it downloads the file to a local
' Bellevan folder, skips it if photoinfo already holds that path for the current working day,
' copies it into the day's main folder, and runs convert to make large and thumbnail copies. It
' then inserts a photoinfo row from the data getfileinfo left in pictureinfiostr, logs the upload
' and deletes the local download. The working day starts at 04:00, and its ddMMyy name picks the
' folder under each root.
Imports System.Resources
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.IO


Partial Public Class frmImage
    Inherits System.Windows.Forms.Form

Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Clearing and then growing to two elements drops earlier entries and leaves index 1, the
        ' index later given to getfileinfo, as the only slot used.
        ReDim pictureinfiostr(0)
        ReDim Preserve pictureinfiostr(1)
        Dim li_cnt As Integer = 1
        ' As in the drop upload: a photo without these IPTC fields is stored with them empty.
        pictureinfiostr(li_cnt).caption = ""
        pictureinfiostr(li_cnt).City = ""
        pictureinfiostr(li_cnt).COUNTRY_NAME = ""
        Try
            Dim dsphoto As New DataSet
            Dim mypath As String
            If Not Directory.Exists(pathchnage("C:\Galvevo\Bellevan")) Then
                Directory.CreateDirectory(pathchnage("C:\Galvevo\Bellevan"))
            End If
            Dim imagepath As String = Clipboard.GetText
            ' The test is case-insensitive, and ".jpg" may appear anywhere after the first
            ' character, so "x/a.JPG?v=2" passes, but text with no ".jpg" ends the import with a
            ' message.
            If Not imagepath.ToLower.IndexOf(".jpg") > 0 Then
                MsgBox("Please enter the proper image path", MsgBoxStyle.Information, "Galvevo")
                Exit Sub
            End If

            ' The name varies only by the millisecond part of the clock (0–999), e.g.
            ' BELLEVAN-437.JPG.
            Dim mytgtfile As String = pathchnage("C:\Galvevo\Bellevan\BELLEVAN" & "-" & Now.Millisecond & ".JPG")
            My.Computer.Network.DownloadFile(imagepath, mytgtfile)

            Dim proc As New CallProcess.ProcessStart
            ' Before 04:00 the photo goes into the previous day's folder, so an upload at 03:59 is
            ' stored under yesterday's name and one at 04:00 under today's.
            If Date.Now.Hour < 4 Then
                Dim Todaydatetodate As String = CStr(Date.Today.AddDays(-1))
                mypath = Date.Today.AddDays(-1).ToString("ddMMyy")
            Else
                Dim Todaydatetodate As String = CStr(Date.Today)
                mypath = Date.Today.ToString("ddMMyy")
            End If

            ' Each of the four roots gets the same ddMMyy subfolder, so later copies and convert
            ' outputs have a folder to write into.
            If Not Directory.Exists(pathchnage(Add_ServerName(MAIN_PATH) & filepathspretor & mypath)) Then
            Directory.CreateDirectory(pathchnage(Add_ServerName(MAIN_PATH) & filepathspretor & mypath))
            End If
            If Not Directory.Exists(pathchnage(Add_ServerName(Large_Path) & filepathspretor & mypath)) Then
            Directory.CreateDirectory(pathchnage(Add_ServerName(Large_Path) & filepathspretor & mypath))
            End If
            If Not Directory.Exists(pathchnage(Add_ServerName(Thumb_path) & filepathspretor & mypath)) Then
            Directory.CreateDirectory(pathchnage(Add_ServerName(Thumb_path) & filepathspretor & mypath))
            End If
            If Not Directory.Exists(pathchnage(Add_ServerName(small_path) & filepathspretor & mypath)) Then
            Directory.CreateDirectory(pathchnage(Add_ServerName(small_path) & filepathspretor & mypath))
            End If
            Me.Cursor = Cursors.WaitCursor

            Dim Query As String
            ' The lower bound uses Hour > 4, so from 04:00 to 04:59 the search still starts at the
            ' previous day's 04:00.
            If Hour(Now) > 4 Then
                Query = "select * from photoinfo where filepath= '" & MAIN_PATH & "\" & mypath & "\" & Path.GetFileName(mytgtfile).ToUpper & "' and photodate>='" & Date.Today.ToString("yyyy-MM-dd 04:00:00") & "'"
            Else
                Query = "select * from photoinfo where filepath= '" & MAIN_PATH & "\" & mypath & "\" & Path.GetFileName(mytgtfile).ToUpper & "' and photodate>='" & Date.Today.AddDays(-1).ToString("yyyy-MM-dd 04:00:00") & "'"
            End If

            Query = convertquery.changequery(Query)
            dsphoto = conn.getqueryresult(Query)
            ' A row with the same stored path in the current window ends the import before
            ' anything is copied or inserted.
            If dsphoto.Tables(0).Rows.Count > 0 Then
                MsgBox("Photo already save", MsgBoxStyle.Exclamation, "Galvevo")
                Exit Sub
            End If
            dsphoto.Clear()

            Dim photoname As String = Path.GetFileName(mytgtfile)
            getfileinfo(mytgtfile, 1)
            ' The main-folder copy overwrites any file of the same name.
            File.Copy(mytgtfile, pathchnage(Add_ServerName(MAIN_PATH) & filepathspretor & mypath & filepathspretor & photoname.ToUpper), True)

            ' FILESIZE is split on "x", and its first part is used as the width.
            Dim dim1 As String() = Split(pictureinfiostr(li_cnt).FILESIZE, "x")
            Dim thumbpersentage As Double
            Dim largepersentage As Double

            ' The percentages scale the width to 60 and 450 pixels: for a width of 3000, the
            ' thumbnail is 2% and the large copy 15%.
            thumbpersentage = (60 / CLng(dim1(0))) * 100
            largepersentage = (450 / CLng(dim1(0))) * 100

            Dim fileNM As String

            Dim fso As New FileIO.FileSystem
            Dim thumbfilepath As String
            ' Only the extension of the thumbnail target name is taken; the name already ends in
            ' .JPG, so the Replace calls below leave it unchanged.
            thumbfilepath = FileIO.FileSystem.GetFileInfo(pathchnage(Add_ServerName(Thumb_path) & filepathspretor & mypath & filepathspretor & photoname.ToUpper)).Extension

            Dim myfilename As String
            ' Both convert runs read the main-folder copy, one writing into the large folder and
            ' one into the thumbnail folder.
            proc.RunProcess("" & Application.StartupPath & "\convert", """" & pathchnage(Add_ServerName(MAIN_PATH) & filepathspretor & mypath & filepathspretor & photoname.ToUpper) & """ -resize " & largepersentage & "%% """ & pathchnage(Add_ServerName(Large_Path) & filepathspretor & mypath & filepathspretor & photoname.ToUpper.Replace(thumbfilepath, ".JPG") & ""))
            proc.RunProcess("" & Application.StartupPath & "\convert", """" & pathchnage(Add_ServerName(MAIN_PATH) & filepathspretor & mypath & filepathspretor & photoname.ToUpper) & """ -resize " & thumbpersentage & "%% """ & pathchnage(Add_ServerName(Thumb_path) & filepathspretor & mypath & filepathspretor & photoname.ToUpper.Replace(thumbfilepath, ".JPG") & ""))

            Dim Query1 As String = "Insert into Photoinfo (Photocode,filepath,CAPTION,FILESIZE,Deskcode,PHOTOGRAPHER,EMPLOYEECODE,Source,SourceCode,CONVERTED,CAPTION_WRITER,BYLINE,BYLINE_TITLE,CITY,COUNTRY_NAME,CATEGORY,publication,languagecode,centercode,copyright)"
            ' Single quotes are doubled in each text value, and the caption gets an N prefix;
            ' FILESIZE is stored with "-" in place of "x", so "3000x2000" becomes "3000-2000".
            Query1 = Query1 & "values(" & 100 & ",'" & Replace(MAIN_PATH & "\" & mypath & "\" & photoname.ToUpper, "'", "''") & "',N'" & pictureinfiostr(li_cnt).caption.Replace("'", "''") & "','" & Replace(Replace(pictureinfiostr(li_cnt).FILESIZE, "x", "-"), "'", "''") & "','" & userdeskcode & "','','" & Empcode & ""
            Query1 = Query1 & "','Center','" & usercentercode & "','1','','','','" & Replace(pictureinfiostr(li_cnt).City, "'", "''") & "','" & Replace(pictureinfiostr(li_cnt).COUNTRY_NAME, "'", "''") & "','','" & publicationcode & "','1','" & usercentercode & "','')"
            Dim obj As New Class1
            obj.executenonquery1(Query1)
            ' A failed insert is raised here so the Catch below reports it, and the photolog call
            ' and the delete of the local download do not run.
            If obj.err1 <> "" Then Throw New Exception(obj.err1)

            Dim queryphotolog As String = "-> Image uploaded by: " & EmployeeName & " at :" & Now.ToLongTimeString
            getfunction.photolog(Replace(MAIN_PATH & "\" & mypath & "\" & photoname.ToUpper, "'", "''"), "Upload")
            ' The downloaded file is removed only after a successful insert and log; on failure it
            ' stays in the Bellevan folder.
            File.Delete(mytgtfile)
        Catch ex As Exception
            Me.Cursor = Cursors.Arrow
            MsgBox("ToolStripButton1_Click :" & ex.Message)
            ' The error is both shown and written to the log file, each with the handler name as
            ' prefix.
            getfunction.createLogFile("ToolStripButton1_Click :" & ex.Message)
        End Try
        Me.Cursor = Cursors.Arrow
        ' The list is refreshed after a full import or a caught error, but not after the early
        ' exits above.
        Refresh_Click(sender, e)
    End Sub
End Class
