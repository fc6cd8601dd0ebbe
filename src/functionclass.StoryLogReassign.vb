' Provides lookup, story-log and story-assignment helpers that build SQL text, pass most of it
' through convertquery.changequery and run it through conn. The lookups return the first matching
' value. Storylog appends to or creates a storylog row for a story code. Rows in employeework
' record which employee currently has a story open. reassignstory ties these together: it runs a
' chain of guard queries, then writes an assignment header, blocks older detail rows, updates
' StoryInfo, inserts a new detail row and calls Storylog. Every method catches exceptions, shows
' the message in a message box and writes it through getfunction.createLogFile.
Imports System.Data
Imports System.Data.OleDb
Imports System.Web
Imports System.IO
Imports System.Data.SqlClient
Imports System.Drawing.Imaging

Partial  Public Class functionclass
#Region "Global Veriable Decleration"
#Region "Masters Functions & Declarations"
#Region "General textbox untility"
    ''' <summary>
    ''' Returns the centercode of the first center whose description equals centerName, with single
    ''' quotes doubled so the name stays inside the SQL literal. When no row matches, result is
    ''' never assigned and Nothing is returned; after a caught exception the function also returns
    ''' Nothing.
    ''' </summary>
    Public Function getcentercode(ByVal centerName As String)
        Dim ds As New DataSet
        Dim result As String
        Dim qry As String
        Try
            qry = "Select centercode from centers where description='" & Replace(centerName, "'", "''") & "'"
            qry = convertquery.changequery(qry)
            ds = conn.getqueryresult(qry)
            If ds.Tables(0).Rows.Count > 0 Then
                result = ds.Tables(0).Rows(0).Item("centercode").ToString()
            End If

            Return result
        Catch ex As Exception
            MsgBox("functionclass_getcentercode" & ex.Message)
            getfunction.createLogFile("functionclass_getcentercode :" & ex.Message)
        End Try

    End Function
    Public Function getemployeeid(ByVal empid As String)
        Dim ds As New DataSet
        Dim result As String
        Dim qry As String
        Try

            ' The name is compared with firstname, middlename and lastname joined by single
            ' spaces, so all three parts must line up that way. The alias renames the employeecode
            ' column to Employeefullname, and the value is read by position rather than by name.
            qry = "Select  employeecode Employeefullname from  employee where (firstname + ' ' + middlename + ' ' + lastname)='" & Replace(empid, "'", "''") & "'"
            qry = convertquery.changequery(qry)
            ds = conn.getqueryresult(qry)
            If ds.Tables(0).Rows.Count > 0 Then
                result = ds.Tables(0).Rows(0).ItemArray(0).ToString()
            End If

            Return result
        Catch ex As Exception
            MsgBox("functionclass_getemployeeid" & ex.Message)
            getfunction.createLogFile("functionclass_exitcms :" & ex.Message)
        End Try

    End Function
#End Region
#Region "Story log"
    ''' <summary>
    ''' When storylog already has a row for the story code, the new text is appended to that row's
    ''' description; otherwise a row is inserted with the server's current date and usercentercode.
    ''' </summary>
    Public Function Storylog(ByVal Storycode As String, ByVal description As String)
        Dim ds As New DataSet
        Dim qry As String
        Try
            qry = "Select storycode,description from  storylog where storycode='" & Replace(Storycode, "'", "''") & "'"
            qry = convertquery.changequery(qry)
            ds = conn.getqueryresult(qry)
            If ds.Tables(0).Rows.Count > 0 Then
                ' The stored description is cast to nvarchar(max) before concatenation, and the
                ' new text follows a single space.
                qry = "Update storylog set description= convert(nvarchar(max),description) + ' ' + '" & Replace(description, "'", "''") & "' " & " where storycode='" & Replace(Storycode, "'", "''") & "'"
                qry = convertquery.changequery(qry)
                conn.executenonquery1(qry)
           
            Else
                qry = "insert into storylog(Storycode,description,storydate,centercode)values('" & Replace(Storycode, "'", "''") & "','" & Replace(description, "'", "''") & "',getdate(),'" & usercentercode & "')"
                qry = convertquery.changequery(qry)
                conn.executenonquery1(qry)

            End If
        Catch ex As Exception
            MsgBox("functionclass_Storylog" & ex.Message)
            getfunction.createLogFile("functionclass_Storylog :" & ex.Message)
        End Try
    End Function
