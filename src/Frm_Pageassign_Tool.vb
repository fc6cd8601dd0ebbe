''' <summary>
''' Attaches each picture listed in the shared pageassignpath string to a chosen edition and page,
''' creating a new story for every picture. Choosing an edition fills the page-number list. The OK
''' handler then takes each picture entry in turn: it looks up the caption, creates the story,
''' writes the approved-story row, assigns the page, and records and copies the picture files, in
''' that order. Form fields pass per-picture state (pagePic, picstatus, caption, version) from the
''' loop to the helpers, and the load handler fixes the datestart/dateend window that the photoinfo
''' queries use.
''' </summary>
Public Class Frm_Pageassign_Tool
    Dim query As String
    Dim pagePicPath() As String
    Dim pagePic As String
    Dim picstatus As String
    Dim dss As New DataSet
    Dim version As String
    Dim datestart As String
    Dim dateend As String
    Dim caption As String
    Private Sub Btn_pageassign_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_pageassign_cancel.Click
        ' Clears pageassignflag before closing, as the successful OK path also does; the
        ' PictureBox2 close path does not clear it.
        pageassignflag = False
        Me.Close()

    End Sub

    ''' <summary>
    ''' Lists only the pages of the chosen edition whose cperson is the current Empcode, with no
    ''' repeated page numbers. The list is cleared first so that switching editions does not pile up
    ''' old pages.
    ''' </summary>
    Private Sub Cmb_page_edition_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmb_page_edition.SelectedIndexChanged
        Try
            Dim edition As String
            edition = Me.Cmb_page_edition.SelectedItem
            Cmb_page_no.Items.Clear()
            query = "select distinct pageno from quarkcomposingright where edutitle='" & Replace(edition, "'", "''") & "' and cperson='" & Empcode & "'"
            ' Every query on this form that reads through convertquery.changequery is passed
            ' through it before running; the Centers and delete/insert queries below are run
            ' without it.
            query = convertquery.changequery(query)
            dss = conn.getqueryresult(query)
            If dss.Tables(0).Rows.Count > 0 Then
                For i = 0 To dss.Tables(0).Rows.Count - 1
                    Cmb_page_no.Items.Add(dss.Tables(0).Rows(i).ItemArray(0))
                Next
            End If
        Catch ex As Exception
            MsgBox("Frm_Pageassign_Cmb_page_edition_SelectedIndexChanged:" + ex.Message)
            getfunction.createLogFile("Frm_Pageassign_Tool_Cmb_page_edition_SelectedIndexChanged :" + ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Needs both combos filled. pageassignpath holds entries separated by "®", each shaped
    ''' "path~status". For example "a.jpg~Scanned®b.jpg~New®" splits into three pieces, and the
    ''' trailing empty piece is skipped.
    ''' </summary>
    Private Sub Btn_pageassign_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_pageassign_ok.Click
        Try
            Dim storycode As String
            If Cmb_page_edition.Text = "" Or Cmb_page_no.Text = "" Then
                MsgBox("for page assignment an edition and a page no is must", MsgBoxStyle.Exclamation, "Galvevo")
                Exit Sub
            Else
                Dim pageAssign As String()
                pagePicPath = pageassignpath.Split("®")
                For i = 0 To UBound(pagePicPath)
                    If pagePicPath(i) = "" Then
                        Continue For
                    Else
                        pageAssign = pagePicPath(i).Split("~")
                        pagePic = pageAssign(0)
                        ' An entry without "~" makes this index throw. The catch below then stops
                        ' all remaining entries and skips the success message.
                        picstatus = pageAssign(1)
                        ' The caption comes from the photoinfo row for this file within the
                        ' current 4 a.m. to 4 a.m. window (bounds inclusive). With no match the
                        ' caption is empty, and the helpers still run.
                        query = "Select caption from photoinfo where filepath='" + Replace(pagePic, "'", "''") + "'and photodate>='" + datestart + "' and photodate<='" + dateend + "'"
                        query = convertquery.changequery(query)
                        dss = conn.getqueryresult(query)
                        If dss.Tables(0).Rows.Count > 0 Then
                            caption = dss.Tables(0).Rows(0)(0).ToString
                        Else
                            caption = ""
                        End If
                        storycode = entryStoryInfo_Page()
                        ' entryStoryInfo_Page returns Nothing when it fails. Leaving here keeps
                        ' the form open with no message, but pictures already handled in earlier
                        ' passes stay recorded.
                        If String.IsNullOrEmpty(storycode) Then Exit Sub
                        ' entryPageAssignmentDetails_Page rethrows, so a failed page lookup ends
                        ' the whole loop. The other two helpers only report their errors, and
                        ' processing continues.
                        entryApprovedStory_Page(storycode)
                        entryPageAssignmentDetails_Page(storycode)
                        pic_SendToScanner(storycode)
                    End If
                Next
            End If
            ' Also reached when every entry was empty, so nothing was attached.
            MsgBox("Picture Attached Sucessfully", MsgBoxStyle.Exclamation, "Galvevo")
            frmImage.fillpictures("")
            pageassignflag = False
            Me.Close()
        Catch ex As Exception
            MsgBox("Frm_Pageassign_Btn_pageassign_ok_Click:" + ex.Message)
            getfunction.createLogFile("Frm_Pageassign_Tool_Btn_pageassign_ok_Click :" + ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Takes the center's StoryCount, adds one, and builds the code "C-center-count" followed by
    ''' the current millisecond. For example, center 5 with count 41 at millisecond 237 gives
    ''' "C-5-42237". With no Centers row the count stays 0, giving "C-5-0237". The new count is
    ''' written back before the StoryInfo insert. On any exception the function returns Nothing.
    ''' </summary>
    Private Function entryStoryInfo_Page() As String
        Dim StoryCount As Double
        Dim stcode, styfilename As String
        Dim temp As New DataSet
        Try
            query = "Select StoryCount from Centers where CenterCode=" & usercentercode
            dss = conn.getqueryresult(query)
            If dss.Tables(0).Rows.Count > 0 Then
                StoryCount = dss.Tables(0).Rows(0)("StoryCount")
                StoryCount = StoryCount + 1
            End If
            dss.Dispose()
            stcode = "C-" & usercentercode & "-" & StoryCount & Now.Millisecond
            query = "update centers set storycount='" & StoryCount & "' where centercode='" & usercentercode & "'"
            conn.executenonquery1(query)
            ' The shared version field is set to "1" here. entryApprovedStory_Page and
            ' pic_SendToScanner read it later.
            version = 1
            temp.Dispose()
            ' The word count splits the trimmed caption on single spaces. An empty caption still
            ' counts as one word, and each run of extra spaces adds an empty element.
            Dim words As String() = Split(Trim(caption), " ")
            styfilename = Savestyfile(stcode, Empcode, caption, caption, 1, 2, Empcode, words.Length, caption.Length, Date.Today.ToString("yyyy/MM/dd"), "CENTER", "", "0", "0")
            styfilename = Replace(styfilename, "'", "''")
            query = "Insert into StoryInfo(StoryCode,Version,Heading,Comments,source,Status,AUTHOR,OWNER,Priority,sourcecode,styfile,NewStory,FilePath,Assigned,STORY,LanguageCode,DeskCode,textfile,COLS,tdate,Publicationcode,centercode) values("
            query = query + "'" & stcode & "','" & version & "',N'" & Replace(Trim(caption), "'", "''") & "', 'PICTURE ONLY','Center','Approved',"
            query = query + "'" & Empcode & "','" & Empcode & "','','" & usercentercode & "',N'" & styfilename & "','Y','','Y',N'" & Replace(Trim(caption), "'", "''") & "','2',"
            query = query + "'" & userdeskcode & "','A','2','" & Date.Today.ToString("yyyy/MM/dd") & "','" & publicationcode & "','" & usercentercode & "')"
            conn.executenonquery1(query)
            Return stcode
        Catch ex As Exception
            MsgBox("Frm_Pageassign_Tool_entryStoryInfo_Page :" + ex.Message)
            getfunction.createLogFile("Frm_Pageassign_Tool_entryStoryInfo_Page :" + ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Deletes any existing approvedstory row for this code before inserting, so only one row
    ''' remains per story. Only the file name of pagePic is stored. The shared SubmitionDate is set
    ''' to the current date and time first.
    ''' </summary>
    Private Function entryApprovedStory_Page(ByVal storycode As String)
        Try
            Dim filename As String
            SubmitionDate = Date.Today.ToString("yyyy/MM/dd") + " " + Now.ToString("HH:mm:ss")
            query = "select * from approvedstory where Storycode='" & storycode & "'"
            dss = conn.getqueryresult(query)
            If dss.Tables(0).Rows.Count > 0 Then
                query = "delete from approvedstory where Storycode='" & storycode & "'"
                conn.executenonquery1(query)
            End If
            dss.Dispose()
            filename = System.IO.Path.GetFileName(pagePic)
            query = "Insert into ApprovedStory(Author,FileName,Heading,TDate,AssignedBy,StoryCode,Version,DeskCode) values('" & Empcode & "','" & Replace(filename, "'", "''") & "',N'" & Replace(Trim(caption), "'", "''") & "','" & SubmitionDate & "','" & Trim(Empcode) & "','" & Trim(storycode) & "'," & version & "," & deskcod & ")"
            conn.executenonquery1(query)

        Catch ex As Exception
            MsgBox("Frm_Pageassign_Tool_entryApprovedStory_Page :" + ex.Message)
            getfunction.createLogFile("Frm_Pageassign_Tool_entryApprovedStory_Page :" + ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Resolves the edition combo's description to its editioncode. No matching row, or page text
    ''' that is not an integer, throws. The error is logged and rethrown to the OK handler.
    ''' </summary>
    Private Function entryPageAssignmentDetails_Page(ByVal storycode As String)
        Try
            Dim editioncode As Integer
            query = " select editioncode from editions where description='" & Replace(Cmb_page_edition.Text, "'", "''") & "'"
            dss = conn.getqueryresult(query)
            editioncode = Integer.Parse(dss.Tables(0).Rows(0)(0).ToString)
            dss.Dispose()
            Call insquark(storycode, version, editioncode, "Low", Integer.Parse(Cmb_page_no.Text), "", "")
        Catch ex As Exception
            MsgBox("Frm_Pageassign_Tool_entryPageAssignmentDetails_Page :" + ex.Message)
            getfunction.createLogFile("Frm_Pageassign_Tool_entryPageAssignmentDetails_Page :" + ex.Message)
            Throw
        End Try

    End Function
    ''' <summary>
    ''' A status containing "scanned" (any case) updates the existing StoryPictures row for this
    ''' path and also marks photoinfo as scanned. Any other status inserts a new StoryPictures row.
    ''' For example, "\\S\CENTERSTORIES\a.jpg" gets the process path "\\S\PROCESSEDIMAGE\a.tif".
    ''' Every "jpg" in the path is replaced, matching case. Unlike the caption lookup, the photoinfo
    ''' updates use strict bounds on the date window.
    ''' </summary>
    Public Function pic_SendToScanner(ByVal storycode As String)
        Dim temppath As String
        Dim qrystory As String
        Dim logmessage As String
        Dim Newpath As String
        Try
            If picstatus.ToLower().IndexOf("scanned") >= 0 Then
                qrystory = "update StoryPictures set storycode='" & storycode & "',position='CAPTION',processimagepath='" & Replace(Replace(Replace(pagePic, "CENTERSTORIES", "PROCESSEDIMAGE"), "jpg", "tif"), "'", "''") & "',ImageCaption=N'" & Replace(Trim(caption), "'", "''") & "',caption=N'" & Replace(Trim(caption), "'", "''") & "',scan='1',version='" & version & "' where path='" & Replace(pagePic, "'", "''") & "'"
                query = "update photoinfo set TOSCANNER='1',scanned='1',employeecode='" & Empcode & "' where filepath='" & Replace(pagePic, "'", "''") & "' and photodate>'" & datestart & "' and photodate<'" & dateend & "'"
            Else
                qrystory = "insert into StoryPictures(MergePicture,path,no,version,storycode,SemiImagePath,DATE_CREATED,Col,DeskCode,IsColor,ImageCaption,caption) values ('N','" + _
                                           Replace(pagePic, "'", "''") + "',0,'" + version + "','" + storycode + "',N'" + Replace(Replace(pagePic, "CENTERSTORIES", "SEMIPROCESSEDIMAGE"), "'", "''") + "','" + _
                                           Format(Now, "HH:mm:ss") + "','2','" + deskcod + " ','Y',N'" + Replace(Trim(caption), "'", "''") + "','" + Replace(Trim(caption), "'", "''") + "')"
                query = "update photoinfo set TOSCANNER='1',employeecode='" & Empcode & "' where filepath='" & Replace(pagePic, "'", "''") & "' and photodate>'" & datestart & "' and photodate<'" & dateend & "'"
            End If
            ' The photo log is written before either query runs, so it is recorded even if the
            ' queries then fail.
            logmessage = "->Image attached to pageno:" + Cmb_page_no.Text + " by:" + EmployeeName + " at:" + Date.Now.ToLongTimeString
            getfunction.photolog(pagePic, logmessage)
            conn.executenonquery1(qrystory)
            conn.executenonquery1(query)
            ' The semi-processed copy's path is the picture path with CENTERSTORIES replaced by
            ' SEMIPROCESSEDIMAGE.
            temppath = changepath.pathchnage(Replace(pagePic, "CENTERSTORIES", "SEMIPROCESSEDIMAGE"))
            ' The semi-processed and processed image roots each get a folder named after today's
            ' date as six digits (day, month, two-digit year), created if missing.
            Newpath = changepath.Add_ServerName(Semiprocessed_Image_Path) & filepathspretor & Date.Today.ToString("ddMMyy")
            If Not System.IO.Directory.Exists(changepath.pathchnage(Newpath)) Then
                System.IO.Directory.CreateDirectory(changepath.pathchnage(changepath.Add_ServerName(Semiprocessed_Image_Path) & filepathspretor & Date.Today.ToString("ddMMyy")))
            End If
            Newpath = changepath.Add_ServerName(Processed_Image_path) & filepathspretor & Date.Today.ToString("ddMMyy")
            If Not System.IO.Directory.Exists(changepath.pathchnage(Newpath)) Then
                System.IO.Directory.CreateDirectory(changepath.pathchnage(changepath.Add_ServerName(Processed_Image_path) & filepathspretor & Date.Today.ToString("ddMMyy")))
            End If
            ' Any old semi-processed copy is removed before the LARGE picture is copied over it.
            If System.IO.File.Exists(changepath.Add_ServerName(temppath)) Then
                System.IO.File.Delete(changepath.Add_ServerName(temppath))
            End If
            System.IO.File.Copy(changepath.pathchnage(changepath.Add_ServerName(Replace(pagePic, "CENTERSTORIES", "PICTURES\LARGE"))), changepath.pathchnage(changepath.Add_ServerName(temppath)), True)
            ' The processed copy keeps the original file name and extension. It is made only when
            ' a story code was passed.
            If Not storycode = "" Then
                System.IO.File.Copy(changepath.pathchnage(changepath.Add_ServerName(Replace(pagePic, "CENTERSTORIES", "PICTURES\LARGE"))), changepath.pathchnage(changepath.Add_ServerName(Replace(pagePic, "CENTERSTORIES", "PROCESSEDIMAGE"))), True)
            End If
        Catch ex As Exception
            MsgBox("Frm_Pageassign_Tool_pic_SendToScanner :" + ex.Message)
            getfunction.createLogFile("Frm_Pageassign_Tool_pic_SendToScanner :" + ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Business days run from 4 a.m. to 4 a.m. At 10:00 the window is today 04:00 to tomorrow
    ''' 04:00. At 02:30 it is yesterday 04:00 to today 04:00.
    ''' </summary>
    Private Sub Frm_Pageassign_Tool_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If (Hour(Now()) >= 4) Then
                datestart = Date.Today.ToString("yyyy/MM/dd 04:00:00")
                dateend = Date.Today.AddDays(1).ToString("yyyy/MM/dd 04:00:00")
            ElseIf (Hour(Now()) < 4) Then

                dateend = Date.Today.ToString("yyyy/MM/dd 04:00:00")
                datestart = Date.Today.AddDays(-1).ToString("yyyy/MM/dd 04:00:00")

            End If
        Catch ex As Exception
            MsgBox("Frm_Pageassign_Tool_Load :" + ex.Message)
            getfunction.createLogFile("Frm_Pageassign_Tool_Load :" + ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Closes without clearing pageassignflag, unlike the cancel button.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Me.Close()
    End Sub
End Class
