' Copies the latest version of an existing story into a new version-1 story for a target desk and
' records the transfer around it. It increments the center's story counter to build the new story
' code. It then reads the old story's heading, text, style file and metadata and inserts the new
' StoryInfo row; on SQL databases a second update writes the text. Next it copies the word count
' and the first picture, records the transfer and the pull against the old story, and tags the new
' story with the target desk's category. It can also create an assignment, and it adds the same
' log line to both stories. Shared values such as conn, usercentercode, publicationcode, Empcode,
' userdeskcode, gdata and dformat feed every query, and errors are shown and logged rather than
' rethrown.
Imports System.Data.OleDb
Imports System.IO
Imports System.Runtime.InteropServices



Partial Public Class functionclass

    ''' <summary>
    ''' There is no Return statement and the function name is never assigned, so callers always get
    ''' Nothing and cannot learn the new story code from the result. oldversion is only written to
    ''' storytransfer, and a non-blank assign triggers the assignment rows.
    ''' </summary>
    Function CreateNewStory_Wire(ByVal oldstorycode As String, ByVal oldversion As Integer, ByVal DeskCode As Integer, ByVal pickedby As String, Optional ByVal picad As Boolean = False, Optional ByVal Owner As String = "", Optional ByVal assign As String = "")
        Try
            Dim centerstorycount As Integer
            Dim Oldstoryinfo, newstorycode As String
            Dim query As String
            Dim dsvar As New DataSet
            Dim storyheading, goi As String
            Dim maxtransfer As Integer
            Dim storysource As String
            Dim storyinfostatus As String
            Dim sourcecode As Integer
            Dim storystoryslug As String
            Dim storystory As String
            Dim storytext As String
            Dim storyauthor As String
            Dim storystyfile As String
            Dim ds As DataSet
            Dim storylanguagecode As Integer
            Dim no_of_story As String
            Dim deskcat As String
            Dim MaxAssignSno As Integer
            Dim RevisedByDeskStr, RevisedToDeskStr As String
            Dim storyslugchange As String
            Dim referenceinfo, multiplecenters, deskpriority As String
            Dim version As Integer

            ' DateTime.Today is midnight, so goi is 04:00 of the current day in dformat. It
            ' becomes the new story's DateIntended.
            goi = Format(DateTime.Today.AddHours(4), dformat)

            query = ""
            query = "Select StoryCount from Centers where CenterCode=" & usercentercode
            dsvar = conn.getqueryresult(query)
            ' With no Centers row, centerstorycount stays 0 and the update below writes 0 back.
            If dsvar.Tables(0).Rows.Count > 0 Then
                centerstorycount = dsvar.Tables(0).Rows(0).Item("StoryCount")
                centerstorycount = centerstorycount + 1
            End If
            dsvar.Dispose()
            dsvar = Nothing

            query = ""
            ' The counter is saved before the old story is checked, so a failed transfer still
            ' consumes a number.
            query = "UPdate Centers set StoryCount=" & centerstorycount & " where CenterCode=" & usercentercode
            conn.executenonquery1(query)

            ' The millisecond is appended with no separator. Center 5, publication 2, employee E1,
            ' count 42 and millisecond 7 give "C-5-2-E1-427".
            newstorycode = "C-" & usercentercode & "-" & publicationcode & "-" & Empcode & "-" & centerstorycount & Now.Millisecond

            query = ""
            storyinfostatus = "New"
            version = 1

            'Need to query on storyinfo table first to bring source,slug,sourcecode,story and other details
            ' and proceed further to insert the data in the storyinfo table

            query = "select heading,isnull(source,'Center') as source,isnull(filepath,'') as filepath," + _
            "convert(varchar(5),isnull(sourcecode,'82')) as sourcecode,story,languagecode,styfile,no_of_story,author,isnull(Wire_Id,'') as wire_id" + _
            " from storyinfo where storycode='" + Replace(oldstorycode, "'", "''") + "' and version=(select max(version) from storyinfo where storycode='" + Replace(oldstorycode, "'", "''") + "')"
            ' Only the highest version of the old story is read. In SQL, a null source becomes
            ' '82' and a null file path becomes an empty string.
            query = convertquery.changequery(query)
            dsvar = conn.getqueryresult(query)
            If dsvar.Tables(0).Rows.Count > 0 Then
                ' For example, the heading "Budget" becomes "Budget - (A)", which marks the copy.
                ' The same text also fills the slug column.
                storyheading = dsvar.Tables(0).Rows(0).Item("heading").ToString + " - (A)"

                ' The source is always "Agency", whatever the old story's source was.
                storysource = "Agency"
                storystoryslug = dsvar.Tables(0).Rows(0).Item("filepath").ToString

                If Not IsDBNull(dsvar.Tables(0).Rows(0).Item("sourcecode")) Then
                    sourcecode = dsvar.Tables(0).Rows(0).Item("sourcecode")
                Else
                    sourcecode = usercentercode
                End If
                ' Oldstoryinfo holds the old story code and is written to the new row's Wire_Id,
                ' which links the copy to its source.
                Oldstoryinfo = oldstorycode

                If Not IsDBNull(dsvar.Tables(0).Rows(0).Item("Story")) Then
                    storystory = dsvar.Tables(0).Rows(0).Item("Story").ToString
                Else : storystory = ""
                End If
                If Not IsDBNull(dsvar.Tables(0).Rows(0).Item("styfile")) Then
                    storystyfile = dsvar.Tables(0).Rows(0).Item("styfile").ToString
                Else : storystyfile = ""
                End If

                ds = New DataSet
                ' A second query reads the language code from the same latest-version row. Rows(0)
                ' exists here because the first query already returned that row.
                ds = conn.getqueryresult("select languagecode from storyinfo where storycode='" & Replace(oldstorycode, "'", "''") & "' and version=(select max(version) from storyinfo where storycode='" & Replace(oldstorycode, "'", "''") & "')")
                storylanguagecode = ds.Tables(0).Rows(0).Item("languagecode")
                ds.Dispose()
                ds = Nothing
                If Not IsDBNull(dsvar.Tables(0).Rows(0).Item("no_of_story")) Then
                    no_of_story = dsvar.Tables(0).Rows(0).Item("no_of_story")
                Else
                    no_of_story = ""
                End If


                If Not IsDBNull(dsvar.Tables(0).Rows(0).Item("author").ToString) Then
                    storyauthor = dsvar.Tables(0).Rows(0).Item("author").ToString
                Else : storyauthor = ""
                End If

                If Not IsDBNull(dsvar.Tables(0).Rows(0).Item("sourcecode").ToString) Then

                    sourcecode = dsvar.Tables(0).Rows(0).Item("sourcecode")
                Else : sourcecode = usercentercode
                End If

                If Not IsDBNull(dsvar.Tables(0).Rows(0).Item("wire_id").ToString) Then
                    Oldstoryinfo = oldstorycode
                Else
                    Oldstoryinfo = oldstorycode
                End If

            Else
                ' No matching story ends the function here. Only the counter update above has been
                ' written.
                MsgBox("This story with storycode=" & oldstorycode & " can't be transferred", MsgBoxStyle.Critical, "Transfer")

                Exit Function
            End If

            dsvar.Dispose()
            dsvar = Nothing

            storytext = storystory

            query = ""
            ' When no_of_story is blank, that column is left out of the insert and gets the
            ' table's default.
            If Trim(no_of_story) = "" Then
                query = "Insert into StoryInfo(StoryCode,Heading,Comments,Keywords,Source,Referenceinfo,status,Version,Multiplecenters,Published," + _
                    "Author,Owner,FilePath,DateIntended,Priority,SourceCode,storyDate,Story,LanguageCode,Assigned,DeskCode,DeskPriority," + _
                    "StyFile,slug,pickedby,publicationcode,centercode,Wire_Id) " + _
                    "values ('" + Replace(newstorycode, "'", "''") + "',N'"
                ' The variables storyslugchange, referenceinfo, multiplecenters and deskpriority
                ' are Nothing, which concatenates as an empty string, so those columns get ''.
                ' Story is inserted empty, FilePath gets the upper-cased old file path, and
                ' DeskCode is quoted with a trailing space.
                query = query & Replace(storyheading, "'", "''") & "', ' ','" & storyslugchange & "','" & storysource & "','" & referenceinfo & "','" & storyinfostatus & "','" & version & "','" & multiplecenters & "',' ','" & Replace(storyauthor, "'", "''") & "','" & _
                    Replace(Owner, "'", "''") & "','" & UCase(Replace(storystoryslug, "'", "''")) & "','" & goi & "','Medium','" & sourcecode & "','" & Format(Now, dformat) & "' ,''," & storylanguagecode & ",'','" & DeskCode & " ','" & deskpriority & "','',N'" & Replace(storyheading, "'", "''") & "','" & Replace(pickedby, "'", "''") & "','" & publicationcode & "','" & usercentercode & "','" & Replace(Oldstoryinfo, "'", "''") & "')"
            Else
                query = "Insert into StoryInfo(StoryCode,Heading,Comments,Keywords,Source,Referenceinfo,status,Version,Multiplecenters,Published," + _
                    "Author,Owner,FilePath,DateIntended,Priority,SourceCode,storyDate,Story,LanguageCode,Assigned,DeskCode,DeskPriority," + _
                    "StyFile,slug,no_of_story,pickedby,publicationcode,centercode,Wire_Id) " + _
                    "values ('" + Replace(newstorycode, "'", "''") + "',N'"
                query = query & Replace(storyheading, "'", "''") & "', ' ','" & storyslugchange & "','" & storysource & "','" & referenceinfo & "','" & storyinfostatus & "','" & version & "','" & multiplecenters & "', '','" & Replace(storyauthor, "'", "''") & "','" & _
                    Replace(Owner, "'", "''") & "','" & UCase(Replace(storystoryslug, "'", "''")) & "','" & goi & "','Medium','" & sourcecode & "','" & Format(Now, dformat) & "' ,''," & storylanguagecode & ",'','" & DeskCode & " ','" & deskpriority & "','',N'" & Replace(storyheading, "'", "''") & "','" & Replace(no_of_story, "'", "''") & "','" & Replace(pickedby, "'", "''") & "','" & publicationcode & "','" & usercentercode & "','" & Replace(Oldstoryinfo, "'", "''") & "')"
            End If
            conn.executenonquery1(query)
            ' Text and style file are written in a separate update with N'' literals so that
            ' Unicode survives. On other databases the new row keeps the empty Story from the
            ' insert.
            If mysql = True Or db_name = "sql" Then

                query = "update storyinfo set story=N'" & Replace(storytext, "'", "''") & "'"


                If Not IsDBNull(storystyfile) Then
                    query = query & ",styfile=N'" & Replace(storystyfile, "'", "''") & "'"
                Else
                    query = query & ",styfile=null"
                End If
                ' The update is limited to version 1 of the new code, the row just inserted.
                query = query & " where storycode='" & Replace(newstorycode, "'", "''") & "' and version=" & version
                conn.executenonquery1(query)
            End If
            Dim ds2 As New DataSet
            query = "Select wordcount from wordcount where storycode='" & Replace(oldstorycode, "'", "''") & "'"
            ds2 = conn.getqueryresult(query)
            ' Only the first wordcount row of the old story is copied. Any existing row for the
            ' new code is deleted first so that it is not duplicated.
            If ds2.Tables(0).Rows.Count > 0 Then
                conn.executenonquery1("delete from wordcount where storycode='" & Replace(newstorycode, "'", "''") & "'")

                conn.executenonquery1("insert into wordcount values('" & Replace(newstorycode, "'", "''") & "','" & Replace(ds2.Tables(0).Rows(0).Item("wordcount").ToString, "'", "''") & "')")
            End If
            ' gdata chooses the date source: a client-side time formatted with dformat, or the
            ' database's sysdate. Both forms record the old version, the target desk and the
            ' user's own desk as the source.
            If gdata = True Then
                query = "insert into storytransfer(storycode,transferstorycode,version,transferdate,transferredby,todeskcode,fromdeskcode) values('" + Replace(oldstorycode, "'", "''") + "','" + Replace(newstorycode, "'", "''") + "'," & oldversion & ", '" + Format(Now, dformat) + "','" + Replace(Empcode, "'", "''") + "'," & DeskCode & "," & userdeskcode & ")"
                conn.executenonquery1(query)
            Else
                query = "insert into storytransfer(storycode,transferstorycode,version,transferdate,transferredby,todeskcode,fromdeskcode) values('" + Replace(oldstorycode, "'", "''") + "','" + Replace(newstorycode, "'", "''") + "'," & oldversion & ", sysdate,'" + Replace(Empcode, "'", "''") + "'," & DeskCode & "," & userdeskcode & ")"
                conn.executenonquery1(query)
            End If
            Dim ds3 As New DataSet
            'following query is changed to chk only if there is an image connected with the story
            'that is being transferred..
            query = "select path from storypictures where storycode='" + Replace(oldstorycode, "'", "''") + "'"
            ds3 = conn.getqueryresult(query)
            ' Only the first picture path is passed to SaveModifyPictureAsNew. The updates that
            ' follow match on RealPhotoPath as it stands after that call.
            If ds3.Tables(0).Rows.Count > 0 Then
                SaveModifyPictureAsNew(ds3.Tables(0).Rows(0).Item("path").ToString)
                query = "update  STORYPICTURES set col=2,deskcode='" & DeskCode & "',storycode='" & Replace(newstorycode, "'", "''") & "',parentdeskcode='" & userdeskcode & "' where processimagepath='" & Replace(RealPhotoPath, "'", "''") & "'"
                conn.executenonquery1(query)
                ' The photoinfo path is upper-cased before the replacement. For example,
                ' "d:\ProcessedImage\a.jpg" becomes "D:\CENTERSTORIES\A.JPG".
                query = "update photoinfo set deskcode='" & DeskCode & "',parentdeskcode='" & userdeskcode & "' where filepath='" & Replace(Replace(UCase(RealPhotoPath), "PROCESSEDIMAGE", "CENTERSTORIES"), "'", "''") & "'"
                conn.executenonquery1(query)
            End If
            ds3.Dispose()
            ds3 = Nothing

            query = "select filecode from agencycategory where deskcode=" & DeskCode & ""
            Dim dsagency As DataSet
            dsagency = conn.getqueryresult(query)
            ' The target desk's filecode is the story category, with "gen" as the default when the
            ' desk has no agencycategory row.
            If dsagency.Tables(0).Rows.Count > 0 Then
                deskcat = dsagency.Tables(0).Rows(0).Item("filecode")
            Else
                deskcat = "gen"
            End If
            dsagency.Dispose()
            dsagency = Nothing
            If Trim(assign) <> "" Then
                Dim dsassigncount As New DataSet
                query = "Select max(sno) from StoryAssignment"
                dsassigncount = conn.getqueryresult(query)
                ' An empty StoryAssignment table gives a null max, so the serial number starts at
                ' 1. If the max is 7, the next is 8.
                If dsassigncount.Tables(0).Rows.Count > 0 AndAlso Not IsDBNull(dsassigncount.Tables(0).Rows(0).ItemArray(0)) Then
                    MaxAssignSno = dsassigncount.Tables(0).Rows(0).ItemArray(0) + 1
                Else
                    MaxAssignSno = 1
                End If
                dsassigncount.Dispose()
                dsassigncount = Nothing

                'Insert in to storyassignment table

                If gdata = True Then
                    ' Dates also differ by gdata here: getdate() in one branch and to_date with an
                    ' explicit format mask in the other. The center comes from CenterCode, not
                    ' usercentercode.
                    query = "Insert into StoryAssignment(Sno,AssignedBy,AssignedDate,centercode) " + _
                    "values(" & MaxAssignSno & ",'" + Replace(Empcode, "'", "''") + "',getdate()," & CenterCode & ")"
                Else
                    query = "Insert into StoryAssignment(Sno,AssignedBy,AssignedDate,centercode) " + _
                    "values(" & MaxAssignSno & ",'" + Replace(Empcode, "'", "''") + "',to_date('" & Format(Now(), "dd-MMM-yyyy HH:mm:ss") & "','dd-mon-yyyy hh24:mi:ss')," & CenterCode & ")"
                End If
                query = convertquery.changequery(query)
                ' The header row is inserted through getqueryresult, unlike the other writes,
                ' which use executenonquery1.
                conn.getqueryresult(query)

                If gdata = True Then
                    ' The due date is two hours from now and the priority is Low. This branch
                    ' quotes Sno, while the other branch passes it as a number.
                    query = "Insert into StoryAssignmentdetails(Sno,AssignedTo,StoryCode,VersionCode,DueDate,InchargePriority) " + _
                        "values ('" & MaxAssignSno & "','" + Replace(Trim(assign), "'", "''") + "','" + Replace(Trim(newstorycode), "'", "''") + "',1,'" + Date.Now.AddHours(2).ToString(dformat) + "','Low')"
                Else
                    query = "Insert into StoryAssignmentdetails(Sno,AssignedTo,StoryCode,VersionCode,DueDate,InchargePriority) " + _
                        "values (" & MaxAssignSno & ",'" + Replace(Trim(assign), "'", "''") + "','" + Replace(Trim(newstorycode), "'", "''") + "',1,'" + Date.Now.AddHours(2).ToString(dformat) + "','Low')"
                End If
                ' The story is flagged as assigned before the detail row that names the assignee
                ' is inserted.
                conn.executenonquery1("update storyinfo set assigned='Y' where storycode='" & Replace(newstorycode, "'", "''") & "'")
                conn.executenonquery1(query)

            End If

            'insert in to storycategories table
            conn.executenonquery1("INSERT INTO STORYCATEGORIES VALUES('" & Replace(newstorycode, "'", "''") & "'," & version & ",'" & Replace(deskcat, "'", "''") & "')")


            ' Because isnull turns an empty table's max into 1, the first serial number is 2. A
            ' max of 7 gives 8. The Else branch runs only if no row comes back at all.
            query = "Select isnull(max(convert(decimal,Sno)),1) from storypull"
            query = convertquery.changequery(query)
            Dim dsmaxtransfer As DataSet
            dsmaxtransfer = conn.getqueryresult(query)
            If dsmaxtransfer.Tables(0).Rows.Count > 0 Then
                maxtransfer = CLng(dsmaxtransfer.Tables(0).Rows(0).ItemArray(0)) + 1
            Else
                maxtransfer = 1
            End If
            ' The pull is recorded against the old story code, the desk it was pulled to, and the
            ' user's center and publication.
            conn.executenonquery1("insert into storypull(storycode,pulledby,sno,publicationcode,centercode,deskcode) values('" & Replace(oldstorycode, "'", "''") & "','" & Replace(Empcode, "'", "''") & "','" & maxtransfer & "','" & publicationcode & "','" & usercentercode & "','" & DeskCode & "')")

            'Creating log in the story
            RevisedToDeskStr = getdeskname(DeskCode)
            ' The log line names the user's desk as the source and DeskCode as the destination.
            ' The same line is added to both the new and the old story.
            RevisedByDeskStr = getdeskname(userdeskcode)

            Dim StoryStatus As String = "-> Story trasfered by " & EmployeeName & " from " & RevisedByDeskStr & " to " & RevisedToDeskStr & " at " & DateTime.Now.ToLongTimeString + vbNewLine
            Storylog(newstorycode, StoryStatus)
            Storylog(oldstorycode, StoryStatus)
        Catch ex As Exception
            ' After an error, the writes already made stay in place, and the function still
            ' returns Nothing.
            MsgBox("functionclass_CreateNewStory" + ex.Message)
            getfunction.createLogFile(("functionclass_CreateNewStory :" + ex.Message))
        End Try
    End Function


End Class