#End Region
#Region "Story Assignment"
    ''' <summary>
    ''' Deleting every employeework row for the story before the insert leaves the given employee as
    ''' its only holder; running the insert first would let the delete remove the new row too.
    ''' Neither statement goes through changequery.
    ''' </summary>
    Public Function employeeworkenrty(ByVal empworkstorycode As String, ByVal empworkcode As String)
        Try
            conn.executenonquery1("delete from employeework where storycode='" & Replace(empworkstorycode, "'", "''") & "'")
            conn.executenonquery1("insert into employeework(empcode,storycode) values('" & Replace(empworkcode, "'", "''") & "','" & Replace(empworkstorycode, "'", "''") & "')")
        Catch ex As Exception
            MsgBox("functionclass_employeeworkenrty" & ex.Message)
            getfunction.createLogFile("functionclass_employeeworkenrty :" & ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Only the row pairing this story with this employee is removed, so another employee's row for
    ''' the same story is kept.
    ''' </summary>
    Public Function employeeworkdelete(ByVal empworkstorycode As String, ByVal empworkcode As String)
        Try
            conn.executenonquery1("delete from employeework where storycode='" & Replace(empworkstorycode, "'", "''") & "' and empcode='" & Replace(empworkcode, "'", "''") & "'")
        Catch ex As Exception
            MsgBox("functionclass_employeeworkdelete" & ex.Message)
            getfunction.createLogFile("functionclass_employeeworkdelete :" & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Returns the full name of the employee on the first employeework row for the story, found
    ''' through a correlated subquery, or an empty string when no row exists. empworkcode is not
    ''' used in the query.
    ''' </summary>
    Public Function employeeworkstatus(ByVal empworkstorycode As String, ByVal empworkcode As String)
        Dim ds As New DataSet
        Dim qry As String
        Try
            qry = "select (Select (firstname + ' ' + middlename + ' ' + lastname) as username from employee where employeecode=empcode) as username from employeework where storycode='" & Replace(empworkstorycode, "'", "''") & "'"
            qry = convertquery.changequery(qry)
            ds = conn.getqueryresult(qry)
            Dim Empname As String
            If ds.Tables(0).Rows.Count > 0 Then
                Empname = ds.Tables(0).Rows(0).Item("username").ToString()
            Else
                Empname = ""
            End If
            Return Empname
        Catch ex As Exception
            MsgBox("functionclass_employeeworkstatus" & ex.Message)
            getfunction.createLogFile("functionclass_employeeworkstatus :" & ex.Message)
        End Try
    End Function
