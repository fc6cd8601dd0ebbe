' Two routines for an editorial client. One ends the current employee's session: it closes the
' open login record, clears that employee's session rows and then terminates the application. The
' other assigns wire stories to an employee. It first checks several tables so that no story is
' assigned twice, and only then creates the story and writes a log entry.
Imports System.Data.SqlClient
Imports CallProcess.ApplicationCaller
Imports INIFile
Partial Public Class functionclass

    
    Public Function exitcms()
        Try

            ' Single quotes are doubled so the code can sit inside the quoted SQL literals of
            ' every statement below.
            Dim safeEmpcode As String = Replace(Empcode, "'", "''")
            ' NOOFMIN is reset to null here so that the next statement, which only touches rows
            ' with a null NOOFMIN, recalculates the duration.
            conn.executenonquery1("update LOGININFO  set TIMEOUT='" + Format(Now(), dformat) + "' , NOOFMIN=null where EMPLOYEECODE='" + safeEmpcode + "' and timeout is null")
            ' This must run after the TIMEOUT update because datediff reads the timeout just
            ' written. For example, timein 09:00 and timeout 10:30 give 90 minutes.
            conn.executenonquery1(convertquery.changequery("update LOGININFO  set NOOFMIN=datediff(n,timein,timeout) where EMPLOYEECODE='" + safeEmpcode + "' and  NOOFMIN is null"))
            conn.executenonquery1("delete from employeework where empcode='" + safeEmpcode + "'")
            conn.executenonquery1("delete from todaysdesk where employeecode='" + safeEmpcode + "'")
            conn.executenonquery1("delete  from logtrack where login_name='" + safeEmpcode + "'")
            Dim Query As String
            Query = "delete from LOGTRACK_NEW where employeecode='" + safeEmpcode + "'"

            conn.executenonquery1(Query)
            ' End stops the whole process, so nothing after the Try block runs on success; on an
            ' exception the application keeps running.
            Formchat.NotifyIcon1.Dispose()
            End
        Catch ex As Exception
            MsgBox("functionclass_exitcms" + ex.Message)
            getfunction.createLogFile("functionclass_exitcms :" + ex.Message)
        End Try
    End Function
    Public Function assignstory_Wire_New_take(ByVal Storycode As String, ByVal empname As String, Optional ByVal Priority As String = "Low")
        Try

            Dim tdate As String
            Dim dset As New DataSet
            tdate = Format(Date.Today, dformat1)
            Dim query As String
            If Priority.ToLower = "priority" Then
                Priority = "Low"
            End If
            Dim Status As String = "assigned"
            Dim flag As Boolean = False
            Dim Combina As String

            ' Storycode holds codes separated by "~". The loop stops one short of UBound, so with
            ' "A~B~" the array is A, B and an empty string, and only A and B are processed.
            Dim Combina_Array() As String = Split(Storycode, "~")
            Combina = ""
            Dim i As Integer
            For i = 0 To UBound(Combina_Array) - 1

                Dim Storyc As String = Replace(Combina_Array(i), "'", "''")
                ' This builds a quoted IN-style list such as 'A','B', whose trailing comma is
                ' trimmed before use.
                Combina = Combina & "'" & Storyc & "',"

                query = "Select StoryCode from TempStoryAssignment where StoryCode='" & Storyc & "'"
                dset = conn.getqueryresult(query)
                ' Any one of the four checks finding a row marks the whole batch as already
                ' assigned or transferred.
                If dset.Tables(0).Rows.Count > 0 Then flag = True
                dset.Dispose()
                dset = Nothing

                query = "Select StoryCode from storyinfo where Wire_Id='" & Storyc & "' and centercode='" & Replace(usercentercode, "'", "''") & "' and publicationcode='" & Replace(publicationcode, "'", "''") & "'"
                dset = conn.getqueryresult(query)
                If dset.Tables(0).Rows.Count > 0 Then flag = True
                dset.Dispose()
                dset = Nothing
                query = "Select StoryCode from storyinfo where StoryCode='" & Storyc & "' and status='Transfer'"
                dset = conn.getqueryresult(query)
                If dset.Tables(0).Rows.Count > 0 Then flag = True
                dset.Dispose()
                dset = Nothing

                query = "Select StoryCode from storyinfo where StoryCode='" & Storyc & "' and isnull(assigned,'N')='Y'"
                query = convertquery.changequery(query)
                dset = conn.getqueryresult(query)
                If dset.Tables(0).Rows.Count > 0 Then flag = True
                dset.Dispose()
                dset = Nothing
            Next
            If flag = False Then
                Combina = Combina.Substring(0, Combina.Length - 1)
                ' The whole comma-joined list is passed as one argument, so every code in the
                ' batch is created together.
                CreateNewStory_Wire_take(Combina.ToString, "1", userdeskcode, EmployeeName, False, , empname)
                Dim empnametr As String
                empnametr = getemployeename(empname)
                Dim logtext As String = "-> Story assigned from wire by " & EmployeeName & " to " & empnametr & " at " & Date.Now.ToLongTimeString & vbNewLine
                Storylog(Storycode, logtext)
                MsgBox("Assign Successfully", MsgBoxStyle.Information, "Galvevo")

            Else
                MsgBox("This Story Already Assigned", MsgBoxStyle.OkOnly, "Assign/Transfer")
                Exit Function
            End If
        Catch ex As Exception
            MsgBox("functionclass_assignstory" + ex.Message)
            getfunction.createLogFile("functionclass_assignstory :" + ex.Message)
        End Try
    End Function

End Class
