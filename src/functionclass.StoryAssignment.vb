' Assigns a story to an employee through three variants that share one sequence: guard queries
' that show a message box and exit before any write, allocation of a new assignment serial, and a
' swap to a group's main story code when the story belongs to a multi-take group. The writes then
' run in a fixed order: a StoryAssignment header row, blocking every earlier
' StoryAssignmentDetails row for the story, a StoryInfo change, and the new details row under the
' same serial. Each variant ends by appending a line to the story log through Storylog, and
' reports exceptions in a message box and through createLogFile.
Option Explicit On

Imports System
Imports System.IO
' Imports System.String
Imports System.Data
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Net.NetworkInformation
Imports Microsoft.VisualBasic.ControlChars
Imports Microsoft.VisualBasic.Compatibility
Imports System.Data.SqlClient

Partial Public Class functionclass

    ''' <summary>
    ''' Used when a story is taken back from the reject basket; it follows the same steps as
    ''' assignstory but always shows the success box and logs different wording. There is no Return,
    ''' so callers receive Nothing and outcomes are reported only through message boxes.
    ''' </summary>
    Public Function rejectedstoryassign(ByVal Storycode As String, ByVal empname As String, Optional ByVal Priority As String = "Low")
        Try
            '***********defining variables for log file
            Dim ds As New DataSet
            Dim msg As String
            Dim str As String
            Dim travellog As String
            Dim stkno1 As String
            '*******************end over variables
            Dim q As String


            Dim maxid As Integer
            Dim dat As String
            ' dat is today's date in dformat1; definetime is appended to it below, and a
            ' multitakeassignment row matches only when its tdate equals that combined value.
            dat = Format(Date.Today, dformat1)
            msg = "Reassign"
            stkno1 = Trim(Storycode)

            '*************
            str = "select count(*) from StoryAssignmentDetails where  Blocked<>'Y' and StoryCode='" & stkno1.Replace("'", "''") & "' and ASSIGNEDTO='" & empname.Replace("'", "''") & "' and duedate>'" & Date.Now.ToString(dformat) & "'"
            ' Single quotes in the story code and employee are doubled so values with apostrophes
            ' still form valid SQL literals.
            ds = conn.getqueryresult(str)

            ' An unblocked details row for the same story and employee whose due date is later
            ' than now counts as a live assignment, and the method stops before writing anything.
            If ds.Tables(0).Rows(0).ItemArray(0) <> 0 Then
                MsgBox(stkno1 & "is already assigned to same user")
                Exit Function
            End If
            ds.Dispose()
            ds = Nothing
            '*************
            str = "select count(*) from employeework where StoryCode='" & stkno1.Replace("'", "''") & "'"
            ' Any employeework row means the story is open (employeeworkenrty keeps at most one
            ' per story), so the assignment is refused.
            ds = conn.getqueryresult(str)
            If ds.Tables(0).Rows(0).ItemArray(0) <> 0 Then
                MsgBox(stkno1 & "story is already in use")
                Exit Function
            End If
            ds.Dispose()
            ds = Nothing
            '***************************
            '*****************************
            str = "Select max(sno) from StoryAssignment"
            ds = conn.getqueryresult(str)
            ' The new serial is max(sno) + 1; a highest sno of 41 gives 42. On an empty table max
            ' returns null, which the IsDBNull test turns into 1.
            If ds.Tables(0).Rows.Count > 0 AndAlso Not IsDBNull(ds.Tables(0).Rows(0).ItemArray(0)) Then
                maxid = CInt(ds.Tables(0).Rows(0).ItemArray(0) + 1)
            Else
                maxid = 1
            End If
            ds.Dispose()
            ds = Nothing
            '***************
            '**************change the storycode to maincode as the assignment is done in main code****
            str = "select stcodemain  from multitakeassignment where (stcodemain='" & stkno1.Replace("'", "''") & "' or charindex('" & stkno1.Replace("'", "''") & "',stcodes)>0 ) and  tdate='" & dat & definetime & "' "
            ' A story matches either as a group's stcodemain or as one of the codes inside
            ' stcodes, found with charindex. When a row matches, stkno1 becomes that main code and
            ' every write below targets the main story; only the first matching row is used.
            ds = conn.getqueryresult(str)
            If ds.Tables(0).Rows.Count > 0 Then
                stkno1 = ds.Tables(0).Rows(0).Item("stcodemain").ToString
            Else

            End If
            ds.Dispose()
            ds = Nothing
            ' Both branches insert the same columns and differ only in how the date is written: a
            ' plain string in dformat, or an Oracle-style to_date with an explicit dd-mon-yyyy
            ' hh24:mi:ss mask.
            If gdata = True Then
                str = "Insert into StoryAssignment(Sno,AssignedBy,AssignedDate,centercode) values('" & maxid & "','" & Empcode & "','" & Date.Now.ToString(dformat) & "'," & usercentercode & ")"
            Else
                str = "Insert into StoryAssignment(Sno,AssignedBy,AssignedDate,centercode) values(" & maxid & ",'" & Empcode & "',to_date('" & Format(Now(), "dd-MMM-yyyy HH:mm:ss") & "','dd-mon-yyyy hh24:mi:ss')," & usercentercode & ")"
            End If
            ' usercentercode is concatenated without quotes, so it has to be a valid numeric
            ' literal for this insert to parse.
            conn.executenonquery1(str)
            ' Blocking all earlier details rows before inserting the new one leaves the new row as
            ' the only unblocked assignment, which is what the duplicate check at the top reads.
            str = "UpDate StoryAssignmentDetails Set Blocked='Y' where StoryCode='" & stkno1.Replace("'", "''") & "'"
            conn.executenonquery1(str)
            ' Only the latest version is changed, chosen by the getmaxversion database function;
            ' it goes back to status New with the assignee as owner and the current user's desk
            ' code.
            str = "UpDate StoryInfo Set Status='New' , assigned= 'Y', deskcode='" & userdeskcode & "',owner='" & empname.Replace("'", "''") & "',PRIORITY='" & Priority.Replace("'", "''") & "' Where StoryCode='" & stkno1.Replace("'", "''") & "' and Version=getmaxversion('" & stkno1.Replace("'", "''") & "')"
            ' changequery is applied to this statement, while the inserts and the blocking update
            ' are sent as built.
            str = convertquery.changequery(str)
            conn.executenonquery1(str)
            ' The details row reuses maxid to link it to the header row above. VersionCode is
            ' stored as 1 and DueDate as the current time, and Comments carries msg.
            str = "Insert into StoryAssignmentDetails(Sno,Assignedto,StoryCode,VersionCode,DueDate,InchargePriority,Comments) values ('" & maxid & "','" & empname.Replace("'", "''") & "','" & stkno1.Replace("'", "''") & "',1,'" & Date.Now.ToString(dformat) & "','" & Priority.Replace("'", "''") & "','" & msg & "')"
            conn.executenonquery1(str)

            ' getemployeename gives the assignee's name, and EmployeeName names the current user.
            ' The log line goes under the code passed in, not the group's main code, so it stays
            ' with the story the user picked.
            q = getemployeename(empname)
            travellog = "-> Story Recover from reject basket by " & EmployeeName & " to " & q & " at " & Date.Now.ToLongTimeString & vbNewLine
            Storylog(Storycode, travellog)
            MsgBox("Story successfully assigned", MsgBoxStyle.Information, "Galvevo")
        Catch ex As Exception
            ' No transaction is opened in this method and each write is sent separately through
            ' executenonquery1; an exception midway is reported here, not undone.
            MsgBox("functionclass_assignstory" & ex.Message)
            getfunction.createLogFile("functionclass_assignstory :" & ex.Message)

        End Try
    End Function

    ''' <summary>
    ''' Same sequence as rejectedstoryassign, with Comments set to "Reassigned" and its own log
    ''' wording. Any message value other than "yes" skips the success box, while guard and error
    ''' messages still appear.
    ''' </summary>
    Public Function assignstory(ByVal Storycode As String, ByVal empname As String, Optional ByVal Priority As String = "Low", Optional ByVal message As String = "yes")
        Try
            '***********defining variables for log file
            Dim ds As New DataSet
            Dim msg As String
            Dim str As String
            Dim travellog As String
            Dim stkno1 As String
            '*******************end over variables
            Dim q As String


            Dim maxid As Integer
            Dim dat As String
            dat = Format(Date.Today, dformat1)
            msg = "Reassigned"
            stkno1 = Trim(Storycode)
            '*************
            str = "select count(*) from StoryAssignmentDetails where  Blocked<>'Y' and StoryCode='" & stkno1.Replace("'", "''") & "' and ASSIGNEDTO='" & empname.Replace("'", "''") & "' and duedate>'" & Date.Now.ToString(dformat) & "'"
            ds = conn.getqueryresult(str)

            If ds.Tables(0).Rows(0).ItemArray(0) <> 0 Then
                MsgBox(stkno1 & "is already assigned to same user")
                Exit Function
            End If
            ds.Dispose()
            ds = Nothing
            '*************
            str = "select count(*) from employeework where StoryCode='" & stkno1.Replace("'", "''") & "'"
            ds = conn.getqueryresult(str)
            If ds.Tables(0).Rows(0).ItemArray(0) <> 0 Then
                MsgBox(stkno1 & "story is already in use")
                Exit Function
            End If
            ds.Dispose()
            ds = Nothing
            '***************************

            '*****************************
            str = "Select max(sno) from StoryAssignment"
            ds = conn.getqueryresult(str)
            If ds.Tables(0).Rows.Count > 0 AndAlso Not IsDBNull(ds.Tables(0).Rows(0).ItemArray(0)) Then
                maxid = CInt(ds.Tables(0).Rows(0).ItemArray(0) + 1)
            Else
                maxid = 1
            End If
            ds.Dispose()
            ds = Nothing
            '***************
            '**************change the storycode to maincode as the assignment is done in main code****
            str = "select stcodemain  from multitakeassignment where (stcodemain='" & stkno1.Replace("'", "''") & "' or charindex('" & stkno1.Replace("'", "''") & "',stcodes)>0 ) and  tdate='" & dat & definetime & "' "
            ds = conn.getqueryresult(str)
            If ds.Tables(0).Rows.Count > 0 Then
                stkno1 = ds.Tables(0).Rows(0).Item("stcodemain").ToString
            Else

            End If
            ds.Dispose()
            ds = Nothing
            If gdata = True Then
                str = "Insert into StoryAssignment(Sno,AssignedBy,AssignedDate,centercode) values('" & maxid & "','" & Empcode & "','" & Date.Now.ToString(dformat) & "'," & usercentercode & ")"
            Else
                str = "Insert into StoryAssignment(Sno,AssignedBy,AssignedDate,centercode) values(" & maxid & ",'" & Empcode & "',to_date('" & Format(Now(), "dd-MMM-yyyy HH:mm:ss") & "','dd-mon-yyyy hh24:mi:ss')," & usercentercode & ")"
            End If
            conn.executenonquery1(str)
            str = "UpDate StoryAssignmentDetails Set Blocked='Y' where StoryCode='" & stkno1.Replace("'", "''") & "'"
            conn.executenonquery1(str)
            ' As in rejectedstoryassign, the latest version returns to status New with the
            ' assignee as owner.
            str = "UpDate StoryInfo Set Status='New' , assigned= 'Y', deskcode='" & userdeskcode & "',owner='" & empname.Replace("'", "''") & "',PRIORITY='" & Priority.Replace("'", "''") & "' Where StoryCode='" & stkno1.Replace("'", "''") & "' and Version=getmaxversion('" & stkno1.Replace("'", "''") & "')"
            str = convertquery.changequery(str)
            conn.executenonquery1(str)
            str = "Insert into StoryAssignmentDetails(Sno,Assignedto,StoryCode,VersionCode,DueDate,InchargePriority,Comments) values ('" & maxid & "','" & empname.Replace("'", "''") & "','" & stkno1.Replace("'", "''") & "',1,'" & Date.Now.ToString(dformat) & "','" & Priority.Replace("'", "''") & "','" & msg & "')"
            conn.executenonquery1(str)

            q = getemployeename(empname)
            ' The wording "Story assign" tells this path apart in the story log from a recovery
            ' out of the reject basket.
            travellog = "-> Story assign by " & EmployeeName & " to " & q & " at " & Date.Now.ToLongTimeString & vbNewLine
            Storylog(Storycode, travellog)
            If message = "yes" Then
                MsgBox("Story successfully assigned", MsgBoxStyle.Information, "Galvevo")
            End If
        Catch ex As Exception
            MsgBox("functionclass_assignstory" & ex.Message)
            getfunction.createLogFile("functionclass_assignstory :" & ex.Message)

        End Try
    End Function

    ''' <summary>
    ''' Reassigns by creating a new StoryInfo version instead of editing the current one: the latest
    ''' version is marked Temp-New with the reassigning user recorded, a copy of it is inserted as
    ''' the next version with status New, and the new details row points at that new version.
    ''' </summary>
    Public Function Reassignstory_forApproval(ByVal Storycode As String, ByVal empname As String, Optional ByVal Priority As String = "Low")
        Try
            Dim str As String
            Dim ds As New DataSet
            Dim dat As String
            Dim msg, q, stkno1, Version, Reject_Msg, empcod As String
            Dim maxid As Integer
            dat = Format(Date.Today, dformat1)
            msg = "Reassigned"
            ' action_takenby is stored as "Reassigned~" followed by the current user's code, for
            ' example "Reassigned~E12" for code E12.
            empcod = "Reassigned" & "~" & Empcode
            stkno1 = Storycode
            ' This check first reads the holder's display name from employeework so the message
            ' can say who has the story open.
            str = "select (select displayname from employee where employee.EMPLOYEECODE=employeework.empcode) as name,storycode from employeework where storycode='" & Storycode & "'"
            ds = conn.getqueryresult(str)
            If ds.Tables(0).Rows.Count > 0 Then
                MsgBox("" & stkno1 & " has opend and working by " & ds.Tables(0).Rows(0).Item("name").ToString, MsgBoxStyle.Critical, "Galvevo")
                Exit Function
            End If
            ds.Dispose()
            ds = Nothing
            str = "select count(*) from StoryAssignmentDetails where  Blocked<>'Y' and StoryCode='" & stkno1 & "' and ASSIGNEDTO='" & empname & "' and duedate>'" & Date.Now.ToString(dformat) & "'"
            ds = conn.getqueryresult(str)

            If ds.Tables(0).Rows(0).ItemArray(0) <> 0 Then
                MsgBox(stkno1 & "is already assigned to same user")
                Exit Function
            End If
            ds.Dispose()
            ds = Nothing
            '*************
            str = "select count(*) from employeework where StoryCode='" & stkno1 & "'"
            ds = conn.getqueryresult(str)
            If ds.Tables(0).Rows(0).ItemArray(0) <> 0 Then
                MsgBox(stkno1 & "story is already in use")
                Exit Function
            End If
            ds.Dispose()
            ds = Nothing
            '***************************
            str = "select max(version) from storyinfo where storycode='" & stkno1 & "'"
            ds = conn.getqueryresult(str)
            If ds.Tables(0).Rows.Count > 0 Then
                Version = ds.Tables(0).Rows(0).ItemArray(0).ToString
            Else
                Version = CInt(1)
            End If
            ds = Nothing

            '*****************************
            str = "Select max(sno) from StoryAssignment"
            ds = conn.getqueryresult(str)
            If ds.Tables(0).Rows.Count > 0 AndAlso Not IsDBNull(ds.Tables(0).Rows(0).ItemArray(0)) Then
                maxid = CInt(ds.Tables(0).Rows(0).ItemArray(0) + 1)
            Else
                maxid = 1
            End If
            ds.Dispose()
            ds = Nothing
            '***************
            '**************change the storycode to maincode as the assignment is done in main code****
            str = "select stcodemain  from multitakeassignment where (stcodemain='" & stkno1 & "' or charindex('" & stkno1 & "',stcodes)>0 ) and  tdate='" & dat & definetime & "' "
            ds = conn.getqueryresult(str)
            If ds.Tables(0).Rows.Count > 0 Then
                stkno1 = ds.Tables(0).Rows(0).Item("stcodemain").ToString
            Else

            End If
            ds.Dispose()
            ds = Nothing
            ' Version is read again after the group swap, so the writes below use the latest
            ' version of whatever code stkno1 now holds.
            str = "select max(version) from storyinfo where storycode='" & stkno1 & "'"
            ds = conn.getqueryresult(str)
            ' With no StoryInfo rows for the code, max returns a single null, Version becomes an
            ' empty string, and CInt(Version) further down throws into the Catch.
            Version = ds.Tables(0).Rows(0).ItemArray(0).ToString
            ds = Nothing
            If gdata = True Then
                str = "Insert into StoryAssignment(Sno,AssignedBy,AssignedDate,centercode) values('" & maxid & "','" & Empcode & "','" & Date.Now.ToString(dformat) & "'," & usercentercode & ")"
            Else
                str = "Insert into StoryAssignment(Sno,AssignedBy,AssignedDate,centercode) values(" & maxid & ",'" & Empcode & "',to_date('" & Format(Now(), "dd-MMM-yyyy HH:mm:ss") & "','dd-mon-yyyy hh24:mi:ss')," & usercentercode & ")"
            End If
            conn.executenonquery1(str)
            str = "UpDate StoryAssignmentDetails Set Blocked='Y' where StoryCode='" & stkno1 & "'"
            conn.executenonquery1(str)
            ' The current latest version is kept but marked Temp-New and stamped with
            ' action_takenby; it is matched by Version as a quoted string.
            str = "UpDate StoryInfo Set Status='Temp-New',action_takenby='" & empcod & "',PRIORITY='" & Priority & "' Where StoryCode='" & stkno1 & "' and Version='" & Version & "'"
            conn.executenonquery1(str)
            ' Copies the latest version, still Version since the update above leaves version
            ' numbers alone, into version Version + 1. With latest version 3, row 3 becomes
            ' Temp-New and row 4 is inserted as New, owned by the current user's Empcode, with the
            ' given priority, STORYDATE and TDATE from getdate() and an empty Action_TakenBy;
            ' other columns are copied unchanged.
            str = "insert into storyinfo(STORYCODE,	HEADING,	COMMENTS,	KEYWORDS,	SOURCE,	REFERENCEINFO,	STATUS,	VERSION,	MULTIPLECENTERS,	PUBLISHED,	AUTHOR,	OWNER,	FILEPATH,	DATEINTENDED,	PRIORITY,	SOURCECODE,	STORYDATE,	STORY,	LANGUAGECODE,	ASSIGNED,	DESKCODE,	DESKPRIORITY,	STYFILE,	NEWSTORY,	TEXTFILE,	TDATE,	SLUG,	COLS,	DEPTH,	ISPRESSRELEASE,	NO_OF_STORY,	MARKER,	ArchiveStoryCode,	TransferStoryCode,	Pickedby,	mergecoode,	category,	Publicationcode,	Manual_Filename,	Article_type,	Email_Reference,	Reference_Filename,	Mail_To,	Action_TakenBy,	Is_Reference,	Is_Accepted,	Is_Hardcopy,	Page_Acquired,	Article_Reference_Number,	Acknowledgement_Sent,	ProofReadBy,	Original_Author,	Wire_Id,	CenterCode,	ASSIGNEDFILENAME) select STORYCODE,HEADING,COMMENTS,KEYWORDS,SOURCE,REFERENCEINFO,'New'," & CInt(Version) + 1 & ",MULTIPLECENTERS,PUBLISHED,Author,'" & Empcode & "',FILEPATH,DATEINTENDED,'" & Priority & "',SOURCECODE,getdate(),STORY,LANGUAGECODE,ASSIGNED,DESKCODE,DESKPRIORITY,STYFILE,NEWSTORY,TEXTFILE,getdate(),SLUG,COLS,DEPTH,ISPRESSRELEASE,NO_OF_STORY,MARKER,ArchiveStoryCode,TransferStoryCode,Pickedby,mergecoode,category,publicationcode,manual_filename,article_type,email_reference,reference_filename,mail_to,'',Is_Reference,Is_Accepted as Is_Acpt,Is_Hardcopy,Page_Acquired as Pg_Aq,Article_Reference_Number as Ref_No,Acknowledgement_Sent,ProofReadBy,original_author,wire_id,centercode,ASSIGNEDFILENAME  from storyinfo where storycode='" & Trim(stkno1) & "' AND VERSION=(select max(version) from storyinfo b where b.storycode=storyinfo.storycode)"
            str = convertquery.changequery(str)
            ' This insert is sent through getqueryresult, and the returned result is not used.
            conn.getqueryresult(str)


            ' VersionCode is Version + 1, the row just inserted, so the assignment points at the
            ' new version; a latest version of 3 gives 4.
            str = "Insert into StoryAssignmentDetails(Sno,Assignedto,StoryCode,VersionCode,DueDate,InchargePriority,Comments) values ('" & maxid & "','" & empname & "','" & stkno1 & "','" & CInt(Version) + 1 & "','" & Date.Now.ToString(dformat) & "','" & Priority & "','" & msg & "')"
            conn.executenonquery1(str)

            q = getemployeename(empname)
            Reject_Msg = "-> Story assign by " & EmployeeName & " to " & q & " at " & Date.Now.ToLongTimeString & vbNewLine
            ' The log entry goes under the code passed in, even when the group's main code was
            ' used for the writes.
            Storylog(Storycode, Reject_Msg)
            MsgBox("Story successfully assigned", MsgBoxStyle.Information, "Galvevo")

        Catch ex As Exception
            MsgBox("functionclass_assignstory" & ex.Message)
            getfunction.createLogFile("functionclass_assignstory :" & ex.Message)

        End Try
    End Function
End Class
