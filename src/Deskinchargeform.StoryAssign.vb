' Handles the desk's assign button, which hands each ticked story in DataGridViewStory to the
' employee picked in comassign. The form-level cavarcode selects the grid mode, and each mode
' sends a ticked row to a different getfunction call: plain assign and reassign, rejected,
' approval, archive, bureau and wire merge-assign. Several modes first ask employeeworkstatus
' whether another user holds the story, and stop the whole click if one does. Some modes also
' refuse stories dated before the 04:00 day boundary. After the loop the grid is reloaded, and any
' exception is shown and written to the log file.
Partial Public Class Deskinchargeform
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rows are handled in grid order, and each handled row's tick is cleared. An early Exit Sub
    ''' therefore keeps the work already done for earlier rows, and later rows stay ticked for
    ''' another try.
    ''' </summary>
    Private Sub Cmdassign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmdassign.Click
        Dim empds As New DataSet
        Dim assignid, storycode, usingby, empquery As String

        Dim msg As String = ""
        ' counts and the "~"-joined ret are filled only in Wir_bas mode. mergeans starts at zero,
        ' which matches neither Yes nor No, so the first Wir_bas row with a priority asks the
        ' merge question.
        Dim counts, mergeans As Int32
        Dim ret As String
        ' Set by branches whose getfunction call changes what the grid shows. Outside Str_Ass mode
        ' it triggers fillstoryassigner after the loop.
        Dim refill As Boolean = False
        Try


            ' Groups "2" and "6" may not assign at all, and the check runs before any lookup or
            ' grid change.
            If GroupCode = "2" Or GroupCode = "6" Then
                MsgBox("You do not have the rights to assign the story", MsgBoxStyle.Information, "Galvevo")
                Exit Sub
            End If

            ' The priority combo's text is read once and used for every row. A branch without the
            ' "Low" fallback passes it on unchanged.
            msg = cmbpriorty.Text
            If comassign.Text = "" Then
                MsgBox("Please select an employee to assign/reassign story", MsgBoxStyle.Information, "Assign/Reassign") : Exit Sub
            End If
            ' The employee is found by matching "firstname lastname" against the trimmed combo
            ' text, with quotes doubled for SQL. A name typed as "X O'Y " is therefore sent as 'X
            ' O''Y'.
            empquery = "select employeecode from employee where firstname + ' ' + lastname ='" & Replace(Trim(comassign.Text), "'", "''") & "'"
            ' Only this lookup goes through convertquery.changequery; the later queries run as
            ' written.
            empquery = convertquery.changequery(empquery)
            empds = conn.getqueryresult(empquery)
            ' If several employees share the full name, the first row returned supplies assignid.
            If empds.Tables(0).Rows.Count > 0 Then
                assignid = empds.Tables(0).Rows(0).Item("employeecode").ToString
            Else
                MsgBox("This employee does not exist.", MsgBoxStyle.Information, "Assign/Reassign") : empds.Dispose() : empds = Nothing : Exit Sub
            End If
            counts = 0
            ' Pre-pass for merge-assign: with rows A1 and B2 ticked, counts becomes 2 and ret
            ' becomes "A1~B2~". ret starts as Nothing, which VB concatenates as an empty string.
            If cavarcode = "Wir_bas" Then
                For i As Integer = 0 To DataGridViewStory.Rows.Count - 1
                    If DataGridViewStory.Rows(i).Cells(0).Value = True Then
                        counts = counts + 1
                        ret = ret & getfunction.getgridval(DataGridViewStory, "Storycode", i) & "~"
                    End If
                Next
            End If
            ' Main pass: a ticked row is sent to the branch for the current cavarcode, with
            ' Str_Ass handled first and every other mode in the Else part.
            For i As Integer = 0 To DataGridViewStory.Rows.Count - 1
                If DataGridViewStory.Rows(i).Cells(0).Value = True And cavarcode = "Str_Ass" Then
                    ' In Str_Ass mode only New or TempSave rows are handled. A ticked row with any
                    ' other status is skipped and keeps its tick.
                    If DataGridViewStory.Rows(i).Cells(0).Value = True And (DataGridViewStory.Rows(i).Cells("Status").Value = "New" Or DataGridViewStory.Rows(i).Cells("Status").Value = "TempSave") Then
                        ' Assigned decides the path. A null value goes to assignstory with "yes".
                        ' A value other than "Y" goes to the checked assignstory with "no". "Y"
                        ' goes to the reassign prompt.
                        If (Not IsDBNull(DataGridViewStory.Rows(i).Cells("Assigned").Value)) Then
                            If DataGridViewStory.Rows(i).Cells("Assigned").Value <> "Y" Then
                                ' The tick is cleared before the checks, so when a check ends the
                                ' click this row is left unticked but not assigned.
                                DataGridViewStory.Rows(i).Cells(0).Value = False
                                storycode = getfunction.getgridval(DataGridViewStory, "Storycode", i)
                                ' employeeworkstatus gives the name of whoever has the story open,
                                ' or an empty string when nobody does. Any non-empty result ends
                                ' the whole click, not just this row.
                                usingby = getfunction.employeeworkstatus(storycode, Empcode)
                                If usingby = "" Then
                                ElseIf EmployeeName = usingby Then
                                    MsgBox("This story is already being used by you", MsgBoxStyle.Information, "Assign/Reassign") : Exit Sub
                                Else
                                    MsgBox("This story is already being used by " & usingby, MsgBoxStyle.Information, "Assign/Reassign") : Exit Sub
                                End If
                                ' The latest storydate for the code decides whether the story
                                ' belongs to the current working day.
                                Dim selctdte As String = "select max(storydate) from storyinfo where storycode='" & Replace(storycode, "'", "''") & "'"
                                Dim newsds As New DataSet
                                Dim fromdte As Date
                                newsds = conn.getqueryresult(selctdte)
                                If newsds.Tables(0).Rows.Count > 0 Then
                                    ' The working day starts at 04:00. At 02:30 the cutoff is
                                    ' 04:00 yesterday, and at 09:00 it is 04:00 today. A story
                                    ' last dated before the cutoff is refused.
                                    If Date.Now.Hour < 4 Then
                                        ' The date and time are joined as text and parsed back by
                                        ' CDate under the current culture.
                                        fromdte = CDate(Date.Today.AddDays(-1) & " 04:00:00")
                                    Else
                                        fromdte = CDate(Date.Today & " 04:00:00")
                                    End If
                                    If CDate(newsds.Tables(0).Rows(0).Item(0)) < fromdte Then
                                        MsgBox("You can't assign previous days story. If you want to use it then open the story and save once")
                                        Exit Sub
                                    End If
                                End If
                                newsds.Dispose()
                                If msg <> "" And msg <> "Priority" Then
                                    getfunction.assignstory(storycode, assignid, msg, "no")
                                Else
                                    getfunction.assignstory(storycode, assignid, "Low", "no")

                                End If


                                DataGridViewStory.Rows(i).Cells(0).Value = False
                            Else
                                If DataGridViewStory.Rows(i).Cells(0).Value = True And DataGridViewStory.Rows(i).Cells("Status").Value <> "Transfer" And DataGridViewStory.Rows(i).Cells("Assigned").Value = "Y" Then
                                    Dim mss As Integer
                                    ' The question is asked for each ticked row already marked
                                    ' Assigned, so three such rows give three prompts.
                                    mss = MsgBox("Do you want to reassign this story?", MsgBoxStyle.YesNo, "Galvevo")
                                    ' No leaves the story as it is.
                                    If mss = MsgBoxResult.No Then
                                    Else
                                        ' Reassigning skips the in-use and previous-day checks
                                        ' that the first assignment runs.
                                        storycode = getfunction.getgridval(DataGridViewStory, "Storycode", i)
                                        If msg <> "" And msg <> "Priority" Then
                                            getfunction.reassignstory(storycode, assignid, msg)
                                        Else
                                            getfunction.reassignstory(storycode, assignid, "Low")
                                        End If

                                        DataGridViewStory.Rows(i).Cells(0).Value = False
                                        ' The grid is refilled after the loop, so later iterations
                                        ' still read the rows that were ticked.
                                        refill = True
                                    End If
                                End If
                            End If
                        Else
                            ' A null Assigned value goes straight to assignstory with "yes",
                            ' without the in-use or date checks, and asks for a refill.
                            DataGridViewStory.Rows(i).Cells(0).Value = False
                            storycode = getfunction.getgridval(DataGridViewStory, "Storycode", i)
                            If msg <> "" And msg <> "Priority" Then
                                getfunction.assignstory(storycode, assignid, msg, "yes")
                            Else
                                getfunction.assignstory(storycode, assignid, "Low", "yes")
                            End If

                            DataGridViewStory.Rows(i).Cells(0).Value = False
                            refill = True

                        End If
                    End If
                Else

                    ' My_Bas runs the same in-use and date checks as Str_Ass, then notifies the
                    ' assignee. Unlike the later branches, the notice is not limited to other
                    ' employees.
                    If DataGridViewStory.Rows(i).Cells(0).Value = True And cavarcode = "My_Bas" Then

                        DataGridViewStory.Rows(i).Cells(0).Value = False
                        storycode = getfunction.getgridval(DataGridViewStory, "Storycode", i)
                        Dim vars As String = getfunction.employeeworkstatus(storycode, Empcode)
                        If vars = "" Then
                        ElseIf EmployeeName = vars Then
                            MsgBox("This story is already being used by your id", MsgBoxStyle.Information, "Assign/Reassign") : Exit Sub
                        Else
                            MsgBox("This story is being used by " & vars, MsgBoxStyle.Information, "Assign/Reassign") : Exit Sub
                        End If
                        Dim newsds As New DataSet
                        Dim fromdte As Date
                        Dim selctdte As String = "select max(storydate) from storyinfo where storycode='" & Replace(storycode, "'", "''") & "'"
                        newsds = conn.getqueryresult(selctdte)
                        If newsds.Tables(0).Rows.Count > 0 Then
                            If Date.Now.Hour < 4 Then
                                fromdte = CDate(Date.Today.AddDays(-1) & " 04:00:00")
                            Else
                                fromdte = CDate(Date.Today & " 04:00:00")
                            End If
                            If CDate(newsds.Tables(0).Rows(0).Item(0)) < fromdte Then
                                MsgBox("You can't assign previous days story. If you want to then open the story and save once")
                                Exit Sub
                            End If
                        End If
                        newsds.Dispose()
                        ' An empty priority, or the combo's "Priority" placeholder, falls
                        ' back to "Low", as in the other branches.
                        If msg <> "" And msg <> "Priority" Then
                            getfunction.assignstory(storycode, assignid, msg, "no")
                        Else
                            getfunction.assignstory(storycode, assignid, "Low", "no")
                        End If
                        Dim logst As New DataSet
                        ' The single logtrack row for the assignee gives ipadd, and block_pop
                        ' comes from LOGTRACK_NEW for the same employee code.
                        Dim query As String = "select ipadd,(select ipadd from LOGTRACK_NEW where employeecode='" & Replace(assignid, "'", "''") & "') as block_pop from logtrack where login_name='" & Replace(assignid, "'", "''") & "'"
                        logst = conn.getqueryresult(query)
                        If logst.Tables(0).Rows.Count > 0 Then
                            Dim returnosuserid, smsmail As String
                            returnosuserid = logst.Tables(0).Rows(0).Item(0).ToString
                            smsmail = logst.Tables(0).Rows(0).Item(1).ToString
                            ' block_pop is split on "~", and its second field controls the notice.
                            ' "abc~N" sends it, and so does a value without "~", including an
                            ' empty one. "abc~Y" does not.
                            If smsmail.Split("~").Length > 1 Then
                                If smsmail.Split("~")(1).ToString = "N" Then
                                    sens_msg(EmployeeName, returnosuserid)
                                End If
                            Else
                                sens_msg(EmployeeName, returnosuserid)
                            End If

                        End If
                    ElseIf DataGridViewStory.Rows(i).Cells(0).Value = True And cavarcode = "Rej_bas" Then
                        ' Rej_bas passes the combo text to rejectedstoryassign as it stands,
                        ' without the "Low" fallback, and it does not notify the assignee.
                        DataGridViewStory.Rows(i).Cells(0).Value = False
                        storycode = getfunction.getgridval(DataGridViewStory, "Storycode", i)
                        Dim vars As String = getfunction.employeeworkstatus(storycode, Empcode)
                        If vars = "" Then
                        ElseIf EmployeeName = vars Then
                            MsgBox("This story is already being used by your id", MsgBoxStyle.Information, "Assign/Reassign") : Exit Sub
                        Else
                            MsgBox("This story is being used by " & vars, MsgBoxStyle.Information, "Assign/Reassign") : Exit Sub
                        End If
                        Dim newsds As New DataSet
                        Dim fromdte As Date
                        Dim selctdte As String = "select max(storydate) from storyinfo where storycode='" & Replace(storycode, "'", "''") & "'"
                        newsds = conn.getqueryresult(selctdte)
                        If newsds.Tables(0).Rows.Count > 0 Then
                            If Date.Now.Hour < 4 Then
                                fromdte = CDate(Date.Today.AddDays(-1) & " 04:00:00")
                            Else
                                fromdte = CDate(Date.Today & " 04:00:00")
                            End If
                            If CDate(newsds.Tables(0).Rows(0).Item(0)) < fromdte Then
                                MsgBox("You can't assign previous days story. If you want to then open the story and save once")
                                Exit Sub
                            End If
                        End If
                        newsds.Dispose()
                        Call getfunction.rejectedstoryassign(storycode, assignid, msg)
                        refill = True
                    ElseIf DataGridViewStory.Rows(i).Cells(0).Value = True And cavarcode = "Wir_bas" Then
                        ' In Wir_bas mode the priority combo only decides how the merge question
                        ' is asked; every assign call here uses "Low".
                        DataGridViewStory.Rows(i).Cells(0).Value = False
                        storycode = getfunction.getgridval(DataGridViewStory, "Storycode", i)

                        If msg <> "" And msg <> "Priority" Then
                            ' With a priority chosen, the question is asked once per click on the
                            ' first ticked row, even when counts is 1. The stored answer is reused
                            ' for the remaining rows.
                            If mergeans = MsgBoxResult.Yes Or mergeans = MsgBoxResult.No Then

                            ElseIf mergeans <> MsgBoxResult.Yes Then
                                mergeans = MsgBox("Do you want to merge assign the story", MsgBoxStyle.YesNo, "Galvevo Merge")
                            End If
                            ' A "yes" assigns every collected code in one call, reloads the
                            ' grid and ends the click. This skips the notification and any
                            ' remaining rows.
                            If counts > 1 Then
                                If mergeans = MsgBoxResult.Yes Then
                                    ' assignstory_Wire_New_take receives the whole ret list from
                                    ' the pre-pass, such as "A1~B2~", rather than the current
                                    ' row's code.
                                    getfunction.assignstory_Wire_New_take(ret, assignid, "Low")
                                    ' The merge path reloads through comgo_Click itself but leaves
                                    ' the employee combo filled.
                                    comgo_Click(sender, e)
                                    Exit Sub
                                End If
                            End If
                            getfunction.assignstory_Wire_New(storycode, assignid, "Low")
                        Else
                            ' Without a priority, the question is asked only when counts exceeds
                            ' 1, and again at each row after a No. Three ticked rows answered No
                            ' three times are each assigned on their own.
                            If counts > 1 Then
                                Dim mss As Integer
                                mss = MsgBox("Do you want to merge-assign the story", MsgBoxStyle.YesNo, "Galvevo Merge")
                                If mss = MsgBoxResult.Yes Then
                                    getfunction.assignstory_Wire_New_take(ret, assignid, "Low")
                                    comgo_Click(sender, e)
                                    Exit Sub
                                End If
                            End If
                            getfunction.assignstory_Wire_New(storycode, assignid, "Low")
                        End If

                        ' Assigning to yourself sends no notice. Otherwise the second column of
                        ' the assignee's logtrack row is passed to sens_msg with the current
                        ' user's name.
                        If assignid <> Empcode Then
                            Dim usertable As New DataSet
                            Dim Query As String = "select * from logtrack where login_name='" & Replace(assignid, "'", "''") & "'"
                            usertable = conn.getqueryresult(Query)
                            If usertable.Tables(0).Rows.Count > 0 Then
                                Dim user As String = usertable.Tables(0).Rows(0).Item(1).ToString
                                sens_msg(EmployeeName, user)

                            End If
                        End If
                        DataGridViewStory.Rows(i).Cells(0).Value = False
                    ElseIf DataGridViewStory.Rows(i).Cells(0).Value = True And cavarcode = "Arc_Bas" Then
                        ' Archive mode reads storycode and version straight from the cells and
                        ' asks getArchiveCurTab_Info about them. Any non-empty answer is shown and
                        ' ends the click.
                        Dim st, version, creby, ret1, currentuser As String
                        st = DataGridViewStory.Rows(i).Cells("storycode").Value.ToString
                        version = DataGridViewStory.Rows(i).Cells("version").Value.ToString

                        If DataGridViewStory.Rows(i).Cells(0).Value = True Then
                            ret1 = getfunction.getArchiveCurTab_Info(st, version)
                            If ret1.Trim() <> "" Then
                                MsgBox(ret1, MsgBoxStyle.Information, "Assign/Reassign") : Exit Sub
                            Else
                                creby = assignid
                                Dim od As New clsReadXML
                                ' allemployee.xml under the startup path maps the assignee's
                                ' employeecode to a deskcode. CreateNewStory_Archive receives that
                                ' deskcode along with assignid as creator, always with "Low".
                                currentuser = od.readXML(Application.StartupPath & filepathspretor & "allemployee.xml", "employeecode", "deskcode", assignid)
                                getfunction.CreateNewStory_Archive(st, version, currentuser, creby, "Low")
                                DataGridViewStory.Rows(i).Cells(0).Value = False
                                If assignid <> Empcode Then
                                    Dim usertable As New DataSet
                                    Dim Query As String = "select * from logtrack where login_name='" & Replace(assignid, "'", "''") & "'"
                                    usertable = conn.getqueryresult(Query)
                                    If usertable.Tables(0).Rows.Count > 0 Then
                                        Dim user As String = usertable.Tables(0).Rows(0).Item(1).ToString
                                        sens_msg(EmployeeName, user)

                                    End If
                                End If
                            End If
                        End If
                    ElseIf DataGridViewStory.Rows(i).Cells(0).Value = True And cavarcode = "App_bas" Then
                        ' App_bas runs the in-use check but no date check, keeps the "Low"
                        ' fallback, and neither notifies nor refills.
                        DataGridViewStory.Rows(i).Cells(0).Value = False
                        storycode = getfunction.getgridval(DataGridViewStory, "Storycode", i)
                        Dim vars As String = getfunction.employeeworkstatus(storycode, Empcode)
                        If vars = "" Then
                        ElseIf EmployeeName = vars Then
                            MsgBox("This story is already being used by your id", MsgBoxStyle.Information, "Assign/Reassign") : Exit Sub
                        Else
                            MsgBox("This story is already being used by " & vars, MsgBoxStyle.Information, "Assign/Reassign") : Exit Sub
                        End If
                        If msg <> "" And msg <> "Priority" Then
                            getfunction.Reassignstory_Approved(storycode, assignid, msg)
                        Else
                            getfunction.Reassignstory_Approved(storycode, assignid, "Low")
                        End If
                        DataGridViewStory.Rows(i).Cells(0).Value = False


                    ElseIf DataGridViewStory.Rows(i).Cells(0).Value = True And cavarcode = "For_App" Then
                        ' For_App matches App_bas, except that it calls Reassignstory_forApproval
                        ' and notifies an assignee other than the current user.
                        DataGridViewStory.Rows(i).Cells(0).Value = False
                        storycode = getfunction.getgridval(DataGridViewStory, "Storycode", i)
                        Dim vars As String = getfunction.employeeworkstatus(storycode, Empcode)
                        If vars = "" Then
                        ElseIf EmployeeName = vars Then
                            MsgBox("This story is already being used by your id", MsgBoxStyle.Information, "Assign/Reassign") : Exit Sub
                        Else
                            MsgBox("This story is already being used by " & vars, MsgBoxStyle.Information, "Assign/Reassign") : Exit Sub
                        End If
                        If msg <> "" And msg <> "Priority" Then
                            getfunction.Reassignstory_forApproval(storycode, assignid, msg)
                        Else
                            getfunction.Reassignstory_forApproval(storycode, assignid, "Low")
                        End If

                        DataGridViewStory.Rows(i).Cells(0).Value = False

                        If assignid <> Empcode Then
                            Dim usertable As New DataSet
                            Dim Query As String = "select * from logtrack where login_name='" & Replace(assignid, "'", "''") & "'"
                            usertable = conn.getqueryresult(Query)
                            If usertable.Tables(0).Rows.Count > 0 Then
                                Dim user As String = usertable.Tables(0).Rows(0).Item(1).ToString
                                sens_msg(EmployeeName, user)

                            End If
                        End If

                    ElseIf DataGridViewStory.Rows(i).Cells(0).Value = True And cavarcode = "Bue_bas" Then
                        Dim st, tp, bureau, sendst, newcode As String
                        ' Bureau mode hands the cell's storycode and assignid to
                        ' Assign_Bureau_Story with no in-use, date or priority handling, then
                        ' notifies as the other branches do.
                        st = DataGridViewStory.Rows(i).Cells("storycode").Value.ToString
                        bureau = "1"
                        If DataGridViewStory.Rows(i).Cells(0).Value = True Then
                            sendst = ""
                            If sendst.Trim() <> "" Then
                                MsgBox(sendst, MsgBoxStyle.Information, "Assign/Reassign") : Exit Sub
                            Else
                                newcode = assignid
                                Dim od As New clsReadXML
                                tp = od.readXML(Application.StartupPath & filepathspretor & "allemployee.xml", "employeecode", "deskcode", assignid)
                                getfunction.Assign_Bureau_Story(st, newcode)
                                DataGridViewStory.Rows(i).Cells(0).Value = False
                                If assignid <> Empcode Then
                                    Dim usertable As New DataSet
                                    Dim Query As String = "select * from logtrack where login_name='" & Replace(assignid, "'", "''") & "'"
                                    usertable = conn.getqueryresult(Query)
                                    If usertable.Tables(0).Rows.Count > 0 Then
                                        Dim user As String = usertable.Tables(0).Rows(0).Item(1).ToString
                                        sens_msg(EmployeeName, user)

                                    End If
                                End If
                            End If
                        End If

                    End If
                End If
            Next
            ' Str_Ass is left out here because its own block below always refills.
            If refill And cavarcode <> "Str_Ass" Then
                fillstoryassigner()
            End If
            ' The success message and refill appear only in Str_Ass mode. The other modes finish
            ' silently apart from the reloads below.
            If cavarcode = "Str_Ass" Then
                MsgBox("Story successfully assigned", MsgBoxStyle.Information, "Galvevo")
                fillstoryassigner()
            End If
            ' The employee combo is cleared and comgo_Click runs on every normal finish, whatever
            ' the mode.
            comassign.Text = ""
            comgo_Click(sender, e)


            Exit Sub
        Catch ex As Exception
            ' An exception stops the loop where it happened. Rows handled before it stay assigned,
            ' and the message is both shown and written through createLogFile.
            MsgBox("Cmdassign_Click," & ex.Message)
            getfunction.createLogFile("Cmdassign_Click :" & ex.Message)
        End Try
    End Sub

End Class