#End Region
#Region "Reassign Story"
    ''' <summary>
    ''' Each guard that fails shows a message and exits before any write. The writes run only when
    ''' the story is not already actively assigned to empname, nobody holds it in employeework, its
    ''' latest version has status Transfer, and that version has no page placement.
    ''' </summary>
    Public Function reassignstory(ByVal Storycode As String, ByVal empname As String, Optional ByVal priority As String = "Low")
        Dim Comments As String
        Dim ds As New DataSet
        Dim sno As Integer
        Try
            Dim assigncolumn As String
            Dim qry, qrytext, qrytext1, versioencode, pageno, qry_last, storycode1 As String
            storycode1 = Storycode
            Dim Date1 As String = Format(Date.Today, dformat1)
            ' Blocked<>'Y' limits the count to live assignment rows, because the write step
            ' further down marks earlier rows as blocked.
            qry = "select count(*) from StoryAssignmentDetails where  Blocked<>'Y' and StoryCode='" & Replace(storycode1, "'", "''") & "' and ASSIGNEDTO='" & Replace(empname, "'", "''") & "'"
            ds = conn.getqueryresult(qry)

            ' The count is read as text and compared with 0 through Visual Basic's implicit
            ' conversion.
            If ds.Tables(0).Rows(0).ItemArray(0).ToString() > 0 Then
                MsgBox(Storycode & " is already assigned to same user")
                Exit Function
            Else
                ds.Dispose()
                ds = Nothing
            End If

            'ckech story open by user or not 
            qry = "select (select displayname from employee where employee.EMPLOYEECODE=employeework.empcode) as name,storycode from employeework where storycode='" & Replace(Storycode, "'", "''") & "'"
            ds = conn.getqueryresult(qry)
            If ds.Tables(0).Rows.Count > 0 Then
                MsgBox(storycode1 & " has opend and working by " & ds.Tables(0).Rows(0).Item("name").ToString, MsgBoxStyle.Critical, "Galvevo")
                Exit Function
            Else
                ds.Dispose()
                ds = Nothing
            End If

            qry = ""
            qry = "select count(*) from employeework where StoryCode='" & Replace(storycode1, "'", "''") & "'"
            ds = conn.getqueryresult(qry)
            If ds.Tables(0).Rows(0).ItemArray(0).ToString() > 0 Then
                MsgBox(storycode1 & "story is already in use")
                Exit Function
            Else
                ds.Dispose()
                ds = Nothing
            End If
            '--------------------------If Existing Story has been assigned or not -----
            qry = ""
            ' The subquery picks the highest version, so status and version come from the latest
            ' storyinfo row only. If the story has no row, Rows(0) throws and the catch block
            ' reports it.
            qry = "select status,version,isnull(assigned,'') from storyinfo Where StoryCode='" & Replace(storycode1, "'", "''") & "' and Version=(select max(version) from storyinfo where storycode='" & Replace(storycode1, "'", "''") & "')"
            qry = convertquery.changequery(qry)
            ds = conn.getqueryresult(qry)
            ' Only the status "Transfer" allows reassignment. Its version becomes the VersionCode
            ' of the new detail row unless the grouping step below replaces it.
            If ds.Tables(0).Rows(0).Item("status").ToString = "Transfer" Then
                versioencode = ds.Tables(0).Rows(0).Item("version").ToString()

            Else
                MsgBox("This story can't be reassigned", MsgBoxStyle.Information, "Reassign")
                Exit Function
            End If
            ds.Dispose()
            ds = Nothing
            qry = ""
            ' A row for the latest version means the story is already placed on a page, and the
            ' message shows the edition description and page number.
            qry = "Select storycode,pageno,(select description from editions where editioncode=STORYPAGEASSIGNMENTDETAILS.edsupcode) as edition from STORYPAGEASSIGNMENTDETAILS where storycode='" & Replace(storycode1, "'", "''") & "' and Versioncode=(select max(version) from storyinfo where storycode='" & Replace(storycode1, "'", "''") & "')"
            qry = convertquery.changequery(qry)
            ds = conn.getqueryresult(qry)
            If ds.Tables(0).Rows.Count > 0 Then
                MsgBox("This story is already on " & ds.Tables(0).Rows(0).ItemArray(2).ToString() & " - " & ds.Tables(0).Rows(0).ItemArray(1).ToString() & "page", MsgBoxStyle.Information, "Galvevo")
                Exit Function
            Else
                ds.Dispose()
                ds = Nothing
            End If


            qry = ""
            qry = "Select max(sno) from StoryAssignment"
            ds = conn.getqueryresult(qry)

            ' The next serial number is the current maximum plus one, or 1 when the table is
            ' empty; for example, a maximum of 41 gives sno 42.
            If IsDBNull(ds.Tables(0).Rows(0).ItemArray(0)) Then
                sno = 1
            Else
                sno = CDbl(ds.Tables(0).Rows(0).ItemArray(0).ToString()) + 1
            End If
            ds.Dispose()
            ds = Nothing
            qry = ""

            'for Grouping story------------

            qry = "select stcodemain  from multitakeassignment where (stcodemain='" & Replace(storycode1, "'", "''") & "' or charindex('" & Replace(storycode1, "'", "''") & "',stcodes)>0 ) and  tdate>'" & Date1 & "" & definetime & "'"
            ds = conn.getqueryresult(qry)
            If ds.Tables(0).Rows.Count > 0 Then
                storycode1 = ds.Tables(0).Rows(0).Item("stcodemain").ToString()
                qry = "select max(version) from storyinfo where storycode='" & Replace(storycode1, "'", "''") & "'"
                qry = convertquery.changequery(qry)
                ds = conn.getqueryresult(qry)
                versioencode = ds.Tables(0).Rows(0).ItemArray(0).ToString()
            Else
            End If


            ds.Dispose()
            ds = Nothing
            qry = ""

            ' The header records the assigning Empcode, the current time formatted with dformat,
            ' and the center. usercentercode is written without quotes, as a numeric literal.
            qry = "Insert into StoryAssignment(Sno,AssignedBy,AssignedDate,centercode) values(" & sno & ",'" & Empcode & _
               "','" & Format(Now, dformat) & "'," & usercentercode & ")"
            conn.executenonquery1(qry)

            qry = ""
            ' Blocking every existing detail row for the story before the insert leaves the new
            ' row as its only unblocked assignment, and that row is what the duplicate check at
            ' the top counts.
            qry = "UpDate StoryAssignmentDetails Set  Blocked='Y' where StoryCode='" & Replace(storycode1, "'", "''") & "' "
            conn.executenonquery1(qry)
            qry = ""
            ' Resets the latest version, found through getmaxversion, to status New with the new
            ' author and priority.
            qry = "UpDate StoryInfo Set Status='New' , assigned= 'Y',PRIORITY='" & Replace(priority, "'", "''") & "',AUTHOR='" & Replace(empname, "'", "''") & "' Where StoryCode='" & Replace(storycode1, "'", "''") & "' and Version=getmaxversion('" & Replace(storycode1, "'", "''") & "')"
            qry = convertquery.changequery(qry)
            conn.executenonquery1(qry)
            qry = ""
            ' The shared sno links this detail row to the header inserted above, and duedate takes
            ' the server's current date.
            qry = "Insert into StoryAssignmentDetails(Sno,Assignedto,StoryCode,VersionCode,InchargePriority,Comments,duedate) values ('" & sno & "','" & Replace(empname, "'", "''") & _
               "','" & Replace(storycode1, "'", "''") & "','" & Replace(versioencode, "'", "''") & "','" & Replace(priority, "'", "''") & "','" & Replace(Comments, "'", "''") & "',getdate())"
            qry = convertquery.changequery(qry)
            conn.executenonquery1(qry)
            '---------- Log Entry To Storylog
            Dim empname1 As String = getemployeename(empname)
            ' Names the current EmployeeName as the person who reassigned the story and the name
            ' that getemployeename returns for empname. The trailing line break keeps successive
            ' entries that Storylog appends on separate lines.
            qrytext = "-> Story reassign by " & EmployeeName & " to " & empname1 & " at " & Date.Now.ToLongTimeString & vbCrLf

            ' The original Storycode is used here, not a group main code that may have replaced
            ' it, so the entry is logged under the story the caller passed in.
            Storylog(Storycode, qrytext)

            MsgBox("Story successfully assigned", MsgBoxStyle.Information, "Galvevo")
        Catch ex As Exception
            MsgBox("functionclass_reassignstory" & ex.Message)
            getfunction.createLogFile("functionclass_reassignstory :" & ex.Message)
        End Try

    End Function
#End Region
#End Region
#End Region
End Class
