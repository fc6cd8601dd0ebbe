' Imports a picture chosen elsewhere on the form (strfilename) into the current day's story
' folders and records it in the Photoinfo table. The folder name is a ddMMyy date, with the day
' rolled back before 4 AM. Folders are ensured under four roots first. Then the original,
' thumbnail and large versions are copied from paths derived from the one selected name, falling
' back to a TIF original when no JPG exists. Finally the original is opened only to read its pixel
' size for the inserted row.
Imports System.IO

Partial Public Class frmSearchPic
    Inherits System.Windows.Forms.Form


    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim code As String = ""
        Dim today, storyfolder As String
        Dim s As System.IO.FileInfo
        Dim fname As String
        Dim insertquery As String
        Dim Filename As String = ""
        Dim lfilepath As String = ""
        Dim decideoffilename As String

        Dim objimage As System.Drawing.Bitmap

        ' Work before 04:00 counts as the previous day, so at 03:59 the folder is yesterday's and
        ' at 04:00 it is today's; ddMMyy gives six digits, day first.
        If Date.Now.Hour < 4 Then
            today = Date.Today.AddDays(-1)
            storyfolder = (Date.Today.AddDays(-1)).ToString("ddMMyy")
        Else

            today = Date.Today
            storyfolder = Date.Today.ToString("ddMMyy")
        End If


        ' All four dated folders are created up front so the later File.Copy calls always have an
        ' existing destination directory.
        If Not System.IO.Directory.Exists(changepath.pathchnage(changepath.Add_ServerName(MAIN_PATH) & filepathspretor & storyfolder)) Then
            System.IO.Directory.CreateDirectory(changepath.pathchnage(changepath.Add_ServerName(MAIN_PATH) & filepathspretor & storyfolder))
        End If

        If Not System.IO.Directory.Exists(changepath.pathchnage(changepath.Add_ServerName(Large_Path) & filepathspretor & storyfolder)) Then
            System.IO.Directory.CreateDirectory(changepath.pathchnage(changepath.Add_ServerName(Large_Path) & filepathspretor & storyfolder))
        End If
        If Not System.IO.Directory.Exists(changepath.pathchnage(changepath.Add_ServerName(Thumb_path) & filepathspretor & storyfolder)) Then
            System.IO.Directory.CreateDirectory(changepath.pathchnage(changepath.Add_ServerName(Thumb_path) & filepathspretor & storyfolder))
        End If

        If Not System.IO.Directory.Exists(changepath.pathchnage(changepath.Add_ServerName(small_path) & filepathspretor & storyfolder)) Then
            System.IO.Directory.CreateDirectory(changepath.pathchnage(changepath.Add_ServerName(small_path) & filepathspretor & storyfolder))
        End If

        fname = ""

        If strfilename.Trim <> "" Then

            ' Three sources come from the one selected name. Upper-casing first lets the
            ' replacements match whatever the original case. For example, ...\pictures\thumb\A.jpg
            ' gives a large source of ...\PICTURES\LARGE\A.JPG and an original of
            ' ...\CENTERSTORIES\A.JPG, while the thumbnail is the selected path itself.
            Filename = changepath.pathchnage(Me.strfilename)
            lfilepath = changepath.pathchnage(Replace(strfilename.ToUpper, "\THUMB", "\LARGE"))
            strfilename = strfilename.ToUpper.Replace("\PICTURES\THUMB", "\CENTERSTORIES")
            decideoffilename = strfilename

            If System.IO.File.Exists(changepath.pathchnage(strfilename)) = True Then
                s = New System.IO.FileInfo(changepath.pathchnage(strfilename))
                fname = s.Name
                ' Duplicates are judged only by the day's thumbnail folder; a hit stops before any
                ' copy or insert. The copies pass overwrite True, so main and large files of the
                ' same name are replaced.
                If (System.IO.File.Exists(changepath.pathchnage(changepath.Add_ServerName(Thumb_path) & filepathspretor & storyfolder & filepathspretor & fname))) = True Then
                    MsgBox("File already exists", MsgBoxStyle.Information, "GalveVo")

                    Exit Sub
                Else
                    System.IO.File.Copy(changepath.pathchnage(strfilename), changepath.pathchnage(changepath.Add_ServerName(MAIN_PATH) & filepathspretor & storyfolder & filepathspretor & fname.ToUpper), True)
                    System.IO.File.Copy(Filename, changepath.pathchnage(changepath.Add_ServerName(Thumb_path) & filepathspretor & storyfolder & filepathspretor & fname.ToUpper), True)
                    System.IO.File.Copy(lfilepath, changepath.pathchnage(changepath.Add_ServerName(Large_Path) & filepathspretor & storyfolder & filepathspretor & fname.ToUpper), True)
                End If
            ElseIf File.Exists(changepath.pathchnage(Replace(UCase(strfilename), ".JPG", ".TIF"))) = True Then
                strfilename = Replace(UCase(strfilename), ".JPG", ".TIF")
                decideoffilename = strfilename
                s = New System.IO.FileInfo(changepath.pathchnage(strfilename))
                fname = s.Name
                If (System.IO.File.Exists(changepath.pathchnage(changepath.Add_ServerName(Thumb_path) & filepathspretor & storyfolder & filepathspretor & fname.ToUpper.Replace(".TIF", ".JPG")))) = True Then
                    MsgBox("File already exists", MsgBoxStyle.Information, "GalveVo")

                    Exit Sub
                Else
                    System.IO.File.Copy(changepath.pathchnage(Replace(UCase(strfilename), ".JPG", ".TIF")), changepath.pathchnage(changepath.Add_ServerName(MAIN_PATH) & filepathspretor & storyfolder & filepathspretor & fname.ToUpper), True)
                    System.IO.File.Copy(Filename, changepath.pathchnage(changepath.Add_ServerName(Thumb_path) & filepathspretor & storyfolder & filepathspretor & fname.ToUpper.Replace(".TIF", ".JPG")), True)
                    System.IO.File.Copy(lfilepath, changepath.pathchnage(changepath.Add_ServerName(Large_Path) & filepathspretor & storyfolder & filepathspretor & fname.ToUpper.Replace(".TIF", ".JPG")), True)
                End If
            Else
                ' Neither original exists, so nothing is copied and no row is inserted.
                MsgBox("File is not exist on the server.")
                Exit Sub
            End If


        End If

        ' The bitmap is loaded only to read its dimensions, stored in FILESIZE as height-width,
        ' e.g. "1200-1600".
        objimage = New System.Drawing.Bitmap(CStr(changepath.pathchnage(decideoffilename)))

        ' Values below follow this column order: Photocode fixed at 100, CAPTION and PHOTOGRAPHER
        ' null, Source 'Center', CONVERTED '1', five empty strings from CAPTION_WRITER to
        ' COUNTRY_NAME, and usercentercode in both SourceCode and Centercode.
        insertquery = "Insert into Photoinfo (Photocode,filepath,CAPTION,FILESIZE,Deskcode,PHOTOGRAPHER,EMPLOYEECODE,Source,SourceCode,CONVERTED,CAPTION_WRITER,BYLINE,BYLINE_TITLE,CITY,COUNTRY_NAME,PUBLICATION,Centercode)"

        ' Single quotes are doubled so that values can sit inside SQL string literals. The stored
        ' filepath is built from MAIN_PATH without the server-name step used for the copies, with "\" like every register path.
        insertquery = insertquery & "values(" & 100 & ",'" & Replace(MAIN_PATH & "\" & storyfolder & "\" & fname.ToUpper, "'", "''") & "',null,'" & objimage.Height & "-" & objimage.Width & "','" & Replace(userdeskcode, "'", "''") & "',null,'" & Replace(Empcode, "'", "''") & ""
        insertquery = insertquery & "','Center','" & Replace(usercentercode, "'", "''") & "','1','','','','','','" & Replace(publicationcode, "'", "''") & "','" & Replace(usercentercode, "'", "''") & "')"

        ' Reached only after the copies finish; an exception from File.Copy or the bitmap load
        ' leaves the handler before any row is written.
        conn.executenonquery1(insertquery)
        MsgBox("Save Successfully")


    End Sub

    Private Sub MenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem4.Click

    End Sub

    Private Sub AxImagN16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxImagN16.Click

    End Sub

End Class
