' Makes a dated copy of a story picture and merges several takes into a single story.
' SaveModifyPictureAsNew reads the picture's photoinfo and storypictures rows. It copies the
' original, thumb, large and processed image files to new names: the date folder becomes the
' current ddMMyy and the file name gets a minutes-and-seconds prefix. It then inserts matching new
' rows and leaves the new processed path in the shared RealPhotoPath field for its caller.
' mysqllike and currentdatetime supply an optional LIKE escape clause and a formatted timestamp.
' mergestory folds every version-1 take into the oldest one, records the assignment across several
' tables and marks the takes assigned.
Imports System.Data.SqlClient
Imports System.IO
Partial Public Class functionclass


    ''' <summary>
    ''' Every exception is shown and logged, and the sub then returns normally. The caller can only
    ''' see the outcome through RealPhotoPath and the rows written.
    ''' </summary>
    Public Sub SaveModifyPictureAsNew(ByVal path As String)
        Try

            Dim query As String = ""
            Dim da As DataSet
            Dim ds As New DataSet
            Dim filepath As String
            Dim Caption As String
            Dim filesize As String
            Dim fileformat As String
            Dim Deskcode As String
            Dim Photodate As String
            Dim PhotoGrapher As String
            Dim Employeecode As String
            Dim source As String
            Dim sourcecode As String
            Dim HeadLine As String
            Dim parentcode As String

            Dim Processed_path_full As String

            Dim Real_processed_path As String
            Dim LocalPhotoPath As String
            Dim photocode As Long

            Dim localpath() As String
            Dim photopath() As String

            Dim currentdate As String
            Dim pdates As String
            Dim path1 As String
            Dim temppath As String
            Dim tmppath As String
            Dim i As Integer


            ' The working day rolls over at 04:00. At 02:30 the copies go under yesterday's ddMMyy
            ' folder, and from 04:00 on under today's.
            If Hour(TimeOfDay) < 4 Then
                pdates = Format(Date.Today.AddDays(-1), dformat1 & definetime)
                currentdate = Format(Date.Today.AddDays(-1), "ddMMyy")
            Else
                pdates = Format(Date.Today, dformat1 & definetime)
                currentdate = Format(Date.Today, "ddMMyy")
            End If
            'check existing data 
            RealPhotoPath = UCase(path)


            ' localpath supplies the two segments that get replaced: the date folder, which is the
            ' second-to-last segment, and the file name, which is the last.
            localpath = RealPhotoPath.Split("\")
            photopath = RealPhotoPath.Split("\")

            Dim ds2 As DataSet = New DataSet
            ' If no storypictures row matches, Rows(0) in the next query throws, and the catch
            ' ends the work before any file is copied.
            query = "Select path from storypictures where path='" & RealPhotoPath & "'"
            ds2 = conn.getqueryresult(query)
            'find the  PhotoInfo table row then copy and create new data in table
            da = New DataSet
            ' The stored path is matched case-insensitively as a substring. '[' is rewritten as
            ' '[[]' so that SQL Server LIKE treats it literally, and mysqllike adds an ESCAPE
            ' clause on MySQL.
            query = "Select filepath,Caption,Filesize,format,Deskcode,PhotoGrapher,Photodate,Employeecode,Source,SourceCode,Converted,Headline,Object_Name,Date_Created,ParentDeskCode from photoinfo where upper(filepath) like '%" & UCase(Replace(ds2.Tables(0).Rows(0).ItemArray(0).ToString, "[", "[[]")) & "%' " & mysqllike() & " "

            da = conn.getqueryresult(query)
            ' With no photoinfo row these locals stay Nothing. VB compares Nothing as equal to an
            ' empty string, so the insert below still takes the no-parent branch.
            If da.Tables(0).Rows.Count > 0 Then
                filepath = da.Tables(0).Rows(0).Item("filepath").ToString
                Caption = da.Tables(0).Rows(0).Item("Caption").ToString
                filesize = da.Tables(0).Rows(0).Item("Filesize").ToString
                fileformat = da.Tables(0).Rows(0).Item("format").ToString
                Deskcode = da.Tables(0).Rows(0).Item("Deskcode").ToString
                PhotoGrapher = da.Tables(0).Rows(0).Item("PhotoGrapher").ToString
                Photodate = da.Tables(0).Rows(0).Item("Photodate").ToString
                Employeecode = da.Tables(0).Rows(0).Item("Employeecode").ToString
                source = da.Tables(0).Rows(0).Item("Source").ToString
                sourcecode = da.Tables(0).Rows(0).Item("SourceCode").ToString
                HeadLine = da.Tables(0).Rows(0).Item("Object_Name").ToString
                If IsDBNull(da.Tables(0).Rows(0).Item("ParentDeskCode")) Then
                    parentcode = ""
                Else
                    parentcode = da.Tables(0).Rows(0).Item("ParentDeskCode").ToString
                End If
            End If
            da.Dispose()
            da = Nothing

            'making folder for storing local photos
            Dim FS As New Microsoft.VisualBasic.FileIO.FileSystem
            ' Swaps the date folder for currentdate and prefixes the file name with minutes and
            ' seconds. At 14:05:32, ...\D1\A.JPG becomes ...\D2\0532A.JPG, where D2 is
            ' currentdate. Replace changes every case-sensitive occurrence of the segment text,
            ' not only the segment itself.
            LocalPhotoPath = Replace(RealPhotoPath, localpath(UBound(localpath) - 1), currentdate, , , CompareMethod.Binary)
            LocalPhotoPath = Replace(LocalPhotoPath, localpath(UBound(localpath)), Replace(Format(Now, "mm:ss"), ":", "") & localpath(UBound(localpath)), , , CompareMethod.Binary)
            i = 0

            ' Overwrite is True, so an existing file with the new name is replaced. The original
            ' is copied, not moved.
            FileIO.FileSystem.CopyFile(changepath.Add_ServerName(RealPhotoPath), changepath.Add_ServerName(LocalPhotoPath), True)
            ' Re-split so that the last segment is the prefixed name used for the thumb and large
            ' copies.
            localpath = Split(LocalPhotoPath, "\")
            ' The thumb source sits beside the original, with PICTURES\THUMB in place of
            ' CENTERSTORIES, and the copy goes to Thumb_path\currentdate\<new name>. No FileExists
            ' test guards this copy, so a missing source throws into the catch.
            path1 = Replace(RealPhotoPath, "CENTERSTORIES", "PICTURES\THUMB")
            temppath = Thumb_path & "\" & currentdate & "\" & localpath(UBound(localpath))
            FileIO.FileSystem.CopyFile(changepath.Add_ServerName(path1), changepath.Add_ServerName(temppath), True)
            path1 = ""

            ' The large rendition follows the same scheme, under PICTURES\LARGE and Large_Path.
            path1 = Replace(RealPhotoPath, "CENTERSTORIES", "PICTURES\LARGE")
            temppath = Large_Path & "\" & currentdate & "\" & localpath(UBound(localpath))
            FileIO.FileSystem.CopyFile(changepath.Add_ServerName(path1), changepath.Add_ServerName(temppath), True)
            'inserting into  PhotoInfo table 
            If parentcode = "" Then

                ' Photodate is set from the server's getdate() rather than copied from the old
                ' row. Caption has its quotes removed, while the other text fields have theirs
                ' doubled. Converted, ToScanner and Scanned are written as 1.
                query = "Insert into Photoinfo (Photocode,filepath,Caption,Filesize,format,Deskcode,PhotoGrapher,Photodate,Employeecode,Source,SourceCode,Converted,Object_Name,ToScanner,Scanned)"
                query = query & "values(" & photocode & ",'" & LocalPhotoPath & "','" & Replace(Caption, "'", "") & "','" & filesize & "','" & fileformat & "','" & Deskcode & "','" & Replace(PhotoGrapher, "'", "''") & "',getdate(),'" & Employeecode & "','" & Replace(source, "'", "''") & "','" & Trim(sourcecode) & "',1,'" & Replace(HeadLine, "'", "''") & "',1,1)"
                query = Module1.convertquery.changequery(query)
                conn.getqueryresult(query)
            Else
                ' parentcode is concatenated without quotes, so ParentDeskCode must hold numeric
                ' text.
                query = "Insert into Photoinfo (Photocode,filepath,Caption,Filesize,format,Deskcode,PhotoGrapher,Photodate,Employeecode,Source,SourceCode,Converted,Object_Name,parentDeskcode,ToScanner,Scanned)"
                query = query & "values(" & photocode & ",'" & LocalPhotoPath & "','" & Replace(Caption, "'", "") & "','" & filesize & "','" & fileformat & "','" & Deskcode & "','" & Replace(PhotoGrapher, "'", "''") & "',getdate(),'" & Employeecode & "','" & Replace(source, "'", "''") & "','" & Trim(sourcecode) & "',1,'" & Replace(HeadLine, "'", "''") & "'," & parentcode & ",1,1)"
                query = Module1.convertquery.changequery(query)
                conn.getqueryresult(query)
            End If

            ' Matches on the path argument as passed, not on the upper-cased RealPhotoPath used
            ' earlier.
            query = "Select ImageCaption,path,Caption,Image_Height,Image_Width,format,Deskcode,Currentdate,Headline,Object_Name,ProcessImagePath,ParentDeskCode from storypictures where Path='" & path & "'"

            ds = conn.getqueryresult(query)
            Dim Image_Height As String
            Dim Image_Width As String
            If ds.Tables(0).Rows.Count > 0 Then
                filepath = ds.Tables(0).Rows(0).Item("path").ToString
                Caption = ds.Tables(0).Rows(0).Item("Caption").ToString
                ' A non-empty height is copied as text and anything else becomes "0". Width
                ' follows the same rule below.
                If ds.Tables(0).Rows(0).Item("Image_Height").ToString <> "" Or IsDBNull(ds.Tables(0).Rows(0).Item("Image_Height").ToString) Then
                    Image_Height = ds.Tables(0).Rows(0).Item("Image_Height").ToString
                Else
                    Image_Height = 0
                End If
                If Image_Height = "" Then Image_Height = 0
                If ds.Tables(0).Rows(0).Item("Image_Width").ToString <> "" Or IsDBNull(ds.Tables(0).Rows(0).Item("Image_Width").ToString) Then
                    Image_Width = ds.Tables(0).Rows(0).Item("Image_Width").ToString
                Else
                    Image_Width = 0
                End If
                Deskcode = ds.Tables(0).Rows(0).Item("Deskcode").ToString
                Photodate = ds.Tables(0).Rows(0).Item("currentdate").ToString
                Processed_path_full = ds.Tables(0).Rows(0).Item("ProcessImagePath").ToString

                HeadLine = ds.Tables(0).Rows(0).Item("Object_Name").ToString

                If IsDBNull(ds.Tables(0).Rows(0).Item("ParentDeskCode").ToString) Then
                    parentcode = ""
                Else
                    parentcode = ds.Tables(0).Rows(0).Item("ParentDeskCode").ToString
                End If
            End If
            ds.Dispose()
            ds = Nothing

            ' The processed path gets the same date-folder and prefix treatment as LocalPhotoPath.
            ' Now is read again, so its prefix can differ from the earlier one if the clock passes
            ' a second in between.
            localpath = Split(Processed_path_full, "\")

            '''''''''''''Real processed picture path
            Real_processed_path = Replace(Processed_path_full, localpath(UBound(localpath) - 1), currentdate, , , CompareMethod.Binary)

            Real_processed_path = Replace(Real_processed_path, localpath(UBound(localpath)), Replace(Format(Now, "mm:ss"), ":", "") & localpath(UBound(localpath)), , , CompareMethod.Binary)

            photopath = Split(Real_processed_path, "\")
            tmppath = FileIO.FileSystem.GetDirectoryInfo(changepath.Add_ServerName(Real_processed_path)).Extension
            ' Processed thumbnails live in Processed_Image_path\<date folder>\thumb\ with the
            ' extension swapped for .jpg. A.TIF under the old folder becomes the prefixed A.jpg
            ' under the new folder. GetDirectoryInfo is used only to split off the name and
            ' extension.
            path1 = Processed_Image_path & "\" & localpath(UBound(localpath) - 1) & "\thumb\" & Replace(FileIO.FileSystem.GetDirectoryInfo(changepath.Add_ServerName(Processed_path_full)).Name, FileIO.FileSystem.GetDirectoryInfo(changepath.Add_ServerName(Processed_path_full)).Extension, ".jpg")
            temppath = Processed_Image_path & "\" & photopath(UBound(photopath) - 1) & "\thumb\" & Replace(FileIO.FileSystem.GetDirectoryInfo(changepath.Add_ServerName(Real_processed_path)).Name, FileIO.FileSystem.GetDirectoryInfo(changepath.Add_ServerName(Real_processed_path)).Extension, ".jpg")
            ' Each processed copy runs only when its source exists, so a picture without a
            ' processed rendition still gets its new rows.
            If FileIO.FileSystem.FileExists(changepath.Add_ServerName(path1)) Then
                FileIO.FileSystem.CopyFile(changepath.Add_ServerName(path1), changepath.Add_ServerName(temppath), True)
            End If

            ' The full processed image uses the same folders, with no thumb subfolder and with the
            ' original extension.
            path1 = Processed_Image_path & "\" & localpath(UBound(localpath) - 1) & "\" & localpath(UBound(localpath))
            temppath = Processed_Image_path & "\" & photopath(UBound(photopath) - 1) & "\" & FileIO.FileSystem.GetDirectoryInfo(changepath.Add_ServerName(Real_processed_path)).Name

            If FileIO.FileSystem.FileExists(changepath.Add_ServerName(path1)) Then
                FileIO.FileSystem.CopyFile(changepath.Add_ServerName(path1), changepath.Add_ServerName(temppath), True)
            End If

            ' This value is stored as ProcessImagePath. In the parent branch it is first
            ' upper-cased and CENTERSTORIES is replaced with PROCESSEDIMAGE.
            filepath = Replace(Real_processed_path, localpath(UBound(localpath) - 1), currentdate, , , CompareMethod.Binary)
            If parentcode = "" Then

                ' The new row gets Scan 1, an empty Storycode, No 1 and Version 1.
                ' CreateNewStory_Archive afterwards updates the row whose processimagepath equals
                ' RealPhotoPath.
                query = "Insert into storypictures (path,Caption,ImageCaption,Image_Height,Image_Width,Deskcode,Object_Name,Scan,Storycode,No,Version,ProcessImagePath)"
                query = query & "values('" & Real_processed_path & "','" & Replace(Caption, "'", "") & "','" & Replace(Caption, "'", "") & "','" & Image_Height & "','" & Image_Width & "','" & Deskcode.Trim & "','" & Replace(HeadLine, "'", "''") & "',1,'',1,1,'" & filepath & "')"

                conn.getqueryresult(query)
            Else

                query = "Insert into storypictures (path,Caption,ImageCaption,Image_Height,Image_Width,Deskcode,Object_Name,Scan,Storycode,No,Version,ParentDeskCode,ProcessImagePath)"
                query = query & "values('" & Real_processed_path & "','" & Replace(Caption, "'", "") & "','" & Replace(Caption, "'", "") & "','" & Image_Height & "','" & Image_Width & "','" & Deskcode & "','" & Replace(HeadLine, "'", "''") & "',1,'',1,1,'" & parentcode & "','" & Replace(UCase(filepath), "CENTERSTORIES", "PROCESSEDIMAGE") & "')"

                conn.getqueryresult(query)

            End If

            ' Hands the result back through the field. CreateNewStory_Archive reads RealPhotoPath
            ' right after this call to locate the new storypictures and photoinfo rows.
            RealPhotoPath = Replace(filepath, localpath(UBound(localpath) - 1), currentdate, , , CompareMethod.Binary)
        Catch ex As Exception
            ' If a failure occurs after RealPhotoPath is set, the field keeps the upper-cased
            ' input path rather than a new one.
            MsgBox("functionclass_SaveModifyPictureAsNew" & ex.Message)
            getfunction.createLogFile("functionclass_SaveModifyPictureAsNew :" & ex.Message)

        End Try

    End Sub
    ''' <summary>
    ''' Returns an ESCAPE clause to append after a LIKE pattern when the mysql flag is set, and an
    ''' empty string otherwise.
    ''' </summary>
    Public Function mysqllike() As String
        Try
            If mysql Then
                mysqllike = " ESCAPE '|' "
            Else
                mysqllike = ""
            End If
        Catch ex As Exception
            MsgBox("functionclass_mysqllike" & ex.Message)
            getfunction.createLogFile("functionclass_mysqllike :" & ex.Message)

        End Try


    End Function
    ''' <summary>
    ''' Returns Now formatted with dformat as an untyped value. mergestory converts it back to Date,
    ''' so dformat must produce text that the current culture can parse.
    ''' </summary>
    Public Function currentdatetime()
        Try

            Dim t2 As String

            t2 = Format(Now, dformat)
            currentdatetime = t2
        Catch ex As Exception
            MsgBox("functionclass_currentdatetime" & ex.Message)
            getfunction.createLogFile("functionclass_currentdatetime :" & ex.Message)

        End Try


    End Function


    ''' <summary>
    ''' takestorycode goes straight into IN (...), so it must already be a list of quoted codes such
    ''' as 'A','B'. After On Error Resume Next, any failing statement is skipped and the later
    ''' inserts and updates still run. No return value is set, so callers get Nothing.
    ''' </summary>
    Public Function mergestory(ByVal takestorycode As String, ByVal empname As String)
        Dim ds As New DataSet
        Dim query As String
        Dim i, j As Integer
        Dim sno As Integer
        Dim actstcode As String
        Dim versioncode As Integer
        Dim comments As String
        Dim assignedstcodes As String
        Dim actstory As String

        Dim takestcode As String

        takestcode = takestorycode
        On Error Resume Next

        ' Only version-1 rows are merged, oldest storydate first. The first row becomes the main
        ' story that absorbs the rest.
        query = "select storycode,story from storyinfo where storycode in (" & takestcode & ") and version=1 order by storydate"
        ds = conn.getqueryresult(query)
        If ds.Tables(0).Rows.Count = 0 Then
            MsgBox("No take exsist")
            ds.Dispose()
            ds = Nothing
            Exit Function
        End If
        actstcode = ds.Tables(0).Rows(0).Item("storycode").ToString
        actstory = ""
        actstory = actstory & ds.Tables(0).Rows(0).Item("story").ToString
        query = ""
        Dim da1 As New DataSet
        ' Refuses if the main take already heads a merge or appears inside another merge's stored
        ' list of secondary codes. The length test ignores lists of two characters or fewer,
        ' including NULL.
        query = "select count(*) from multitakeassignment where stcodemain='" & ds.Tables(0).Rows(0).Item("storycode").ToString & "' or (charindex('" & ds.Tables(0).Rows(0).Item("storycode").ToString & "',stcodes) >0 and len(isnull(stcodes,' '))>2)"
        query = Module1.convertquery.changequery(query)


        da1 = conn.getqueryresult(query)
        If CDbl(da1.Tables(0).Rows(0).ItemArray(0).ToString) > 0 Then
            MsgBox("You have already assigned this story")
            da1.Dispose()
            da1 = Nothing

            Exit Function
        End If
        da1.Dispose()
        da1 = Nothing
        query = ""
        ' A second refusal applies when the main take already has any assignment detail row.
        query = "select count(*) from STORYASSIGNMENTDETAILS where storycode='" & ds.Tables(0).Rows(0).Item("storycode").ToString & "'"

        da1 = conn.getqueryresult(query)
        If CDbl(da1.Tables(0).Rows(0).ItemArray(0).ToString) > 0 Then
            MsgBox("You have already assigned the recent take")
            da1.Dispose()
            da1 = Nothing

            Exit Function
        End If
        da1.Dispose()
        da1 = Nothing
        query = ""
        ' The next serial is max + 1, or 1 when the table is empty: a max of 41 gives 42.
        query = "Select max(sno) from StoryAssignment"
        da1 = conn.getqueryresult(query)
        If IsDBNull(da1.Tables(0).Rows(0).ItemArray(0)) Then

            sno = 1

        Else
            sno = CLng(da1.Tables(0).Rows(0).ItemArray(0).ToString) + 1

        End If
        da1.Dispose()
        da1 = Nothing
        ' AssignedBy is the signed-in Empcode, and the date is local Now formatted with dformat.
        query = "Insert into StoryAssignment(Sno,AssignedBy,AssignedDate,centercode) values(" & sno & ",'" & Empcode & "','" & Format(Now, dformat) & "'," & usercentercode & ")"
        conn.executenonquery1(query)

        query = ""
        query = "select min(version) from storyinfo where storycode='" & ds.Tables(0).Rows(0).Item("storycode").ToString & "'"
        da1 = conn.getqueryresult(query)
        versioncode = CInt(da1.Tables(0).Rows(0).ItemArray(0).ToString)
        da1.Dispose()
        da1 = Nothing
        query = ""
        Dim duedate As Date
        ' The due date is the moment of assignment, round-tripped through dformat text.
        duedate = currentdatetime()
        ' VersionCode is written as 1, matching the version-1 filter above.
        query = "Insert into StoryAssignmentDetails(Sno,Assignedto,StoryCode,VersionCode,DueDate,InchargePriority,Comments) values ('" & sno & "','" & Replace(empname, "'", "''") & "','" & actstcode & "',1,'" & Format(duedate, dformat) & "','Low','" & comments & "')"
        conn.executenonquery1(query)
        actstcode = ds.Tables(0).Rows(0).Item("storycode").ToString
        query = "UpDate StoryInfo Set Assigned='Y' Where StoryCode='" & actstcode & "' and Version=" & 1 & " "
        conn.executenonquery1(query)
        query = ""
        ' Keeps a per-login counter. With no row for the login, a row with SCount 1 is created.
        ' Otherwise SCount becomes max + 1, or 1 when the stored value is blank.
        query = "Select max(SCount) from Assignment where Login_Name='" & Replace(empname, "'", "''") & "' "
        da1 = conn.getqueryresult(query)
        If IsDBNull(da1.Tables(0).Rows(0).ItemArray(0)) Then
            query = "Insert into Assignment(Login_Name,SCount) values('" & Replace(empname, "'", "''") & "',1)"
            conn.executenonquery1(query)
        Else
            If IsDBNull(da1.Tables(0).Rows(0).ItemArray(0).ToString) Or da1.Tables(0).Rows(0).ItemArray(0).ToString = "" Then
                j = 1
            Else
                j = CLng(da1.Tables(0).Rows(0).ItemArray(0).ToString) + 1
            End If
            query = "Update Assignment set SCount=" & j & " where Login_Name='" & Replace(empname, "'", "''") & "' "
            conn.getqueryresult(query)
        End If

        ' Each other take is marked assigned, its quoted code is added to the list, and its text
        ' is appended after a blank line. Takes A (oldest), B and C give the text A, B, C
        ' separated by blank lines and the list 'B','C',.
        For i = 0 To ds.Tables(0).Rows.Count - 1
            If actstcode <> ds.Tables(0).Rows(i).Item("Storycode").ToString Then
                conn.executenonquery1("update storyinfo set assigned='Y' where storycode='" & ds.Tables(0).Rows(i).Item("Storycode").ToString & "'")
                assignedstcodes = assignedstcodes & "'" & ds.Tables(0).Rows(i).Item("Storycode").ToString & "',"
                actstory = actstory & vbNewLine & vbNewLine & ds.Tables(0).Rows(i).Item("story").ToString
            End If


        Next
        ' The main take's text is replaced by the merged text, and TEXTFILE is set to M.
        conn.executenonquery1("update storyinfo set story='" & Replace(actstory, "'", "''") & "', TEXTFILE ='M' where storycode='" & actstcode & "'")
        ' Drops the trailing comma, so 'B','C', becomes 'B','C'. With a single take the list stays
        ' empty.
        If Len(assignedstcodes) > 0 AndAlso assignedstcodes.Substring(Len(assignedstcodes) - 1, 1) = "," Then
            assignedstcodes = assignedstcodes.Substring(0, Len(assignedstcodes) - 1)
        End If


        ' Values are positional: main code, assignee, timestamp and the secondary list. The list's
        ' quotes are doubled so they are stored literally, which is what the charindex check above
        ' searches on later attempts.
        conn.executenonquery1("insert into multitakeassignment values('" & actstcode & "','" & Replace(empname, "'", "''") & "','" & Format(Now, dformat) & "','" & Replace(assignedstcodes, "'", "''") & "')")

        ds.Dispose()
        ds = Nothing
        MsgBox("Sucessfully Assigned", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Assined")

    End Function


End Class
