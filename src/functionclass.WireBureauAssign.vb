' Assigns stories to employees from three places: the approved basket (Reassignstory_Approved),
' wire items (assignstory_Wire and assignstory_Wire_New) and bureau items
' (assignstory_Bureau_New), and adds three lookups for names and desk codes. Each assign method
' first runs guard queries and stops with a message when one matches. After that,
' Reassignstory_Approved and assignstory_Wire write the assignment rows themselves, while the two
' _New methods hand the work to CreateNewStory_Wire or CreateNewStory_Bureau. The direct paths
' take a new serial from max(sno) of StoryAssignment and reuse it for the StoryAssignmentDetails
' row, block older detail rows, and may swap the story code for its main take from
' multitakeassignment. They all rely on shared values such as conn, Empcode, EmployeeName,
' usercentercode, publicationcode, gdata and the date formats, and they report errors through a
' message box and getfunction.createLogFile.
Imports System.Data.OleDb
Partial Public Class functionclass

    ''' <summary>
    ''' Moves an approved story to empname as a new version. Guard order is open by a user, flowed
    ''' on a page, already assigned to empname, then in use. Only after every guard passes does it
    ''' write StoryAssignment, block old details, mark the current version Temp-New, copy it as
    ''' version + 1, add the new detail row and remove the story from approvedstory.
    ''' </summary>
    Public Function Reassignstory_Approved(ByVal Storycode As String, ByVal empname As String, Optional ByVal Priority As String = "Low")
        Dim ds As New DataSet
        Dim str As String
        Dim count As Integer
        Dim status As String
        Dim bybymultitake As String
        Dim versionno As String
        Dim sql As String
        Try
            ' Today in dformat1 with definetime appended must equal multitakeassignment.tdate
            ' exactly, because that query compares text with "=".
            str = Format(Date.Today, dformat1)
            status = "Reassigned"
            ' Stored in action_takenby of the version being replaced, as "Reassigned~" followed by
            ' the current employee code.
            bybymultitake = "Reassigned" & "~" & Empcode
            Dim takeby As String
            takeby = Storycode


            'Check Story Working with another user or not
            sql = "select (select displayname from employee where employee.EMPLOYEECODE=employeework.empcode) as name,storycode" & _
            " from employeework where storycode=@p0"
            ' Any employeework row for the code means someone has the story open. The message
            ' names the first such user.
            ds = conn.getqueryresult(sql, Storycode)
            If ds.Tables(0).Rows.Count > 0 Then
                MsgBox(takeby & " has opend and working by " & ds.Tables(0).Rows(0).Item("name").ToString(), MsgBoxStyle.Critical, "Galvevo")
                Exit Function
            End If

            'Check Edition Publish

            ds.Dispose()
            ds = Nothing
            sql = ""
            ' A row with flow='Y' means the story sits on an edition page, and that placement has
            ' to be removed before reassigning.
            sql = "Select (select description from editions where editioncode=edsupcode) as editionname,pageno from storypageassignmentdetails where storycode=@p0 and flow='Y'"
            ds = conn.getqueryresult(sql, Storycode)
            If ds.Tables(0).Rows.Count > 0 Then
                MsgBox("This story is already flowed on " & ds.Tables(0).Rows(0).Item("editionname").ToString & " page no  " & ds.Tables(0).Rows(0).Item("pageno").ToString & " Kindly remove first and reassign", MsgBoxStyle.Information, "Galvevo")
                Exit Function
            End If

            'CHeck Story Already Assigned
            ds.Dispose()
            ds = Nothing
            sql = ""
            ' Only unblocked rows whose duedate is still after now count, so an expired or blocked
            ' assignment to the same user does not stop a reassignment.
            sql = "select count(*) from StoryAssignmentDetails where  Blocked<>'Y' and StoryCode=@p0 and ASSIGNEDTO=@p1 and duedate>'" & DateTime.Now.ToString(dformat) & "'"
            ds = conn.getqueryresult(sql, takeby, empname)
            If ds.Tables(0).Rows(0).ItemArray(0) <> 0 Then
                MsgBox(takeby & "is already assigned to same user")
                Exit Function
            End If

            ds.Dispose()
            ds = Nothing


            sql = "select count(*) from employeework where StoryCode=@p0"
            ds = conn.getqueryresult(sql, takeby)
            If ds.Tables(0).Rows(0).ItemArray(0) <> 0 Then
                MsgBox(takeby & "story is already in use")
                Exit Function
            End If
            ds.Dispose()

            ' versionno holds the current highest version as text. CInt(versionno) + 1 later names
            ' the new version, so a maximum of 2 makes version 3.
            sql = "select max(version) from storyinfo where storycode=@p0"
            ds = conn.getqueryresult(sql, takeby)
            If ds.Tables(0).Rows.Count > 0 Then
                versionno = ds.Tables(0).Rows(0).ItemArray(0).ToString()
            Else
                versionno = 1
            End If

            ds = Nothing

            ' The next serial is max(sno) + 1, so 41 gives 42. An empty table yields NULL and the
            ' serial starts at 1. The same value keys the StoryAssignmentDetails row inserted
            ' below.
            sql = "Select max(sno) from StoryAssignment"
            ds = conn.getqueryresult(sql)
            If ds.Tables(0).Rows.Count > 0 AndAlso Not IsDBNull(ds.Tables(0).Rows(0).ItemArray(0)) Then
                count = ds.Tables(0).Rows(0).ItemArray(0) + 1
            Else
                count = 1
            End If
            ds.Dispose()
            ds = Nothing
            ' If the code is the main take or appears inside stcodes for today, takeby becomes the
            ' main take's code. Every write below then uses that code, while the approvedstory
            ' delete and the log keep the original Storycode.
            sql = "select stcodemain  from multitakeassignment where (stcodemain=@p0 or charindex(@p1,stcodes)>0 ) and  tdate='" & str & "" & definetime & "' "
            ds = conn.getqueryresult(sql, Storycode, Storycode)
            If ds.Tables(0).Rows.Count > 0 Then
                takeby = ds.Tables(0).Rows(0).Item("stcodemain").ToString()
            Else

            End If
            ds.Dispose()
            ds = Nothing
            ' gdata picks between two date forms: a dformat string, or to_date with an
            ' invariant-culture "dd-MMM-yyyy" text so the month abbreviation matches the
            ' 'dd-mon-yyyy hh24:mi:ss' mask.
            If gdata = True Then
                sql = "Insert into StoryAssignment(Sno,AssignedBy,AssignedDate,centercode) values('" & count & "','" & Empcode & "','" & Date.Now.ToString(dformat) & "'," & usercentercode & ")"
            Else
                sql = "Insert into StoryAssignment(Sno,AssignedBy,AssignedDate,centercode) values(" & count & ",'" & Empcode & "',to_date('" & Now().ToString("dd-MMM-yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "','dd-mon-yyyy hh24:mi:ss')," & usercentercode & ")"
            End If

            conn.executenonquery1(sql)

            ' Blocks every earlier detail row for the story, so the row inserted below is the only
            ' unblocked one.
            sql = "UpDate StoryAssignmentDetails Set Blocked='Y' where StoryCode=@p0"
            conn.getqueryresult(sql, takeby)
            ' This update runs before the copy below, and the copy reads the same highest version.
            ' The new row still gets status 'New' because the select supplies that literal.
            sql = "UpDate StoryInfo Set " _
                                                & "Status='Temp-New',action_takenby='" & bybymultitake & "',PRIORITY=@p0 Where StoryCode=@p1 and Version='" & versionno & "'"
            conn.getqueryresult(sql, Priority, takeby)

            ' Copies the newest version into a new row with version versionno + 1, owner Empcode,
            ' the given priority, today's dates and an empty Action_TakenBy. Every other column is
            ' carried over.
            sql = "insert into storyinfo(STORYCODE,	HEADING,	COMMENTS,	KEYWORDS,	SOURCE,	REFERENCEINFO,	STATUS,	VERSION,	MULTIPLECENTERS,	PUBLISHED,	AUTHOR,	OWNER,	FILEPATH,	DATEINTENDED,	PRIORITY,	SOURCECODE,	STORYDATE,	STORY,	LANGUAGECODE,	ASSIGNED,	DESKCODE,	DESKPRIORITY,	STYFILE,	NEWSTORY,	TEXTFILE,	TDATE,	SLUG,	COLS,	DEPTH,	ISPRESSRELEASE,	NO_OF_STORY,	MARKER,	ArchiveStoryCode,	TransferStoryCode,	Pickedby,	mergecoode,	category,	Publicationcode,	Manual_Filename,	Article_type,	Email_Reference,	Reference_Filename,	Mail_To,	Action_TakenBy,	Is_Reference,	Is_Accepted,	Is_Hardcopy,	Page_Acquired,	Article_Reference_Number,	Acknowledgement_Sent,	ProofReadBy,	Original_Author,	Wire_Id,	CenterCode,	ASSIGNEDFILENAME)" _
            & " select STORYCODE,HEADING,COMMENTS,KEYWORDS,SOURCE,REFERENCEINFO,'New'," & CInt(versionno) + 1 & ",MULTIPLECENTERS,PUBLISHED,Author,'" & Empcode & "',FILEPATH,DATEINTENDED,@p0,SOURCECODE,getdate(),STORY,LANGUAGECODE,ASSIGNED,DESKCODE,DESKPRIORITY,STYFILE,NEWSTORY,TEXTFILE,getdate(),SLUG,COLS,DEPTH,ISPRESSRELEASE,NO_OF_STORY,MARKER,ArchiveStoryCode,TransferStoryCode,Pickedby,mergecoode,category,publicationcode,manual_filename,article_type,email_reference,reference_filename,mail_to,'',Is_Reference,Is_Accepted as Is_Acpt,Is_Hardcopy,Page_Acquired as Pg_Aq,Article_Reference_Number as Ref_No,Acknowledgement_Sent,ProofReadBy,original_author,wire_id,centercode,ASSIGNEDFILENAME  from storyinfo where storycode=@p1" _
            & " AND VERSION=(select max(version) from storyinfo b where b.storycode=storyinfo.storycode)"

            sql = convertquery.changequery(sql)

            conn.getqueryresult(sql, Priority, Trim(takeby))

            ' The detail row points at the new version, takes the same serial as StoryAssignment,
            ' and stores the "Reassigned" status in Comments.
            sql = "Insert into StoryAssignmentDetails(Sno,Assignedto,StoryCode,VersionCode,DueDate,InchargePriority,Comments) values ('" & count & "',@p0,@p1,'" & CInt(versionno) + 1 & "','" & DateTime.Now.ToString(dformat) & "',@p2,'" & status & "')"
            conn.getqueryresult(sql, empname, takeby, Priority)
            Dim empyname As String
            Dim log As String
            conn.getqueryresult("delete from approvedstory where storycode=@p0", Storycode)
            empyname = getemployeename(empname)

            log = "-> Story reassign from approved basket by " & EmployeeName & " to " & empyname & " at " & Date.Now.ToLongTimeString & vbNewLine
            Storylog(Storycode, log)

            MsgBox("Story successfully assigned", MsgBoxStyle.Information, "Galvevo")
        Catch ex As Exception
            MsgBox("functionclass_assignstory" & ex.Message)
            getfunction.createLogFile("functionclass_assignstory :" & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Creates a story from a wire item through CreateNewStory_Wire, at version "1" on the user's
    ''' desk for empname. Any one of four checks marks the item as already taken and blocks it.
    ''' Unlike assignstory_Wire, this path shows no success message.
    ''' </summary>
    Public Function assignstory_Wire_New(ByVal Storycode As String, ByVal empname As String, Optional ByVal Priority As String = "Low")
        Dim ds As New DataSet
        Dim str As String
        Dim count As Integer
        Dim status As String
        Dim bybymultitake As String
        Dim versionno As String
        Dim sql As String
        Dim flag1 As Boolean = False
        Try
            str = Format(Date.Today, dformat1)
            ' A Priority of "priority" in any case is treated as "Low".
            If Priority.ToLower = "priority" Then
                Priority = "Low"
            End If

            status = "assigned"
            Dim takeby As String

            takeby = Storycode


            ' flag1 only ever turns True. Each later check can block the item but none can clear
            ' an earlier block.
            sql = "Select StoryCode from TempStoryAssignment where StoryCode=@p0"
            ds = conn.getqueryresult(sql, takeby)

            If ds.Tables(0).Rows.Count > 0 Then
                flag1 = True
            End If


            'CHeck Story Already Assigned
            ds.Dispose()
            ds = Nothing


            ' Matches a story whose Wire_Id equals this code in the user's center and publication,
            ' which means the wire item has already been turned into a story there.
            sql = "Select StoryCode from storyinfo where Wire_Id=@p0 and centercode='" & usercentercode & "' and publicationcode='" & publicationcode & "'"
            ds = conn.getqueryresult(sql, takeby)

            If ds.Tables(0).Rows.Count > 0 Then
                flag1 = True
            End If

            ds.Dispose()
            ds = Nothing


            sql = "Select StoryCode from storyinfo where StoryCode=@p0 and status='Transfer'"
            ds = conn.getqueryresult(sql, takeby)

            If ds.Tables(0).Rows.Count > 0 Then
                flag1 = True
            End If

            ds.Dispose()
            ds = Nothing
            ' isnull(assigned,'N') counts a NULL assigned as not assigned. The query passes
            ' through convertquery.changequery before it runs.
            sql = "Select StoryCode from storyinfo where StoryCode=@p0 and isnull(assigned,'N')='Y'"
            sql = convertquery.changequery(sql)
            ds = conn.getqueryresult(sql, takeby)


            If ds.Tables(0).Rows.Count > 0 Then
                flag1 = True
            End If

            ds.Dispose()
            ds = Nothing

            If flag1 = False Then

                ' Called only when none of the four checks matched. The story log entry is written
                ' afterwards.
                CreateNewStory_Wire(takeby.ToString, "1", userdeskcode, EmployeeName, False, "", empname)

                Dim empyname As String
                Dim log As String

                empyname = getemployeename(empname)

                log = "-> Story assigned from wire by " & EmployeeName & " to " & empyname & " at " & Date.Now.ToLongTimeString & vbNewLine
                Storylog(Storycode, log)
            Else
                MsgBox("This story already assigned", MsgBoxStyle.Information, "Galvevo")
                Exit Function
            End If

        Catch ex As Exception
            MsgBox("functionclass_assignstory" & ex.Message)
            getfunction.createLogFile("functionclass_assignstory :" & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Assigns an existing wire story, at version 1, to empname. It records the pull in storypull,
    ''' then writes the StoryAssignment and detail rows itself. Its only guards are an unblocked
    ''' assignment to the same user and an open employeework row.
    ''' </summary>
    Public Function assignstory_Wire(ByVal Storycode As String, ByVal empname As String, Optional ByVal Priority As String = "Low")
        Dim ds As New DataSet
        Dim str As String
        Dim count As Integer
        Dim status As String
        Dim versionno As String
        Dim sql As String
        Dim sno As Object
        Try
            str = Format(Date.Today, dformat1)
            If Priority.ToLower = "priority" Then
                Priority = "Low"
            End If

            status = "assigned"
            Dim takeby As String

            takeby = Storycode

            'CHeck Story Already Assigned
            sql = "select count(*) from StoryAssignmentDetails where  Blocked<>'Y' and StoryCode=@p0 and ASSIGNEDTO=@p1"
            ' Unlike Reassignstory_Approved there is no duedate filter, so any unblocked row for
            ' this user stops the assignment.
            ds = conn.getqueryresult(sql, takeby, empname)
            If ds.Tables(0).Rows(0).ItemArray(0) <> 0 Then
                MsgBox(takeby & "is already assigned to same user")
                Exit Function
            End If

            ds.Dispose()
            ds = Nothing


            sql = "select count(*) from employeework where StoryCode=@p0"
            ds = conn.getqueryresult(sql, takeby)
            If ds.Tables(0).Rows(0).ItemArray(0) <> 0 Then
                MsgBox(takeby & "story is already in use")
                Exit Function
            End If
            ds.Dispose()
            ds = Nothing
            sql = "Select max(sno) from StoryAssignment"
            ds = conn.getqueryresult(sql)
            If ds.Tables(0).Rows.Count > 0 AndAlso Not IsDBNull(ds.Tables(0).Rows(0).ItemArray(0)) Then
                count = ds.Tables(0).Rows(0).ItemArray(0) + 1
            Else
                count = 1
            End If
            ds.Dispose()
            ds = Nothing


            ''''''''''''''''''''''' check vertual desk

            sql = "Select max(Sno) from storypull"
            ds = conn.getqueryresult(sql)
            ' storypull gets its own serial, max(Sno) + 1, or 1 when the table is empty.
            ' Convert.ToInt64 keeps large values out of the Integer range.
            If ds.Tables(0).Rows.Count = 0 OrElse IsDBNull(ds.Tables(0).Rows(0)(0)) Then
                sno = 1
            Else
                sno = Convert.ToInt64(ds.Tables(0).Rows(0)(0)) + 1
            End If
            ds.Clear()
            Dim dsn As String = ""
            sql = "select deskcode from storyinfo where storycode=@p0 "
            ' The desk is taken from the first storyinfo row returned for the code, whatever its
            ' version. It stays "" when no row exists.
            ds = conn.getqueryresult(sql, Storycode)
            If ds.Tables(0).Rows.Count > 0 Then
                dsn = ds.Tables(0).Rows(0).ItemArray(0).ToString
            End If
            ds.Clear()

            ' Runs before the multitake lookup, so the pull is recorded under the original code,
            ' not the main take.
            conn.getqueryresult("insert into storypull(storycode,pulledby,sno,publicationcode,centercode,deskcode) values(@p0,'" & Empcode & "','" & sno & "','" & publicationcode & "','" & usercentercode & "','" & dsn & "')", takeby)

            sql = "select stcodemain  from multitakeassignment where (stcodemain=@p0 or charindex(@p1,stcodes)>0 ) and  tdate='" & str & "" & definetime & "' "
            ds = conn.getqueryresult(sql, Storycode, Storycode)
            If ds.Tables(0).Rows.Count > 0 Then
                takeby = ds.Tables(0).Rows(0).Item("stcodemain").ToString()
            Else

            End If
            ds.Dispose()
            ds = Nothing
            ' In this branch Sno is inserted unquoted and the date uses Format(Now(), dformat).
            ' The other branch matches Reassignstory_Approved.
            If gdata = True Then
                sql = "Insert into StoryAssignment(Sno,AssignedBy,AssignedDate,centercode) values(" & count & ",'" & Empcode & "','" & Format(Now(), dformat) & "'," & usercentercode & ")"
            Else
                sql = "Insert into StoryAssignment(Sno,AssignedBy,AssignedDate,centercode) values(" & count & ",'" & Empcode & "',to_date('" & Now().ToString("dd-MMM-yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "','dd-mon-yyyy hh24:mi:ss')," & usercentercode & ")"
            End If
            conn.executenonquery1(sql)

            sql = "UpDate StoryAssignmentDetails Set Blocked='Y' where StoryCode=@p0"
            conn.getqueryresult(sql, takeby)
            ' Only version 1 is updated. Its desk becomes deskcod and its owner becomes empname.
            sql = "UpDate StoryInfo Set " _
                   & "Status='New' , assigned= 'Y', deskcode='" & deskcod & "',owner=@p0 Where StoryCode=@p1 and Version=" & 1 & ""
            conn.getqueryresult(sql, empname, takeby)

            ' InchargePriority is written as 'Low' here whatever Priority holds. The row reuses
            ' the StoryAssignment serial.
            sql = "Insert into StoryAssignmentDetails(Sno,Assignedto,StoryCode,VersionCode,DueDate,InchargePriority,Comments) values ('" & count & "',@p0,@p1,1,'" & Format(Now(), dformat) & "','Low','" & status & "')"
            conn.getqueryresult(sql, empname, takeby)
            Dim empyname As String
            Dim log As String

            empyname = getemployeename(empname)

            log = "-> Story assign from wire by " & EmployeeName & " to " & empyname & " at " & Date.Now.ToLongTimeString & vbNewLine
            Storylog(Storycode, log)

            MsgBox("Assign Successfully", MsgBoxStyle.Information, "Galvevo")
        Catch ex As Exception
            MsgBox("functionclass_assignstory" & ex.Message)
            getfunction.createLogFile("functionclass_assignstory :" & ex.Message)
        End Try

    End Function


    ''' <summary>
    ''' Same flow as assignstory_Wire_New, with the same four checks and the "Low" mapping, but it
    ''' hands the story to CreateNewStory_Bureau. The log text still says "from wire".
    ''' </summary>
    Public Function assignstory_Bureau_New(ByVal Storycode As String, ByVal empname As String, Optional ByVal Priority As String = "Low")
        Dim ds As New DataSet
        Dim str As String
        Dim count As Integer
        Dim status As String
        Dim bybymultitake As String
        Dim versionno As String
        Dim sql As String
        Dim flag1 As Boolean = False
        Try
            str = Format(Date.Today, dformat1)
            If Priority.ToLower = "priority" Then
                Priority = "Low"
            End If

            status = "assigned"
            Dim takeby As String

            takeby = Storycode


            sql = "Select StoryCode from TempStoryAssignment where StoryCode=@p0"
            ds = conn.getqueryresult(sql, takeby)

            If ds.Tables(0).Rows.Count > 0 Then
                flag1 = True
            End If


            'CHeck Story Already Assigned
            ds.Dispose()
            ds = Nothing


            sql = "Select StoryCode from storyinfo where Wire_Id=@p0 and centercode='" & usercentercode & "' and publicationcode='" & publicationcode & "'"
            ds = conn.getqueryresult(sql, takeby)

            If ds.Tables(0).Rows.Count > 0 Then
                flag1 = True
            End If

            ds.Dispose()
            ds = Nothing


            sql = "Select StoryCode from storyinfo where StoryCode=@p0 and status='Transfer'"
            ds = conn.getqueryresult(sql, takeby)

            If ds.Tables(0).Rows.Count > 0 Then
                flag1 = True
            End If

            ds.Dispose()
            ds = Nothing
            sql = "Select StoryCode from storyinfo where StoryCode=@p0 and isnull(assigned,'N')='Y'"
            sql = convertquery.changequery(sql)
            ds = conn.getqueryresult(sql, takeby)


            If ds.Tables(0).Rows.Count > 0 Then
                flag1 = True
            End If

            ds.Dispose()
            ds = Nothing

            If flag1 = False Then

                CreateNewStory_Bureau(takeby.ToString, "1", userdeskcode, EmployeeName, False, "", empname)

                Dim empyname As String
                Dim log As String

                empyname = getemployeename(empname)

                log = "-> Story assigned from wire by " & EmployeeName & " to " & empyname & " at " & Date.Now.ToLongTimeString & vbNewLine
                Storylog(Storycode, log)
            Else
                MsgBox("This story already assigned", MsgBoxStyle.Information, "Galvevo")
                Exit Function
            End If

        Catch ex As Exception
            MsgBox("functionclass_assignstory" & ex.Message)
            getfunction.createLogFile("functionclass_assignstory :" & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Returns the full name for an employee code. It returns Nothing when no row matches or when
    ''' the query throws.
    ''' </summary>
    Public Function getemployeename(ByVal empid As String) As Object
        Dim str As String
        Dim ds As New DataSet
        Try
            Dim sql As String

            ' The parts are joined with single spaces, so an empty middlename leaves two spaces
            ' between first and last name.
            sql = "Select (firstname + ' ' + middlename + ' ' + lastname) as Employeefullname from  employee where employeecode=@p0"
            sql = convertquery.changequery(sql)


            ds = conn.getqueryresult(sql, empid)
            If ds.Tables(0).Rows.Count > 0 Then
                str = ds.Tables(0).Rows(0).Item("Employeefullname").ToString


            End If
            Return str
        Catch ex As Exception
            MsgBox("functionclass_getemployeename" & ex.Message)
            getfunction.createLogFile("functionclass_getemployeename :" & ex.Message)
            Exit Function
        End Try


    End Function

    ''' <summary>
    ''' Returns a desk's description for a desk code, or Nothing when there is no match or an error
    ''' occurs. TransferStory calls it before CreateNewStory.
    ''' </summary>
    Public Function getdeskname(ByVal deskid As String) As Object
        Dim str As String
        Dim ds As New DataSet
        Try
            Dim sql As String

            sql = "Select description from  desks where deskcode=@p0"
            sql = convertquery.changequery(sql)


            ds = conn.getqueryresult(sql, deskid)
            If ds.Tables(0).Rows.Count > 0 Then
                str = ds.Tables(0).Rows(0).Item("description").ToString


            End If
            Return str
        Catch ex As Exception
            MsgBox("functionclass_getdeskname" & ex.Message)
            getfunction.createLogFile("functionclass_getdeskname :" & ex.Message)
            Exit Function
        End Try


    End Function
    ''' <summary>
    ''' Reverse of getdeskname. If several desks share a description, the first row returned
    ''' supplies the code. It returns Nothing when none match.
    ''' </summary>
    Public Function getdeskcode(ByVal deskname As String) As Object
        Dim str As String
        Dim ds As New DataSet
        Try
            Dim sql As String

            sql = "Select deskcode from  desks where description=@p0"
            sql = convertquery.changequery(sql)


            ds = conn.getqueryresult(sql, deskname)
            If ds.Tables(0).Rows.Count > 0 Then
                str = ds.Tables(0).Rows(0).Item("deskcode").ToString


            End If
            Return str
        Catch ex As Exception
            MsgBox("functionclass_getdeskcode" & ex.Message)
            getfunction.createLogFile("functionclass_getdeskcode :" & ex.Message)
            Exit Function
        End Try


    End Function
End Class
