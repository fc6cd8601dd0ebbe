' Turns an archived story into a new live story and assigns it. CreateNewStory_Archive reserves a
' number from the center's StoryCount and copies the old story's latest version into a version-1
' StoryInfo row. It duplicates the first picture through SaveModifyPictureAsNew, then re-points
' the new picture rows using the shared RealPhotoPath field. Category, subcategory and word count
' are copied next, followed by the StoryAssignment and StoryAssignmentDetails rows for the target
' user and one log line on both the old and new stories. getfontname returns a language's font as
' name~size text.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports System.IO
Imports System
Imports System.Web.Mail
Imports System.Drawing.Printing
Imports System.Data
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Net.Mail

Partial Public Class functionclass
    ''' <summary>
    ''' prty defaults to Low, and an empty string is treated the same way. On any exception the
    ''' function shows and logs it and returns Nothing. Rows written before the failure stay,
    ''' including the StoryCount increment.
    ''' </summary>
    Public Function CreateNewStory_Archive(ByVal oldstorycode As String, ByVal oldversion As Integer, ByVal To_deskcode As String, ByVal To_user As String, Optional ByVal prty As String = "Low")

        Try
            If prty = "" Then
                prty = "Low"
            End If
            Dim rs5 As New DataSet
            Dim rscentercode As String
            Dim rs1 As New DataSet
            Dim xv As String
            Dim oldseriescode, rs2, newseriescode, reporter, dateintended, slug, Referenceinfo, sourcecode As String
            Dim languagecode, no_of_story, newversion As Integer
            Dim newstorycode, heading, source, category, status, priority, os, cols As String
            Dim source1 As String
            ' Today at 04:00, formatted with dformat and stored as DateIntended.
            Dim storyentrydate As String = Format(Date.Today.AddHours(4), dformat)

            Dim sourceext As String
            Dim sourcecode1 As Integer
            Dim msgstory, story, oldviewversion, oid As String
            Dim sty As String
            Dim eg As String
            Dim dbstoryinfo As String
            Dim assignedby, stname As String
            Dim subcategory As String
            Dim viewversion As Integer
            Dim tstoryserial As Integer
            Dim del_date, str As String
            Dim newversion1 As Integer
            Dim querystr As String
            Dim desknm, desknm1 As String
            Dim creatingdeskcode As String
            Dim ds1, ds As DataSet
            Dim oldcat, newcat, newsubcat As String
            Dim rsw, rs As DataSet
            Dim fileextension As String
            Dim newwordcount, qr, ReporterName As String
            Dim check As String
            ' Reserves a number by reading StoryCount, adding one and writing it back, so 57
            ' becomes 58. With no Centers row the number stays 0 and 0 is written.
            rscentercode = "Select StoryCount from Centers where CenterCode=" & usercentercode
            rs5 = conn.getqueryresult(rscentercode)
            If rs5.Tables(0).Rows.Count > 0 Then
                newversion = rs5.Tables(0).Rows(0)("StoryCount")
                newversion = newversion + 1
            End If
            rs5.Dispose()
            rs5 = Nothing
            rscentercode = ""
            rscentercode = "UPdate Centers set StoryCount=" & newversion & " where CenterCode=" & usercentercode
            conn.executenonquery1(rscentercode)
            ' The code is C-center-publication-employee-count, with the current millisecond
            ' appended directly to the count. Center 3, publication 1, employee E7, count 58 and
            ' millisecond 412 give C-3-1-E7-58412.
            newstorycode = "C-" & usercentercode & "-" & publicationcode & "-" & Empcode & "-" & newversion & Date.Now.Millisecond
            rs2 = ""
            status = "New"
            newversion1 = 1
            ' Reads only the highest version of the old story. The SQL replaces a NULL source with
            ' Center and a NULL filepath with an empty string.
            check = "select heading,isnull(source,'Center') as source,isnull(filepath,'') as filepath,convert(varchar(5),isnull(sourcecode,'82')) as sourcecode,story,languagecode,styfile,no_of_story,author,cols from storyinfo where storycode='" & oldstorycode & "' and version=(select max(version) from storyinfo where storycode='" & oldstorycode & "')"
            check = convertquery.changequery(check)
            rs1 = conn.getqueryresult(check)
            If rs1.Tables(0).Rows.Count > 0 Then
                ' The copy's heading gets an -(A) suffix, and its source is set to Center whatever
                ' the old value was.
                heading = rs1.Tables(0).Rows(0)("heading").ToString & " -(A)"
                source = "Center"
                ' The old filepath is carried forward and stored upper-cased as FilePath.
                reporter = rs1.Tables(0).Rows(0)("filepath").ToString
                If Not IsDBNull(rs1.Tables(0).Rows(0)("sourcecode")) Then
                    sourcecode1 = usercentercode
                Else
                    If rs1.Tables(0).Rows(0)("source") = "Agency" Then
                        sourcecode1 = usercentercode
                    Else
                        sourcecode1 = rs1.Tables(0).Rows(0)("sourcecode").ToString
                    End If
                End If

                story = rs1.Tables(0).Rows(0)("Story").ToString
                cols = rs1.Tables(0).Rows(0)("cols").ToString
                sty = rs1.Tables(0).Rows(0)("styfile").ToString

                Dim ds11 As New DataSet
                ' The language code comes from a separate query on the same latest version and is
                ' converted to Integer.
                ds11 = conn.getqueryresult("select languagecode from storyinfo where storycode='" & oldstorycode & "' and version=(select max(version) from storyinfo where storycode='" & oldstorycode & "')")
                languagecode = ds11.Tables(0).Rows(0)("languagecode")
                ds11.Dispose()
                ds11 = Nothing
                If Not IsDBNull(rs1.Tables(0).Rows(0)("no_of_story")) Then
                    no_of_story = rs1.Tables(0).Rows(0)("no_of_story")
                Else
                    no_of_story = 0
                End If
                If IsDBNull(story) Then
                    story = ""
                End If
                If IsDBNull(sty) Then
                    sty = ""
                End If
                If IsDBNull(no_of_story) Then
                    no_of_story = ""
                End If
                If Not IsDBNull(rs1.Tables(0).Rows(0)("author").ToString) Then
                    ReporterName = rs1.Tables(0).Rows(0)("author").ToString
                Else
                    ReporterName = ""
                End If
                ' This is the source code that is kept. An Agency story takes the user's center
                ' code, and any other story keeps its stored sourcecode, which the SQL defaults
                ' when NULL.
                If Not IsDBNull(rs1.Tables(0).Rows(0)("sourcecode").ToString) Then

                    If rs1.Tables(0).Rows(0)("source").ToString = "Agency" Then
                        sourcecode1 = usercentercode
                    Else
                        sourcecode1 = rs1.Tables(0).Rows(0)("sourcecode").ToString
                    End If

                Else
                    sourcecode1 = usercentercode
                End If
            Else
                ' A missing story ends the function here. At that point only the StoryCount
                ' increment has been written.
                MsgBox("This story with storycode=" & oldstorycode & " can't be pull from archive", MsgBoxStyle.Critical, "Assign/Reassign")
                Exit Function
            End If
            rs1.Dispose()
            rs1 = Nothing
            msgstory = story
            check = ""
            ' The two inserts differ in whether no_of_story is supplied. Values map to columns by
            ' position, so both lists must stay aligned when a column changes. DeskCode receives
            ' the target desk with a trailing space, and StyFile an empty value that the update
            ' below replaces.
            If Trim(no_of_story) = "" Then

                check = "Insert into StoryInfo(StoryCode,Heading,Comments,Keywords,Source,Referenceinfo,status,Version,Multiplecenters,Published,Author,Owner,FilePath,DateIntended,Priority,SourceCode,storyDate,Story,LanguageCode,Assigned,DeskCode,DeskPriority,StyFile,slug,pickedby,cols,publicationcode,centercode) values ('" & newstorycode & "',N'" _
                 & Replace(heading, "'", "''") & "', ' ','" & Referenceinfo & "','" & source & "','" & category _
                 & "','" & status & "','" & newversion1 & "','" & oldseriescode & "',' ','" & Replace(ReporterName, "'", "''") _
                 & "','" & os & "','" & Replace(UCase(reporter), "'", "''") & "','" & storyentrydate & "','" _
                 & prty & "','" & sourcecode1 & "','" & Format(Now, dformat) & "' ,'" & story.Replace("'", "''") & "'," & languagecode & ",'Y','" & To_deskcode & " ','" & slug & "','',N'" & Replace(heading, "'", "''") & "','" & Empcode & "','" & Replace(cols, "'", "''") & "','" & publicationcode & "','" & usercentercode & "')"

            Else
                check = "Insert into StoryInfo(StoryCode,Heading,Comments,Keywords,Source,Referenceinfo,status,Version,Multiplecenters,Published,Author,Owner,FilePath,DateIntended,Priority,SourceCode,storyDate,Story,LanguageCode,Assigned,DeskCode,DeskPriority,StyFile,slug,no_of_story,pickedby,cols,publicationcode,centercode) values ('" & newstorycode & "',N'" _
                  & Replace(heading, "'", "''") & "', ' ','" & Referenceinfo & "','" & source & "','" & category _
                  & "','" & status & "','" & newversion1 & "','" & oldseriescode & "', '','" & Replace(ReporterName, "'", "''") _
                  & "','" & os & "','" & Replace(UCase(reporter), "'", "''") & "','" & storyentrydate & "','" _
                  & prty & "','" & sourcecode1 & "','" & Format(Now, dformat) & "' ,'" & story.Replace("'", "''") & "'," & languagecode & ",'Y','" & To_deskcode & " ','" & slug & "','',N'" & Replace(heading, "'", "''") & "','" & no_of_story & "','" & Empcode & "','" & Replace(cols, "'", "''") & "','" & publicationcode & "','" & usercentercode & "')"

            End If
            conn.executenonquery1(check)
            ' On MySQL, or when db_name is sql, story and styfile are rewritten as N-prefixed
            ' Unicode literals on the new version-1 row. Other databases keep the inserted values.
            If mysql = True Or db_name = "sql" Then

                check = "update storyinfo set story=N'" & Replace(msgstory, "'", "''") & "'"
                If Not IsDBNull(sty) Then
                    check = check & ",styfile=N'" & Replace(sty, "'", "''") & "'"
                Else
                    check = check & ",styfile=null"
                End If
                check = check & " where storycode='" & newstorycode & "' and version=" & newversion1
                conn.executenonquery1(check)
            Else

            End If
            Dim rs3 As New DataSet

            ' Only the first picture returned for the old story is copied.
            check = "select path from storypictures where storycode='" & oldstorycode & "'"
            rs3 = conn.getqueryresult(check)
            If rs3.Tables(0).Rows.Count > 0 Then
                ' SaveModifyPictureAsNew leaves the new processed path in RealPhotoPath. The first
                ' update then moves the storypictures row to col 2, the target desk and the new
                ' storycode. The second finds the photoinfo row by turning PROCESSEDIMAGE back
                ' into CENTERSTORIES.
                SaveModifyPictureAsNew(rs3.Tables(0).Rows(0)("path").ToString)
                check = "update  STORYPICTURES set col=2,deskcode='" & To_deskcode & "',storycode='" & newstorycode & "',parentdeskcode='" & To_deskcode & "' where processimagepath='" & RealPhotoPath & "'"
                conn.executenonquery1(check)
                check = "update photoinfo set deskcode='" & To_deskcode & "',parentdeskcode='" & To_deskcode & "' where filepath='" & Replace(UCase(RealPhotoPath), "PROCESSEDIMAGE", "CENTERSTORIES") & "'"
                conn.executenonquery1(check)
            End If
            rs3.Dispose()
            rs3 = Nothing
            ''''''assign category and subcategory from old to new
            check = "select category from STORYCATEGORIES where storycode='" & oldstorycode & "'"
            Dim rscategory As DataSet
            Dim rssub As DataSet
            rscategory = conn.getqueryresult(check)
            ' Category falls back in this order: the old story's first category, then gen when it
            ' has none. An empty stored category is replaced by the target desk's agencycategory
            ' filecode, or gen if that is missing too.
            If rscategory.Tables(0).Rows.Count > 0 Then
                oldcat = rscategory.Tables(0).Rows(0)("category")
            Else
                oldcat = "gen"
            End If
            rscategory.Dispose()
            rscategory = Nothing
            If oldcat = "" Then

                ' To_deskcode is concatenated unquoted, so it must be numeric here.
                check = "select filecode from agencycategory where deskcode=" & To_deskcode
                Dim rs100 As DataSet
                rs100 = conn.getqueryresult(check)
                If rs100.Tables(0).Rows.Count > 0 Then
                    oldcat = rs100.Tables(0).Rows(0)("filecode")
                Else
                    oldcat = "gen"
                End If
                rs100.Dispose()
                rs100 = Nothing
            End If


            check = "select subcategory from STORYSUBCATEGORIES where storycode='" & oldstorycode & "'"
            rssub = conn.getqueryresult(check)
            ' An empty subcategory means no STORYSUBCATEGORIES row is written below.
            If rssub.Tables(0).Rows.Count > 0 Then
                newsubcat = rssub.Tables(0).Rows(0)("subcategory")
            Else
                newsubcat = ""
            End If
            rssub.Dispose()
            rssub = Nothing
            rs = New DataSet
            querystr = "Select max(sno) from StoryAssignment"

            rs = conn.getqueryresult(querystr)
            ' The serial is max + 1, or 1 when StoryAssignment is empty or returns NULL.
            If rs.Tables(0).Rows.Count > 0 AndAlso Not IsDBNull(rs.Tables(0).Rows(0).ItemArray(0)) Then

                tstoryserial = rs.Tables(0).Rows(0).ItemArray(0) + 1
            Else
                tstoryserial = 1
            End If
            rs.Dispose()
            rs = Nothing

            ' gdata selects getdate(). Otherwise a to_date call over dd-MMM-yyyy text is used. The
            ' statement passes through convertquery.changequery either way.
            If gdata = True Then
                assignedby = "Insert into StoryAssignment(Sno,AssignedBy,AssignedDate,centercode) values(" & tstoryserial & ",'" & Empcode & "',getdate()," & usercentercode & ")"
            Else
                assignedby = "Insert into StoryAssignment(Sno,AssignedBy,AssignedDate,centercode) values(" & tstoryserial & ",'" & Empcode & "',to_date('" & Format(Now, "dd-MMM-yyyy HH:mm:ss") & "','dd-mon-yyyy hh24:mi:ss')," & usercentercode & ")"
            End If
            assignedby = convertquery.changequery(assignedby)
            conn.getqueryresult(assignedby)
            ' Due two hours from now, priority Low, against version 1 of the new code.
            eg = "Insert into StoryAssignmentdetails(Sno,AssignedTo,StoryCode,VersionCode,DueDate,InchargePriority) values (" & tstoryserial & ",'" & Trim(To_user) & "','" & Trim(newstorycode) & "',1,'" & Format(DateAdd("h", 2, Now), dformat) & "','Low')"
            conn.executenonquery1(eg)
            'for inserting word count
            Dim obj As New clsCommon
            ' The old story's word count is reused. A blank result becomes 01, which is inserted
            ' unquoted as the number 1.
            newwordcount = obj.getWordCount(oldstorycode)
            If newwordcount = "" Then
                newwordcount = "01"
            End If
            ' Deleting first keeps a single wordcount row for the new code.
            conn.executenonquery1("delete from wordcount where storycode='" & newstorycode & "'")
            conn.executenonquery1("insert into wordcount(Storycode,wordcount) values('" & newstorycode & "'," & newwordcount & ")")

            conn.executenonquery1("INSERT INTO STORYCATEGORIES(STORYCODE,VERSION,CATEGORY) VALUES('" & newstorycode & "'," & newversion1 & ",'" & oldcat & "')")
            ' Records which employee pulled the old story from the archive.
            conn.executenonquery1("insert into archivecurtab(storycode,empcode,empname) values('" & oldstorycode & "','" & Empcode & "','" & Replace(EmployeeName, "'", "''") & "')")
            If Not newsubcat.Trim = "" Then
                conn.executenonquery1("INSERT INTO STORYSUBCATEGORIES(STORYCODE,VERSION,SUBCATEGORY) VALUES('" & newstorycode & "'," & newversion1 & ",'" & newsubcat & "')")
            End If
            'end here

            '**********add log
            desknm = getdeskname(To_deskcode)


            Dim cr As New clsReadXML
            ' Looks up To_user's display name in allemployee.xml beside the executable. If it
            ' matches the current employee's name, ignoring case, the log says pulled; otherwise
            ' it says assigned to that person.
            desknm1 = cr.readXML(Application.StartupPath & filepathspretor & "allemployee.xml", "employeecode", "displayname", To_user)

            If desknm1.ToLower = EmployeeName.ToLower Then
                qr = "-> Story Pulled from Archive by " & EmployeeName & " in Desk " & desknm & " at " & Date.Now.ToLongTimeString & vbCrLf
            Else
                qr = "-> Story assigned from Archive by " & EmployeeName & " to " & desknm1 & " at " & Date.Now.ToLongTimeString & vbCrLf
            End If
            ' The same line is appended to both the new and the old story's log.
            Storylog(newstorycode, qr)
            Storylog(oldstorycode, qr)


        Catch ex As Exception
            MsgBox("functionclass_CreateNewStory_Archive" & ex.Message)
            getfunction.createLogFile("functionclass_CreateNewStory_Archive :" & ex.Message)
        End Try
    End Function


    ''' <summary>
    ''' Returns fontname~fontsize, for example &lt;name&gt;~12. With no matching language row,
    ''' reading Rows(0) throws, the catch reports it and the result is Nothing.
    ''' </summary>
    Public Function getfontname(ByVal languagecode As String)
        Dim rs As New DataSet
        Dim dbquery As String
        Try
            dbquery = "Select fontname,fontsize from language where languagecode='" & languagecode & "'"
            dbquery = convertquery.changequery(dbquery)
            rs = conn.getqueryresult(dbquery)
            If rs.Tables(0).Rows.Count > 0 Then
                Return rs.Tables(0).Rows(0)("fontname").ToString & "~" & rs.Tables(0).Rows(0)("fontsize").ToString
            Else
                Return rs.Tables(0).Rows(0)("fontname").ToString & "~" & rs.Tables(0).Rows(0)("fontsize").ToString
            End If

        Catch ex As Exception
            MsgBox("functionclass_getfontname" & ex.Message)
            getfunction.createLogFile("functionclass_getfontname :" & ex.Message)
        End Try
    End Function

End Class
