' Helpers on a partial class that read and write story and picture records through the shared conn
' object and fill grid, list and form controls with the results. Each method builds its SQL text
' by concatenation, doubling single quotes in the values it inserts, and several pass that text
' through convertquery.changequery before running it. Caught errors are shown in a message box and
' then passed to createLogFile, which writes them to a text file under a Logfile folder beside the
' executable. picturePullBack and pictureRelease both take their time window from fromdate and
' dateend, and both match pictures by the CENTERSTORIES form of the path.
Imports System.IO
Partial Public Class functionclass

    ''' <summary>
    ''' Clears Attachpicture.lstPicname and then adds the bare file name of each picture row stored
    ''' for the story, so calling it again replaces the list rather than adding to it; a story with
    ''' no pictures leaves the list empty. No value is returned.
    ''' </summary>
    Public Function getattachpicture(ByVal storycode As String)
        Dim ds As New DataSet
        Try
            Dim qrysub, picname As String
            qrysub = "Select Processimagepath,Caption from storypictures where storycode='" & Replace(storycode, "'", "''") & "'"
            ds = conn.getqueryresult(qrysub)
            Attachpicture.lstPicname.Items.Clear()

            If ds.Tables(0).Rows.Count > 0 Then

                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    ' Item(0) is Processimagepath, the first selected column, and Path.GetFileName
                    ' keeps only its last segment, so "X\Y\a.jpg" is listed as "a.jpg".
                    picname = Path.GetFileName(ds.Tables(0).Rows(i).Item(0).ToString())
                    Attachpicture.lstPicname.Items.Add(picname)
                Next

            Else

            End If

        Catch ex As Exception
            MsgBox("functionclass_getattachpicture" & ex.Message)
            getfunction.createLogFile("functionclass_getattachpicture :" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Finds the column by comparing names without regard to case, then reads the cell in row mrow
    ''' using the name exactly as passed. datagridRefrsh is True only while the lookup runs and is
    ''' reset afterwards even when an error is caught. If no column matches, or the cell value is
    ''' Nothing (ToString then throws and the error is caught), the function returns Nothing.
    ''' </summary>
    Public Function getgridval(ByVal ad As DataGridView, ByVal colum As String, ByVal mrow As Integer) As String
        Dim dx As DataGridViewColumn
        Dim ct As String

        Try
            datagridRefrsh = True
            For i As Integer = 0 To ad.Columns.Count - 1
                dx = ad.Columns.Item(i)

                If LCase(dx.Name) = LCase(colum) Then
                    If ad.Columns.Count <> i Then
                        ct = ad.Rows(mrow).Cells(colum).Value.ToString()
                    End If
                    Exit For
                End If
            Next
        Catch ex As Exception
            MsgBox("functionclass_getgridval" & ex.Message)
            getfunction.createLogFile("functionclass_getgridval :" & ex.Message)
        End Try
        datagridRefrsh = False
        Return ct
    End Function

    ''' <summary>
    ''' Returns, as a string, the row index of the first cell in SelectedCells. With no selected
    ''' cells the loop body never runs and the function returns Nothing.
    ''' </summary>
    Public Function getgridrowid(ByVal ad As DataGridView)
        Dim sts As String
        Try
            For Each ctl As DataGridViewCell In ad.SelectedCells
                sts = ctl.RowIndex
                Return (sts)
            Next
        Catch ex As Exception
            MsgBox("functionclass_getgridrowid" & ex.Message)
            getfunction.createLogFile("functionclass_getgridrowid :" & ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Copies the story's highest-version row in storyinfo into a new row one version higher, with
    ''' author and owner set to Empcode and storydate and tdate set to now(); for example, a story
    ''' at version 3 gains a version 4 row. The first query only checks that a row exists at the
    ''' version given by the database function getmaxversion. The insert's own select also requires
    ''' a non-null author, so a latest row without an author copies nothing. No value is returned.
    ''' </summary>
    Public Function createnewversion(ByVal storycode As String)
        Dim ds As New DataSet
        Dim ds1 As New DataSet
        Try
            Dim qrysub, sql As String
            qrysub = "select * from storyinfo where storycode='" & Replace(storycode, "'", "''") & "' and version=getmaxversion('" & Replace(storycode, "'", "''") & "')"
            ds1 = conn.getqueryresult(qrysub)
            If ds1.Tables(0).Rows.Count > 0 Then
                ' The new version number is read from ds1, incremented in code, and placed into
                ' the select list as a literal.
                sql = "insert into storyinfo (storycode,heading,comments,keywords,source,referenceinfo,status,version,MULTIPLECENTERS,PUBLISHED,author,owner,filepath,dateintended,priority,sourcecode,storydate,story,languagecode,assigned,deskcode,deskpriority,styfile,newstory,textfile,tdate,slug,cols,depth,ispressrelease,no_of_story,marker,archivestorycode,transferstorycode,pickedby,mergecoode,category,publicationcode,centercode) select STORYCODE,HEADING,COMMENTS,KEYWORDS,SOURCE,REFERENCEINFO,STATUS," & ds1.Tables(0).Rows(0).Item("version") + 1 & ",MULTIPLECENTERS,PUBLISHED,'" & Replace(Empcode, "'", "''") & "','" & Replace(Empcode, "'", "''") & "',FILEPATH,DATEINTENDED,PRIORITY,SOURCECODE,now(),STORY,LANGUAGECODE,ASSIGNED,DESKCODE,DESKPRIORITY,STYFILE,NEWSTORY,TEXTFILE,now(),SLUG,COLS,DEPTH,ISPRESSRELEASE,NO_OF_STORY,MARKER,ArchiveStoryCode,TransferStoryCode,Pickedby,mergecoode,category,publicationcode,centercode  from storyinfo where storycode='" & Replace(storycode, "'", "''") & "' AND VERSION=(select max(version) from storyinfo b where b.storycode=storyinfo.storycode) and author is not null"
                ds = conn.getqueryresult(sql)
            End If

        Catch ex As Exception
            MsgBox("functionclass_createnewversion" & ex.Message)
            getfunction.createLogFile("functionclass_createnewversion :" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Makes sure the Logfile folder exists, then writes the message to a new file. StreamWriter is
    ''' opened with append set to False, so a file with the same name is overwritten. A failure here
    ''' is only shown in a message box and is not logged again.
    ''' </summary>
    Public Function createLogFile(ByVal err As String)
        Try
            If (System.IO.Directory.Exists(changepath.pathchnage(Application.StartupPath & filepathspretor & "Logfile"))) Then

            Else

                System.IO.Directory.CreateDirectory(changepath.pathchnage(Application.StartupPath & filepathspretor & "Logfile"))    'create new directory
            End If

            ' The name joins the day of the year, "-", the year, then hour, minute and second with
            ' no padding; on day 45 at 9:05:07 it is "45-", then the year, then "957.txt".
            Dim pth As String = Application.StartupPath & filepathspretor & "Logfile" & filepathspretor & System.DateTime.Today.DayOfYear.ToString() & "-" & System.DateTime.Today.Year.ToString() & System.DateTime.Now.Hour.ToString() & System.DateTime.Now.Minute.ToString() & System.DateTime.Now.Second.ToString() & ".txt"
            Dim sw As System.IO.StreamWriter
            ' MsgBox(pth)
            sw = New System.IO.StreamWriter(changepath.pathchnage(pth), False)

            sw.WriteLine(Empcode & "::" & err & "::" & Now & vbNewLine)
            sw.Close()
        Catch ex As Exception
            MsgBox("createLogFile" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns a reason text when the story cannot be taken, or "" when it can. A row in
    ''' archivecurtab wins first and names the employee holding it. Otherwise the story's
    ''' archivestorycode for the given version is checked for a storyinfo row whose storydate lies
    ''' in the current Get_Current_DateTime window. An empty storycode leaves retstr unset, so
    ''' Nothing is returned, as it is when an error is caught.
    ''' </summary>
    Public Function getArchiveCurTab_Info(ByVal storycode As String, ByVal version As String)
        Dim str_query As String
        Dim retstr As String
        Dim dst As New DataSet
        Dim empname As String
        Dim frmdate As String
        Dim todate As String
        Try

            If storycode <> "" Then
                str_query = "select isnull(empname,'') as empname from archivecurtab where storycode ='" & Replace(storycode, "'", "''") & "'"

                str_query = convertquery.changequery(str_query)
                dst = conn.getqueryresult(str_query)
                If dst.Tables(0).Rows.Count > 0 Then
                    empname = dst.Tables(0).Rows(0).Item("empname").ToString
                    retstr = "This story is already pulled by " & empname
                Else
                    retstr = ""
                    ' Passing 0 and then 1 gives the start and the end of one day-long window that
                    ' shifts at the hour definetime1.
                    frmdate = Get_Current_DateTime(definetime1, 0)
                    todate = Get_Current_DateTime(definetime1, 1)
                    str_query = "select storycode from storyinfo where storycode=(select archivestorycode from storyinfo where storycode='" & Replace(storycode, "'", "''") & "' and version='" & Replace(version, "'", "''") & "') and storydate between '" & frmdate & "' and '" & todate & "'"

                    str_query = convertquery.changequery(str_query)
                    dst = conn.getqueryresult(str_query)
                    If dst.Tables(0).Rows.Count > 0 Then
                        retstr = "This story is already Reassigned "

                    Else
                        retstr = ""
                    End If
                End If

            End If
            Return retstr
        Catch ex As Exception
            MsgBox("functionclass_getArchiveTab_Info" & ex.Message)
            getfunction.createLogFile("functionclass_getArchiveTab_Info :" & ex.Message)

        End Try
    End Function

    ''' <summary>
    ''' Picks the day at the edge of a day-long window that changes over at hour Relese_time: before
    ''' that hour the window belongs to the previous day. Taking Relese_time 6, at 03:00 dayss 0
    ''' gives yesterday and dayss 1 gives today; at 10:00 they give today and tomorrow. The date is
    ''' formatted with dformat1 followed by definetime.
    ''' </summary>
    Function Get_Current_DateTime(ByVal Relese_time As Int32, ByVal dayss As Int32)
        Dim frmdate As String
        Dim retdatetime1 As DateTime
        If Hour(TimeOfDay) < Relese_time Then
            retdatetime1 = DateTime.Today.AddDays(-1 + dayss)
            frmdate = Format(retdatetime1, dformat1 & definetime)
        Else
            retdatetime1 = DateTime.Today.AddDays(dayss)
            frmdate = Format(retdatetime1, dformat1 & definetime)
        End If
        Return (frmdate)
    End Function

    ''' <summary>
    ''' Looks up the employee by code and returns the deskcode of the first matching row whatever
    ''' requ_field holds. An unknown code returns Nothing.
    ''' </summary>
    Public Function getEmployeeInfo(ByVal employeecode As String, ByVal requ_field As String)
        Dim sql As String
        Dim ds As New DataSet
        Dim retstring As String
        Try
            sql = "Select (firstname + ' ' + middlename + ' ' + lastname) as fullname, centercode,deskcode,groupcode,displayname,publicationcode from employee where employeecode='" & Replace(employeecode, "'", "''") & "'"

            sql = convertquery.changequery(sql)
            ds = conn.getqueryresult(sql)
            If ds.Tables(0).Rows.Count > 0 Then
                If requ_field = "fullname" Then

                ElseIf requ_field = "centercode" Then

                ElseIf requ_field = "" Then

                ElseIf requ_field = "" Then

                End If
                retstring = ds.Tables(0).Rows(0).Item("deskcode").ToString
            End If
            Return retstring
        Catch ex As Exception
            MsgBox("functionclass_getdeskcode" & ex.Message)

            getfunction.createLogFile("functionclass_getdeskcode :" & ex.Message)
        End Try
        ds.Dispose()
    End Function


    ''' <summary>
    ''' Shows the picture in grid row rowindex on Deskinchargeform: takes its file path from cell 8,
    ''' finds the photoinfo row within the form's date pickers, loads a preview and fills the detail
    ''' text boxes. The preview folder depends on the Status returned by the database function
    ''' getphotohead. ATTACHED or SCANNED selects PROCESSEDIMAGE, ASSIGNED selects
    ''' SEMIPROCESSEDIMAGE, and any other status selects PICTURES\LARGE. In every case the extension
    ''' becomes .JPG.
    ''' </summary>
    Public Function fillPictureDetails(ByVal rowindex As Integer)
        Dim strFromdate As String = (Deskinchargeform.DTPpicturefromdate.Value.ToString("yyyy/MM/dd") & definetime)
        Dim strTodate As String = (Deskinchargeform.DTPpicturetodate.Value.ToString("yyyy/MM/dd") & definetime)
        Dim sql1 As String
        Dim dst As New DataSet
        Dim Pictur_extenio As String
        Dim txtpconame As String
        Try

            Dim filepaths As String = Deskinchargeform.DataGridViewPicture.Rows(rowindex).Cells(8).Value
            sql1 = "Select Filepath,isnull(caption,''),Source,Sourcecode,isnull(city,'') as City,isnull(province_state,'') as Province_State,isnull(country_name,'') as Country_Name,isnull(copyright,'') as Copyright,isnull(personality,'') as Personality,getphotohead(filepath,'" & strFromdate & "','" & strTodate & "','" & Replace(usercentercode, "'", "''") & "') as Status,photographer from photoinfo where  photodate>='" & strFromdate & "' and photodate<='" & strTodate & "' and filepath = '" & Replace(filepaths, "'", "''") & "'"
            sql1 = convertquery.changequery(sql1)
            dst.Dispose()
            dst = Nothing
            dst = conn.getqueryresult(sql1)
            If (dst.Tables(0).Rows.Count > 0) Then

                ' The path is upper-cased first so that the replacements of "CENTERSTORIES" and of
                ' the extension match however the path was stored.
                txtpconame = UCase(dst.Tables(0).Rows(0).Item("filepath")).ToString()
                Pictur_extenio = Path.GetExtension(txtpconame)

                If dst.Tables(0).Rows(0).Item("status").ToString.ToUpper = "ATTACHED" Or dst.Tables(0).Rows(0).Item("status").ToString.ToUpper = "SCANNED" Then
                    ' For example "...\CENTERSTORIES\A.TIF" with status SCANNED becomes
                    ' "...\PROCESSEDIMAGE\A.JPG".
                    txtpconame = txtpconame.Replace("CENTERSTORIES", "PROCESSEDIMAGE").Replace(Pictur_extenio, ".JPG")
                ElseIf dst.Tables(0).Rows(0).Item("status").ToString.ToUpper = "ASSIGNED" Then
                    txtpconame = txtpconame.Replace("CENTERSTORIES", "SEMIPROCESSEDIMAGE").Replace(Pictur_extenio, ".JPG")
                Else
                    txtpconame = txtpconame.Replace("CENTERSTORIES", "PICTURES\LARGE").Replace(Pictur_extenio, ".JPG")


                End If
                ' Tag keeps the path without the server name, while the load uses the path passed
                ' through Add_ServerName and pathchnage.
                Deskinchargeform.pbxPreview.Tag = txtpconame
                ' With WaitOnLoad False, LoadAsync returns at once and the image is loaded in the
                ' background, so the form stays responsive.
                Deskinchargeform.pbxPreview.WaitOnLoad = False
                Deskinchargeform.pbxPreview.LoadAsync(changepath.pathchnage(changepath.Add_ServerName(txtpconame)))
                If dst.Tables(0).Rows.Count > 0 Then
                    ' Column 1 is the unaliased isnull(caption,'') and column 10, used below, is
                    ' photographer, so these two are read by position.
                    Deskinchargeform.txtcaption.Text = dst.Tables(0).Rows(0).Item(1).ToString
                    Deskinchargeform.txtcity.Text = dst.Tables(0).Rows(0).Item("city").ToString
                    Deskinchargeform.txtcountry.Text = dst.Tables(0).Rows(0).Item("country_name").ToString
                    Deskinchargeform.txtcopyright.Text = dst.Tables(0).Rows(0).Item("copyright").ToString
                    Deskinchargeform.txtpersonality.Text = dst.Tables(0).Rows(0).Item("personality").ToString
                    Dim filestring() As String = dst.Tables(0).Rows(0).Item("filepath").ToString.Split("\")
                    ' The file name is the last backslash-separated segment of the stored path, in
                    ' its original case rather than upper case.
                    Deskinchargeform.txtfilename.Text = filestring(UBound(filestring))
                    Deskinchargeform.txtphotographer.Text = dst.Tables(0).Rows(0).Item(10).ToString
                End If

            End If
        Catch ex As Exception
            MsgBox("functionclass_fillPictureDetails :" & ex.Message)
            getfunction.createLogFile("functionclass_fillPictureDetails :" & ex.Message)
        End Try


    End Function
    ''' <summary>
    ''' Returns the start of a working day that begins at 04:00. From 05:00 onwards it is today at
    ''' 04:00; from midnight to 04:59 it is yesterday at 04:00, so at 04:30 the window still starts
    ''' the day before.
    ''' </summary>
    Public Function fromdate()
        Dim strFromdate As String
        Try
            If Hour(Now) > 4 Then
                strFromdate = Date.Today.ToString("yyyy/MM/dd 04:00:00")
            Else
                strFromdate = Date.Today.AddDays(-1).ToString("yyyy/MM/dd 04:00:00")
            End If
            Return strFromdate
        Catch ex As Exception
            MsgBox("functionclass_fromdate :" & ex.Message)
            getfunction.createLogFile("functionclass_fromdate :" & ex.Message)

        End Try
    End Function
    ''' <summary>
    ''' Returns the end of the window that fromdate starts, always 24 hours later. At 10:00 the
    ''' window runs from today 04:00 to tomorrow 04:00; at 02:00 it runs from yesterday 04:00 to
    ''' today 04:00.
    ''' </summary>
    Public Function dateend()
        Dim strTodate As String
        Try
            If Hour(Now) > 4 Then
                strTodate = Date.Today.AddDays(1).ToString("yyyy/MM/dd 04:00:00")
            Else
                strTodate = Date.Today.ToString("yyyy/MM/dd 04:00:00")
            End If
            Return strTodate
        Catch ex As Exception
            MsgBox("functionclass_dateend :" & ex.Message)
            getfunction.createLogFile("functionclass_dateend :" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Undoes today's use of a picture. If storypictures links the path to a story since fromdate,
    ''' that story's storyinfo rows dated in the window and all of its approvedstory and
    ''' storypageassignmentdetails rows are deleted, and the photoinfo flags toscanner and scanned
    ''' are reset to '0'. If no story is linked, only toscanner is reset. In both cases the
    ''' storypictures rows for the path are then deleted. The function returns False.
    ''' </summary>
    Public Function picturePullBack(ByVal picturepath As String)
        Dim sql As String
        Dim dst As New DataSet
        Dim storyCo As String
        Dim stryVer As String
        Dim strFromdate As String = fromdate()
        Dim strTodate As String = dateend()
        Try
            ' Every statement below matches the CENTERSTORIES form of the path.
            picturepath = Replace(picturepath, "SEMIPROCESSEDIMAGE", "CENTERSTORIES")

            sql = "select storycode,version from storypictures where path='" & Replace(Replace(picturepath, "SEMIPROCESSEDIMAGE", "CENTERSTORIES"), "'", "''") & "' and currentdate>='" & strFromdate & "'"
            sql = convertquery.changequery(sql)
            dst = conn.getqueryresult(sql)
            If (dst.Tables(0).Rows.Count > 0) Then
                storyCo = dst.Tables(0).Rows(0).Item(0).ToString()
                stryVer = dst.Tables(0).Rows(0).Item(1).ToString()
            End If
            dst.Dispose()
            ' With no matching row storyCo stays Nothing, which VB compares as equal to "", so
            ' that case falls through to the Else branch.
            If (storyCo <> "") Then
                ' Only storyinfo is limited to the window; the approvedstory and page-assignment
                ' deletes remove every row for the story code.
                sql = "delete from storyinfo where storycode='" & Replace(storyCo, "'", "''") & "' and storydate>='" & strFromdate & "' and storydate<'" & strTodate & "'"
                conn.executenonquery1(sql)
                sql = "delete from approvedstory where storycode='" & Replace(storyCo, "'", "''") & "'"
                conn.executenonquery1(sql)
                sql = "delete from storypageassignmentdetails where storycode='" & Replace(storyCo, "'", "''") & "'"
                conn.executenonquery1(sql)
                ' The photodate bounds here are strict on both sides, whereas the storyinfo delete
                ' includes the start of the window.
                sql = "update photoinfo set toscanner='0',scanned='0' where filepath='" & Replace(picturepath, "'", "''") & "'and photodate>'" & strFromdate & "' and photodate<'" & strTodate & "'"
                conn.executenonquery1(sql)

            Else
                sql = "update photoinfo set toscanner='0' where filepath='" & Replace(picturepath, "'", "''") & "'and photodate>'" & strFromdate & "' and photodate<'" & strTodate & "'"
                conn.executenonquery1(sql)

            End If
            ' Like the lookup, this delete matches the CENTERSTORIES form of the path.
            sql = "delete from storypictures where path='" & Replace(picturepath, "'", "''") & "' and currentdate>='" & strFromdate & "'"
            conn.executenonquery1(sql)

            Return False
        Catch ex As Exception
            MsgBox("functionclass_picturePullBack :" & ex.Message)
            getfunction.createLogFile("functionclass_picturePullBack :" & ex.Message)

        End Try
    End Function

    ''' <summary>
    ''' Detaches a picture from its story instead of pulling it back. It uses the same lookup and
    ''' the same three story deletes as picturePullBack, but leaves photoinfo unchanged and keeps
    ''' the storypictures row, clearing only its storycode. When no story is linked nothing is
    ''' changed. The function returns False.
    ''' </summary>
    Public Function pictureRelease(ByVal picturepath As String)
        Dim sql As String
        Dim dst As New DataSet
        Dim storyCo As String
        Dim stryVer As String
        Dim strFromdate As String = fromdate()
        Dim strTodate As String = dateend()
        Try
            ' Every statement below matches the CENTERSTORIES form of the path.
            picturepath = Replace(picturepath, "SEMIPROCESSEDIMAGE", "CENTERSTORIES")
            sql = "select storycode,version from storypictures where path='" & Replace(Replace(picturepath, "SEMIPROCESSEDIMAGE", "CENTERSTORIES"), "'", "''") & "' and currentdate>='" & strFromdate & "'"
            sql = convertquery.changequery(sql)
            dst = conn.getqueryresult(sql)
            If (dst.Tables(0).Rows.Count > 0) Then
                storyCo = dst.Tables(0).Rows(0).Item(0).ToString()
                stryVer = dst.Tables(0).Rows(0).Item(1).ToString()
            End If
            dst.Dispose()
            If (storyCo <> "") Then
                sql = "delete from storyinfo where storycode='" & Replace(storyCo, "'", "''") & "' and storydate>='" & strFromdate & "' and storydate<'" & strTodate & "'"
                conn.executenonquery1(sql)
                sql = "delete from approvedstory where storycode='" & Replace(storyCo, "'", "''") & "'"
                conn.executenonquery1(sql)
                sql = "delete from storypageassignmentdetails where storycode='" & Replace(storyCo, "'", "''") & "'"
                conn.executenonquery1(sql)
                ' The update uses executenonquery2, unlike the deletes above, which use
                ' executenonquery1.
                sql = "update storypictures set storycode='' where path='" & Replace(picturepath, "'", "''") & "' and currentdate>='" & strFromdate & "'"
                conn.executenonquery2(sql)
            End If
            Return False
        Catch ex As Exception
            MsgBox("functionclass_pictureRelease :" & ex.Message)
            getfunction.createLogFile("functionclass_pictureRelease :" & ex.Message)

        End Try
    End Function
End Class
