' Copies scanned pictures between story records and dated storage folders, and provides the status
' and file-writing helpers used around that. pullScanedPic reads an existing storypictures row and
' writes a new row for a new photo path, either on its own or, through Savestyfile and
' saveInStroyinfo, as part of a new approved story. It then copies the processed image, its
' thumbnail and any semi-processed image into day folders named ddMMyy. createdir makes dated
' folders of that same form under each storage root. Every method catches its own exceptions,
' shows a message box and writes the log file, so callers never receive the exception.
Imports System.IO
Imports MySql.Data.MySqlClient
Imports System.IO.StreamReader
Imports System.ComponentModel

Partial Public Class functionclass

    ''' <summary>
    ''' Uses the storypictures row stored under previousPath as a template for a new row at
    ''' photopath, then copies that row's image files into the current day folders. When
    ''' imgstorycode is "none", the new row has an empty storycode. Otherwise a new story is created
    ''' first and the row is attached to it. Returns Nothing.
    ''' </summary>
    Public Function pullScanedPic(ByVal previousPath As String, ByVal photopath As String, ByVal imgstorycode As String, ByVal sourcestr As String)
        Dim ds As New DataSet
        Dim caption As String
        Dim imagecaption As String
        Dim deskcode As String
        Dim col As String
        Dim iscolor As String
        Dim parentdeskcode As String
        Dim mergePic As String
        Dim storycode, version As String
        Dim scanpath As String
        Dim processimagepath As String
        Dim semiimagepath As String
        Dim photoname As String
        Dim pathpass As String
        Dim captionarg() As String
        Dim quer As String
        Dim semipath As String
        Dim docpath As String
        Dim imgcount As Integer
        Try
            quer = "select storycode,version,path,caption,imagecaption,col,processimagepath,scan,SemiImagePath,DeskCode,IsColor,parentdeskcode,mergepicture from storypictures where path='" & Replace(previousPath, "'", "''") & "'"
            quer = convertquery.changequery(quer)
            ds = conn.getqueryresult(quer)
            If ds.Tables(0).Rows.Count > 0 Then
                storycode = ds.Tables(0).Rows(0).Item("storycode").ToString.Trim
                version = ds.Tables(0).Rows(0).Item("version").ToString.Trim
                caption = ds.Tables(0).Rows(0).Item("caption").ToString.Trim
                imagecaption = ds.Tables(0).Rows(0).Item("imagecaption").ToString.Trim
                col = ds.Tables(0).Rows(0).Item("col").ToString.Trim
                processimagepath = ds.Tables(0).Rows(0).Item("processimagepath").ToString.Trim
                scanpath = ds.Tables(0).Rows(0).Item("scan").ToString.Trim
                semiimagepath = ds.Tables(0).Rows(0).Item("semiimagepath").ToString.Trim
                deskcode = ds.Tables(0).Rows(0).Item("deskcode").ToString.Trim
                iscolor = ds.Tables(0).Rows(0).Item("iscolor").ToString.Trim
                parentdeskcode = ds.Tables(0).Rows(0).Item("parentdeskcode").ToString.Trim
                mergePic = ds.Tables(0).Rows(0).Item("mergepicture").ToString.Trim
                ' The caption's quotes are doubled here, once, so both inserts below use it as it
                ' stands. Savestyfile and saveInStroyinfo also receive this escaped form, and
                ' caption.Length counts a doubled quote as two characters.
                caption = Replace(caption, "'", "''").Trim
            End If
            ds.Dispose()

            ' If no row matched, caption is still Nothing and Split raises, so control goes to the
            ' Catch before any insert or copy. Splitting on single spaces turns "Fire at mill"
            ' into 3 entries, and each extra space adds an empty entry to imgcount.
            captionarg = caption.Split(New Char() {" "})

            imgcount = captionarg.Length

            photoname = Path.GetFileName(changepath.pathchnage(photopath)).ToString
            Dim smallphotoname As String = Path.GetFileName(changepath.pathchnage(processimagepath)).ToString
            Dim semiphotoname As String = Path.GetFileName(changepath.pathchnage(semiimagepath)).ToString

            Dim photothumpath As String = ""
            ' Builds the existing thumbnail path from the processed image's folder. For example,
            ' "\\IMG\DAY\PIC.TIF" becomes "\\IMG\DAY\THUMB\PIC", with ".TIF" dropped. If
            ' processimagepath has no backslash, LastIndexOf gives -1 and Substring raises.
            photothumpath = processimagepath.Substring(0, processimagepath.LastIndexOf("\")) + "\THUMB\" + smallphotoname.ToUpper().Replace(".TIF", "")

            ' From 05:00 onward the files go into today's folder. From 00:00 to 04:59 they go into
            ' the previous day's folder, so a pull at 03:30 lands beside the previous day's work.
            If Hour(Now()) > 4 Then
                ' semipath is set only when the source row has a semi-processed image. The copy at
                ' the end checks the same condition.
                If semiphotoname <> "" Then
                    semipath = Semiprocessed_Image_Path + "\" + Date.Today.ToString("ddMMyy") + "\" + photoname
                End If


                docpath = Processed_Image_path + "\" + Date.Today.ToString("ddMMyy") + "\" + photoname
                ' The destination thumbnail drops ".TIF" in the same way as photothumpath, so the
                ' source and destination names have the same form.
                pathpass = Processed_Image_path + "\" + Date.Today.ToString("ddMMyy") + "\THUMB\" + photoname.ToUpper().Replace(".TIF", "")
            Else
                If semiphotoname <> "" Then
                    semipath = Semiprocessed_Image_Path + "\" + Date.Today.AddDays(-1).ToString("ddMMyy") + "\" + photoname
                End If

                docpath = Processed_Image_path + "\" + Date.Today.AddDays(-1).ToString("ddMMyy") + "\" + photoname
                pathpass = Processed_Image_path + "\" + Date.Today.AddDays(-1).ToString("ddMMyy") + "\THUMB\" + photoname.ToUpper().Replace(".TIF", "")
            End If
            ' The whole path is upper-cased and a .JPG photo name becomes .TIF. pathpass was built
            ' before this step and keeps a .JPG name as it is.
            docpath = docpath.ToUpper.Replace(".JPG", ".TIF")
            If imgstorycode = "none" Then
                quer = "insert into storypictures(storycode,version,no,path,caption,position,date_created,imagecaption,col,processimagepath,scan,SemiImagePath,DeskCode,IsColor,parentdeskcode,mergepicture) values("
                ' The N prefix marks caption and imagecaption as Unicode literals. version and the
                ' other columns come from the template row, and storycode is left empty.
                quer = quer + "'','" + Replace(version, "'", "''") + "','0','" + Replace(photopath, "'", "''") + "',N'" + caption + "','CAPTION','" + Format(Now, "HH:mm:ss") + "',N'" + imagecaption.Replace("'", "''") + "','" + Replace(col, "'", "''") + "','" + Replace(docpath, "'", "''") + "','" + Replace(scanpath, "'", "''") + "',"
                quer = quer + "'" + Replace(semipath, "'", "''") + "','" + Replace(deskcode, "'", "''") + "','" + Replace(iscolor, "'", "''") + "','" + Replace(parentdeskcode, "'", "''") + "','" + Replace(mergePic, "'", "''") + "')"
                conn.executenonquery1(quer)
            Else
                ' The string that Savestyfile returns is passed to saveInStroyinfo as its styfile
                ' value. The template row's storycode is passed as prstycode, which is used for
                ' the page-assignment lookup.
                Dim pic_index As String = Savestyfile(imgstorycode, Empcode, caption, caption, Convert.ToInt32("1"), col, Empcode, imgcount, caption.Length, DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss"), sourcestr, "", "0", "0")
                saveInStroyinfo(imgstorycode, pic_index, caption, col, photopath, storycode)
                quer = "insert into storypictures(storycode,version,no,path,caption,position,date_created,imagecaption,col,processimagepath,scan,SemiImagePath,DeskCode,IsColor,parentdeskcode,mergepicture) values("
                quer = quer + "'" + Replace(imgstorycode, "'", "''") + "','" + Replace(version, "'", "''") + "','0','" + Replace(photopath, "'", "''") + "','" + caption + "','CAPTION','" + Format(Now, "HH:mm:ss") + "','" + imagecaption.Replace("'", "''") + "','" + Replace(col, "'", "''") + "','" + Replace(docpath, "'", "''") + "','" + Replace(scanpath, "'", "''") + "',"
                quer = quer + "'" + Replace(semipath, "'", "''") + "','" + Replace(deskcode, "'", "''") + "','" + Replace(iscolor, "'", "''") + "','" + Replace(parentdeskcode, "'", "''") + "','" + Replace(mergePic, "'", "''") + "')"
                conn.executenonquery1(quer)
            End If

            ' The copies run only after the database insert, so a failed copy leaves the new row
            ' in place without its files. Overwrite is True, so pulling the same photo again on
            ' the same day replaces the earlier copies.
            File.Copy(changepath.Add_ServerName(processimagepath), changepath.Add_ServerName(docpath), True)
            File.Copy(changepath.Add_ServerName(photothumpath), changepath.Add_ServerName(pathpass), True)

            If semiphotoname <> "" Then
                File.Copy(changepath.Add_ServerName(semiimagepath), changepath.Add_ServerName(semipath), True)
            End If

        Catch ex As Exception
            MsgBox("functionclass_pullScanedPic :" & ex.Message)
            getfunction.createLogFile("functionclass_pullScanedPic :" & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Records newStyCode as version 1 of an approved story in StoryInfo and as an ApprovedStory
    ''' row, then passes it to insquark. The caption is expected to have its quotes doubled already,
    ''' because it is inserted as it arrives, both as Heading and as STORY. Returns Nothing.
    ''' </summary>
    Public Function saveInStroyinfo(ByVal newStyCode As String, ByVal styfile As String, ByVal caption As String, ByVal imgcolumn As String, ByVal photopath As String, ByVal prstycode As String)
        Dim q As String
        Dim ds As New DataSet
        Dim edsupcode As Integer
        Dim pageno As Integer
        Try
            styfile = styfile.Replace("'", "''")
            q = "Insert into StoryInfo(StoryCode,Version,Heading,Comments,source,Status,AUTHOR,OWNER,Priority,sourcecode,styfile,NewStory,FilePath,Assigned,STORY,LanguageCode,DeskCode,textfile,COLS,tdate,Publicationcode,centercode) values("
            ' The fixed values set here are source Center, status Approved, NewStory Y and
            ' Assigned Y. The author and owner are the current Empcode.
            q = q + "'" + Replace(newStyCode, "'", "''") + "','1','" & Trim(caption) & "', " + "'','Center','Approved',"
            q = q + "'" + Replace(Empcode, "'", "''") + "','" + Replace(Empcode, "'", "''") + "','','" & Replace(usercentercode, "'", "''") & "','" & styfile & "','Y','','Y','" & Trim(caption) & "','1',"
            q = q + "'" + Replace(userdeskcode, "'", "''") + "','A','" + Replace(imgcolumn, "'", "''") + "','" & Date.Today.ToString("yyyy/MM/dd") & "','" & Replace(publicationcode, "'", "''") & "','" & Replace(usercentercode, "'", "''") & "')"
            conn.executenonquery1(q)

            q = "Insert into ApprovedStory(Author,FileName,Heading,AssignedBy,StoryCode,Version,DeskCode) values('" & Replace(Empcode, "'", "''") & "','" & Replace(Path.GetFileName(changepath.pathchnage(photopath)), "'", "''") & "','" & Trim(caption) & "','" & Replace(Trim(Empcode), "'", "''") & "','" & Replace(Trim(newStyCode), "'", "''") & "','1','" & Replace(deskcod, "'", "''") & "')"
            conn.executenonquery1(q)

            ' The page-assignment details of the parent story prstycode are reused for the new
            ' story.
            q = "select edsupcode,pageno from storypageassignmentdetails where storycode='" + Replace(prstycode, "'", "''") + "'"
            ds = conn.getqueryresult(q)
            ' Rows(0) raises when the parent story has no assignment row, and the Integer
            ' assignments raise on a non-numeric value. In either case both inserts above have
            ' already run and insquark is skipped.
            edsupcode = ds.Tables(0).Rows(0).Item(0).ToString()
            pageno = ds.Tables(0).Rows(0).Item(1).ToString()

            insquark(newStyCode, Convert.ToInt32("1"), edsupcode, "Low", pageno, "", "")
        Catch ex As Exception
            MsgBox("functionclass_saveInStroyinfo :" & ex.Message)
            getfunction.createLogFile("functionclass_saveInStroyinfo :" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Keeps one running description per filepath. A later call adds its text after a space, so
    ''' "moved" followed by "cropped" becomes "moved cropped". The first call inserts the row.
    ''' Returns Nothing.
    ''' </summary>
    Public Function photolog(ByVal filepath As String, ByVal description As String)
        Dim quer As String
        Dim desc As String
        Dim ds As New DataSet
        Try
            quer = "select description from photolog where filepath='" & Replace(filepath, "'", "''") & "'"
            quer = convertquery.changequery(quer)
            ds = conn.getqueryresult(quer)
            If ds.Tables(0).Rows.Count > 0 Then
                desc = ds.Tables(0).Rows(0).Item("description").ToString()
                desc = desc & " " & description

                ' Every photolog row with this filepath gets the combined text, built from the
                ' first row's description.
                quer = "update photolog set description='" & Replace(desc, "'", "''") & "' where filepath='" & Replace(filepath, "'", "''") & "'"
                conn.executenonquery1(quer)
            Else
                quer = "insert into photolog(filepath,description) values('" & Replace(filepath, "'", "''") & "','" & Replace(description, "'", "''") & "')"
                conn.executenonquery1(quer)
            End If
        Catch ex As Exception
            MsgBox("functionclass_photolog :" & ex.Message)
            getfunction.createLogFile("functionclass_photolog :" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Makes sure today's ddMMyy folder exists under each of six storage roots, plus a THUMB folder
    ''' inside the processed one and the current employee's folder under userfolder. Folders that
    ''' already exist are left as they are. Returns Nothing.
    ''' </summary>
    Public Function createdir()
        Try
            If Not (Directory.Exists(changepath.pathchnage(changepath.Add_ServerName(MAIN_PATH) & filepathspretor & Date.Today.ToString("ddMMyy")))) Then
                Directory.CreateDirectory(changepath.pathchnage(changepath.Add_ServerName(MAIN_PATH) & filepathspretor & Date.Today.ToString("ddMMyy")))
            End If

            If Not (Directory.Exists(changepath.pathchnage(changepath.Add_ServerName(small_path) & filepathspretor & Date.Today.ToString("ddMMyy")))) Then
                Directory.CreateDirectory(changepath.pathchnage(changepath.Add_ServerName(small_path) & filepathspretor & Date.Today.ToString("ddMMyy")))
            End If


            If Not (Directory.Exists(changepath.pathchnage(changepath.Add_ServerName(Thumb_path) & filepathspretor & Date.Today.ToString("ddMMyy")))) Then
                Directory.CreateDirectory(changepath.pathchnage(changepath.Add_ServerName(Thumb_path) & filepathspretor & Date.Today.ToString("ddMMyy")))
            End If

            If Not (Directory.Exists(changepath.pathchnage(changepath.Add_ServerName(Large_Path) & filepathspretor & Date.Today.ToString("ddMMyy")))) Then
                Directory.CreateDirectory(changepath.pathchnage(changepath.Add_ServerName(Large_Path) & filepathspretor & Date.Today.ToString("ddMMyy")))
            End If

            If Not (Directory.Exists(changepath.pathchnage(changepath.Add_ServerName(Semiprocessed_Image_Path) & filepathspretor & Date.Today.ToString("ddMMyy")))) Then
                Directory.CreateDirectory(changepath.pathchnage(changepath.Add_ServerName(Semiprocessed_Image_Path) & filepathspretor & Date.Today.ToString("ddMMyy")))
            End If

            If Not (Directory.Exists(changepath.pathchnage(changepath.Add_ServerName(Processed_Image_path) & filepathspretor & Date.Today.ToString("ddMMyy")))) Then
                Directory.CreateDirectory(changepath.pathchnage(changepath.Add_ServerName(Processed_Image_path) & filepathspretor & Date.Today.ToString("ddMMyy")))
            End If

            ' This is the dated THUMB folder that pullScanedPic copies thumbnails into when it
            ' runs after 04:59.
            If Not (Directory.Exists(changepath.pathchnage(changepath.Add_ServerName(Processed_Image_path) & filepathspretor & Date.Today.ToString("ddMMyy") & "\THUMB"))) Then
                Directory.CreateDirectory(changepath.pathchnage(changepath.Add_ServerName(Processed_Image_path) & filepathspretor & Date.Today.ToString("ddMMyy") & "\THUMB"))
            End If

            If Not (Directory.Exists(changepath.pathchnage(changepath.Add_ServerName(userfolder) & filepathspretor & Empcode))) Then
                Directory.CreateDirectory(changepath.pathchnage(changepath.Add_ServerName(userfolder) & filepathspretor & Empcode))
            End If
        Catch ex As Exception
            MsgBox("functionclass_createdir :" & ex.Message)
            getfunction.createLogFile("functionclass_createdir :" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns the status of the highest version of a story and reports "TempSave" as "New". When
    ''' db_name is "sql" the query uses TOP 1, and for any other value it uses LIMIT 1 instead.
    ''' </summary>
    Public Function getLastStatus(ByVal st_code As String)
        Dim ds As New DataSet
        Dim sqlstring As String
        Dim laststatus As String
        Try
            If db_name = "sql" Then
                sqlstring = "select top 1 status from storyinfo where storycode='" & Replace(st_code, "'", "''") & "' order by version desc"
            Else
                sqlstring = "select status from storyinfo where storycode='" & Replace(st_code, "'", "''") & "' order by version desc limit 1"
            End If
            ds = conn.getqueryresult(sqlstring)
            If ds.Tables(0).Rows.Count > 0 Then
                laststatus = ds.Tables(0).Rows(0).Item("status").ToString()
            End If
            ' When no row is found, laststatus stays Nothing. That fails this comparison and is
            ' returned unchanged, so the caller gets Nothing for an unknown story code.
            If laststatus = "TempSave" Then
                laststatus = "New"
            End If
            Return laststatus
        Catch ex As Exception
            MsgBox("functionclass_getLastStatus :" & ex.Message)
            getfunction.createLogFile("functionclass_getLastStatus :" & ex.Message)
        End Try


    End Function
    ''' <summary>
    ''' Writes rtfmatter to rtfpath, creating the file or replacing its contents. The inner Finally
    ''' closes the writer even when Write fails, and that failure then reaches the outer Catch.
    ''' Returns Nothing.
    ''' </summary>
    Public Function createRtf(ByVal rtfpath As String, ByVal rtfmatter As String)
        Try
            Dim rtfwriter As StreamWriter
            rtfwriter = New StreamWriter(rtfpath)
            Try
                rtfwriter.Write(rtfmatter)
            Finally
                rtfwriter.Close()
                rtfwriter.Dispose()
            End Try
        Catch ex As Exception
            MsgBox("functionclass_createRtf :" & ex.Message)
            getfunction.createLogFile("functionclass_createRtf :" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Works the same way as createRtf for a story file: styMatter replaces any contents at
    ''' styPath, and a failure is reported rather than raised. Returns Nothing.
    ''' </summary>
    Public Function createSTY(ByVal styPath As String, ByVal styMatter As String)
        Try
            Dim rtfwriter As StreamWriter
            rtfwriter = New StreamWriter(styPath)
            Try
                rtfwriter.Write(styMatter)
            Finally
                rtfwriter.Close()
                rtfwriter.Dispose()
            End Try
        Catch ex As Exception
            MsgBox("functionclass_createSTY :" & ex.Message)
            getfunction.createLogFile("functionclass_createSTY :" & ex.Message)
        End Try
    End Function

End Class
