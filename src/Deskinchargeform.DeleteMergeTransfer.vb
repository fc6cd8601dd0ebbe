' Handles the actions on ticked story rows (tick in Cells(0)) and the clicks on the story grid of
' the desk-incharge form. Delete, pending and transfer read Storycode and Version through
' getfunction.getgridval, call a getfunction routine per story and then reload the grid. Delete
' and transfer first stop at the first story that getfunction.employeeworkstatus reports as held.
' cavarcode, the current basket, and sometimes GroupCode decide which actions are allowed. Every
' handler shows its exception and logs it through getfunction.createLogFile.
Imports System.Data.SqlClient
Imports System.Data
Imports System.Linq
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Xml

Partial Public Class Deskinchargeform
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the grid version of each ticked story, but only in My_Bas or Str_Ass (compared
    ''' case-insensitively). A story held by anyone, this user included, stops the whole run with
    ''' Exit Sub. Earlier rows are already deleted, later rows keep their ticks and the grid is not
    ''' reloaded. With nothing ticked, the user is told and nothing is deleted.
    ''' </summary>
    Private Sub Cmddellete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmddellete.Click
        Dim m_flag As Boolean = False
        Dim ds As New DataSet
        Dim userstatus As String
        Try
            If LCase(cavarcode) = "my_bas" Then
                Dim i As Integer
                Dim Latest As Integer
                Dim r As String
                For i = 0 To DataGridViewStory.Rows.Count - 1
                    If DataGridViewStory.Rows(i).Cells(0).Value = True Then
                        m_flag = True
                        r = getfunction.getgridval(DataGridViewStory, "Storycode", i)
                        userstatus = getfunction.employeeworkstatus(r, Empcode)
                        ' An empty result means nobody holds the story; otherwise it is the
                        ' holder's name, compared with EmployeeName.
                        If userstatus = "" Then
                        Else
                            If EmployeeName = userstatus Then
                                MsgBox("This story is already being used by your id", MsgBoxStyle.Information, "Assign/Reassign")
                                Exit Sub
                            Else
                                MsgBox("This story is already being used by " & userstatus, MsgBoxStyle.Information, "Assign/Reassign")
                                Exit Sub
                            End If
                        End If
                        Latest = getfunction.getgridval(DataGridViewStory, "Version", i)
                        Dim quary As String = "select storycode,status,assigned from storyinfo where storycode=" & "'" & Replace(r, "'", "''") & "'" & " and version=" & "'" & Latest & "'"
                        ds = conn.getqueryresult(quary)

                        ' Assumes the grid's version still has a storyinfo row. In My Basket, a
                        ' story already at status Delete stops the run instead of being skipped.
                        If ds.Tables(0).Rows(0).Item("status").ToString = "Delete" Then
                            MsgBox("This story has been already deleted", MsgBoxStyle.Information, "Galvevo")
                            Exit Sub
                        Else
                            getfunction.deletestory(r, Latest)
                            DataGridViewStory.Rows(i).Cells(0).Value = False
                        End If
                    Else
                        DataGridViewStory.Rows(i).Cells(0).Value = False
                    End If
                Next
                If m_flag = False Then
                    MsgBox("Please select the story which you want to delete", MsgBoxStyle.Information, "Galvevo")
                    Exit Sub
                End If
                fillstoryassigner()
            ElseIf LCase(cavarcode) = "str_ass" Then
                Dim i As Integer
                Dim Latest As Integer
                Dim r As String
                For i = 0 To DataGridViewStory.Rows.Count - 1
                    If DataGridViewStory.Rows(i).Cells(0).Value = True Then
                        m_flag = True
                        r = getfunction.getgridval(DataGridViewStory, "Storycode", i)
                        userstatus = getfunction.employeeworkstatus(r, Empcode)
                        If userstatus = "" Then
                        Else
                            If EmployeeName = userstatus Then
                                MsgBox("This story is already being used by your id", MsgBoxStyle.Information, "Assign/Reassign")
                                Exit Sub
                            Else
                                MsgBox("This story is already being used by " & userstatus, MsgBoxStyle.Information, "Assign/Reassign")
                                Exit Sub
                            End If
                        End If
                        Latest = getfunction.getgridval(DataGridViewStory, "Version", i)

                        ' This test is case-sensitive, unlike the LCase test above. Only the exact
                        ' code Str_Ass reaches the status check; any other casing just unticks the
                        ' row.
                        If cavarcode = "Str_Ass" Then
                            Dim strQuery As String = "select status,isnull(assigned,'N') as assigned from storyinfo  where storycode='" + Replace(r, "'", "''") + "' and version='" + CStr(Latest) + "'"
                            ds = conn.getqueryresult(strQuery)
                            If ds.Tables(0).Rows.Count > 0 Then
                                ' Only a story still New and never assigned is deleted. NULL
                                ' assigned reads as 'N', and a single space also counts as
                                ' unassigned. Any other status is left alone without a message.
                                ' Unlike My Basket, an already deleted story is reported and the
                                ' loop goes on.
                                If ds.Tables(0).Rows(0).Item("status").ToString = "New" And (ds.Tables(0).Rows(0).Item("assigned").ToString = "N" Or ds.Tables(0).Rows(0).Item("assigned").ToString = " ") Then

                                    getfunction.deletestory(r, Latest)

                                ElseIf ds.Tables(0).Rows(0).Item("status").ToString = "Delete" Then
                                    MsgBox("Story has been already deleted", MsgBoxStyle.Information, "Galvevo")
                                    DataGridViewStory.Rows(i).Cells(0).Value = False
                                End If
                            End If
                        End If
                        DataGridViewStory.Rows(i).Cells(0).Value = False
                    Else
                        DataGridViewStory.Rows(i).Cells(0).Value = False
                    End If
                Next
                If m_flag = False Then
                    MsgBox("Please select the story which you want to delete", MsgBoxStyle.Information, "Galvevo")
                    Exit Sub
                End If
                fillstoryassigner()
            Else
                ' Any other basket only warns the user and clears every tick.
                MsgBox("You can delete the story only from Story Basket and My Basket window", MsgBoxStyle.Exclamation, "Galvevo")
                For i As Integer = 0 To DataGridViewStory.Rows.Count - 1
                    DataGridViewStory.Rows(i).Cells(0).Value = False
                Next
            End If
        Catch ex As Exception
            MsgBox("Cmddellete_Click," & ex.Message())
            getfunction.createLogFile("Cmddellete_Click :" & ex.Message())
        End Try
    End Sub


    ''' <summary>
    ''' Finds the chosen employee by exact 'first last' name, collects column 2 of each ticked row
    ''' in DGVmultyversionstory into a quoted list, and passes that list to getfunction.mergestory.
    ''' Values A1 and A2 give 'A1','A2'. Any value containing C aborts before the merge, and the
    ''' earlier rows have already lost their ticks by then.
    ''' </summary>
    Private Sub cmdmultymarge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdmultymarge.Click
        Dim ds As New DataSet
        Dim empName As String
        Dim employeecode As String
        Dim storylist As String
        Dim query As String
        Try
            If comtakeassign.Text = "" Then
                MsgBox("Please select an employee to reassign story", MsgBoxStyle.Information, "MargeAssign")
                Exit Sub
            End If
            query = "select employeecode from employee where firstname + ' ' + lastname =" + "'" + Trim(comtakeassign.Text).Replace("'", "''") + "'"
            query = convertquery.changequery(query)
            ds = conn.getqueryresult(query)
            If ds.Tables(0).Rows.Count > 0 Then
                employeecode = ds.Tables(0).Rows(0).Item("employeecode").ToString
            Else
                MsgBox("This employee does not exist.", MsgBoxStyle.Information, "MargeAssign")
                ds.Dispose()
                ds = Nothing
                Exit Sub
            End If
            For i As Integer = 0 To DGVmultyversionstory.Rows.Count - 1
                If DGVmultyversionstory.Rows(i).Cells(0).Value = False Then
                    Continue For
                Else
                    If InStr(DGVmultyversionstory.Rows(i).Cells(2).Value, "C") > 0 Then
                        MsgBox("These takes can not be merged")
                        Exit Sub
                    End If
                    storylist = storylist & "'" & DGVmultyversionstory.Rows(i).Cells(2).Value & "',"
                    DGVmultyversionstory.Rows(i).Cells(0).Value = False
                End If
            Next
            ' With nothing ticked, storylist is still Nothing, so Substring throws and the Catch
            ' reports it instead of calling mergestory.
            If storylist.Substring(Len(storylist) - 1, 1) = "," Then
                storylist = storylist.Substring(0, Len(storylist) - 1)
            End If
            getfunction.mergestory(storylist, employeecode)
        Catch ex As Exception
            MsgBox("cmdmultymarge_Click," & ex.Message())
            getfunction.createLogFile("cmdmultymarge_Click :" & ex.Message())
        End Try
    End Sub  ' no use of this button now


    ''' <summary>
    ''' Marks each ticked story pending at its grid version, only in basket My_Bas, compared
    ''' case-sensitively. Ticks are not cleared here, and fillstoryassigner reloads the grid
    ''' afterwards. Every other basket gets the 'desk does not exist' message.
    ''' </summary>
    Private Sub cmdpending_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdpending.Click
        Dim ds As New DataSet
        Try
            If cavarcode = "My_Bas" Then
                Dim i As Integer
                Dim latest As Integer
                Dim r As String
                For i = 0 To DataGridViewStory.Rows.Count - 1
                    If DataGridViewStory.Rows(i).Cells(0).Value = True Then
                        r = getfunction.getgridval(DataGridViewStory, "Storycode", i)
                        latest = getfunction.getgridval(DataGridViewStory, "Version", i)
                        getfunction.pendingstory(r, latest)
                    End If
                Next
                fillstoryassigner()
            Else
                MsgBox("This desk does not exist", MsgBoxStyle.Information, "Galvevo")
            End If
        Catch ex As Exception
            MsgBox("cmdpending_Click," & ex.Message())
            getfunction.createLogFile("cmdpending_Click :" & ex.Message())
        End Try
    End Sub

    ''' <summary>
    ''' Moves ticked stories to the desk named in comtransfer and messages that desk's logged-in
    ''' employees. The checks run in order: GroupCode 2 or 6 is refused, a desk must be chosen, its
    ''' description must match a desk in the user's centre and publication, and Arc_Bas cannot
    ''' transfer. Each ticked row is unticked first. A row whose PulledBy text is longer than 4
    ''' characters is skipped silently. A held story stops the run, leaving earlier transfers done
    ''' and the grid not reloaded.
    ''' </summary>
    Private Sub cmdtransfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdtransfer.Click
        Dim deskcode As String
        Dim ds As New DataSet
        Dim userstatus As String
        Dim query As String
        Dim storycode As String
        Dim Latest As Integer
        Try
            If GroupCode = "2" Or GroupCode = "6" Then
                MsgBox("You do not have the rights to transfer the story to a different desk", MsgBoxStyle.Information, "Galvevo")
                Exit Sub
            End If

            If comtransfer.Text = "" Then
                MsgBox("Please select a desk to transfer", MsgBoxStyle.Information, "Galvevo")
                Exit Sub
            End If
            Dim ds1 As New DataSet
            query = "Select Deskcode from desks where description=" + "'" + Trim(comtransfer.Text).Replace("'", "''") + "'" + " and centercode=" + "'" + usercentercode + "'" + " and publicationcode=" + "'" + (publicationcode) + "'"

            ds1 = conn.getqueryresult(query)
            If ds1.Tables(0).Rows.Count > 0 Then
                ' Deskcode is kept as text and spliced unquoted into the notification query below.
                deskcode = ds1.Tables(0).Rows(0).Item("Deskcode")
            Else
                MsgBox("This desk does not exist", MsgBoxStyle.Information, "Galvevo")
                Exit Sub
            End If

            If cavarcode = "Arc_Bas" Then
                MsgBox("You can't transfer from this basket", MsgBoxStyle.Information, "Galvevo")
                Exit Sub
            End If
            For i As Integer = 0 To DataGridViewStory.Rows.Count - 1
                If DataGridViewStory.Rows(i).Cells(0).Value = True Then
                    DataGridViewStory.Rows(i).Cells(0).Value = False
                    storycode = getfunction.getgridval(DataGridViewStory, "Storycode", i)
                    userstatus = getfunction.employeeworkstatus(storycode, Empcode)
                    If Len(getfunction.getgridval(DataGridViewStory, "PulledBy", i)) > 4 Then
                        Continue For
                    End If
                    If userstatus = "" Then
                    Else
                        If EmployeeName = userstatus Then
                            MsgBox("This story is already being used by your id", MsgBoxStyle.Information, "Assign/Reassign")
                            Exit Sub
                        Else
                            MsgBox("This story is already being used by " & userstatus, MsgBoxStyle.Information, "Assign/Reassign")
                            Exit Sub
                        End If
                    End If
                    Latest = getfunction.getgridval(DataGridViewStory, "Version", i)
                    getfunction.TransferStory(storycode, Latest, deskcode)
                    DataGridViewStory.Rows(i).Cells(0).Value = False

                    Dim ds2 As New DataSet
                    Dim strIP As String
                    ' Picks group-1 employees of the target desk who have a logtrack row. The
                    ' query runs once per transferred story, so two stories send two messages to
                    ' each of them.
                    query = "select employeecode,deskcode,logtrack.ipadd,isnull((select ipadd from LOGTRACK_NEW where employeecode=logtrack.login_name),'') as block_pop from employee,logtrack where employee.employeecode=logtrack.login_name and deskcode=" & deskcode & " and employee.groupcode=1"
                    ds2 = conn.getqueryresult(query)
                    If ds2.Tables(0).Rows.Count > 0 Then
                        For ai As Integer = 0 To ds2.Tables(0).Rows.Count - 1
                            strIP = ds2.Tables(0).Rows(ai).Item(2).ToString()
                            Dim block_pop As String = ds2.Tables(0).Rows(ai).Item(3).ToString()
                            Dim delimArr() As Char = {"~"c}
                            Dim words2() As String = block_pop.Split(delimArr)
                            ' The LOGTRACK_NEW value acts as a flag after '~'. 'x~N' sends the
                            ' message and 'x~Y' does not. A value without '~', including the empty
                            ' default from isnull, always sends it.
                            If words2.Length > 1 Then
                                Dim words1() As String = ds2.Tables(0).Rows(ai).Item(3).ToString().Split(delimArr)
                                If words1(1) = "N" Then
                                    sens_msg_trans(EmployeeName, strIP, desk_description)
                                End If
                            Else
                                sens_msg_trans(EmployeeName, strIP, desk_description)
                            End If
                        Next
                    End If

                Else

                End If
            Next
            comtransfer.Text = ""
            comgo_Click(sender, e)
        Catch ex As Exception
            MsgBox("cmdtransfer_Click," & ex.Message())
            getfunction.createLogFile("cmdtransfer_Click :" & ex.Message())
        End Try
    End Sub

    ''' <summary>
    ''' Stops picture cycling, takes mrow from the last selected cell and reads the story's status
    ''' at the version that getmaxversion returns. In Str_Ass, only a click in the column headed
    ''' 'box' matters, and it reaches gridfill only for New or TempSave stories. Every other basket
    ''' calls gridfill on any content click. If no status row comes back, nothing happens.
    ''' </summary>
    Private Sub DataGridViewStory_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewStory.CellContentClick
        Try
            tmrloadpic.Enabled = False
            Dim cel As DataGridViewCell
            For Each cel In DataGridViewStory.SelectedCells
                mrow = cel.RowIndex
            Next
            ' When mrow is empty, storycode keeps its value from an earlier click, and the status
            ' query then uses that story.
            If mrow = vbNullString Then
            Else
                storycode = getfunction.getgridval(DataGridViewStory, "Storycode", mrow)
            End If

            If DataGridViewStory.RowCount > 0 Then
                Dim ds As New DataSet
                Dim quary As String = "Select status from storyinfo where storycode=" & "'" & Replace(storycode, "'", "''") & "'" & " and version=getmaxversion('" & Replace(storycode, "'", "''") & "')"
                quary = convertquery.changequery(quary)
                ds = conn.getqueryresult(quary)
                If ds.Tables(0).Rows.Count > 0 Then
                    If LCase(cavarcode) = "str_ass" Then
                        If DataGridViewStory.Columns(e.ColumnIndex).HeaderText.ToLower() = "box" Then
                            If LCase(ds.Tables(0).Rows(0).Item("status").ToString) = "new" Or LCase(ds.Tables(0).Rows(0).Item("status").ToString) = "tempsave" Then
                                gridfill()
                            Else
                                MsgBox("You can't checked " & LCase(ds.Tables(0).Rows(0).Item("status").ToString) & " story", MsgBoxStyle.Information, "Galvevo")
                                Exit Sub
                            End If
                        Else

                        End If
                    Else
                        gridfill()
                    End If
                Else

                End If
            End If

        Catch ex As Exception
            MsgBox("DataGridViewStory_CellContentClick," & ex.Message())
            getfunction.createLogFile("DataGridViewStory_CellContentClick :" & ex.Message())
        End Try

    End Sub
    ''' <summary>
    ''' Opens a story in the editor on double-click, depending on the basket. Header clicks (row -1)
    ''' are ignored. Str_Ass opens only a cell whose own style colour is named White, and its
    ''' employeeworkstatus result is not checked. For_App and App_bas are closed to groups 2 and 6.
    ''' Arc_Bas, Wir_bas, Bue_bas, Del_bas and Hold_bas do nothing. Any other basket opens the story
    ''' when nobody holds it or this same employee does. Each open is logged and must pass
    ''' check_editor before showeditor.
    ''' </summary>
    Private Sub DataGridViewStory_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewStory.CellDoubleClick
        Try

            If DataGridViewStory.RowCount > 0 Then
                suchi = False
                If e.RowIndex < 0 Then Exit Sub
                mrow = e.RowIndex
                Dim cellColor As Color
                ' Style.BackColor is the cell's own style only. A cell with no colour set there
                ' has Color.Empty, whose name is not White, so in Str_Ass it gets the refusal
                ' message.
                cellColor = DataGridViewStory.Rows(mrow).Cells(e.ColumnIndex).Style.BackColor
                Dim colorName As Object = cellColor.Name
                If cavarcode = "Str_Ass" Then

                    If colorName = "White" Then
                        storycode = getfunction.getgridval(DataGridViewStory, "Storycode", mrow)
                        ' The editor font is looked up in language.xml by the row's languagecode
                        ' and kept in the shared Sel_story_font.
                        Sel_story_font = getdtafromxml1(Application.StartupPath & filepathspretor & "language.xml", "fontname", "languagecode", getfunction.getgridval(DataGridViewStory, "languagecode", mrow))
                        Dim userst As String = getfunction.employeeworkstatus(storycode, Empcode)
                        Dim logText As String = "-> " & EmployeeName & " Open story at " & DateTime.Now.ToLongTimeString & vbCrLf
                        getfunction.Storylog(storycode, logText)
                        If check_editor(storycode) = True Then
                            showeditor(storycode)
                        End If
                    Else
                        MsgBox("You can not edit this story in the Story Assigner", MsgBoxStyle.Information, "Galvevo")
                        Exit Sub
                    End If
                ElseIf (cavarcode = "For_App" Or cavarcode = "App_bas") And (GroupCode = "2" Or GroupCode = "6") Then
                    MsgBox("You can’t open this story from here", MsgBoxStyle.Information, "Open Story")
                    Exit Sub
                ElseIf cavarcode = "Arc_Bas" Then
                ElseIf cavarcode = "Wir_bas" Then
                ElseIf cavarcode = "Bue_bas" Then
                ElseIf cavarcode = "Del_bas" Then
                ElseIf cavarcode = "Hold_bas" Then

                Else
                    storycode = getfunction.getgridval(DataGridViewStory, "Storycode", mrow)
                    Sel_story_font = getdtafromxml1(Application.StartupPath & filepathspretor & "language.xml", "fontname", "languagecode", getfunction.getgridval(DataGridViewStory, "languagecode", mrow))
                    Dim userst As String = getfunction.employeeworkstatus(storycode, Empcode)
                    If userst = ("") Then
                        Dim logText As String = "-> " & EmployeeName & " Open story at " & DateTime.Now.ToLongTimeString & vbCrLf
                        getfunction.Storylog(storycode, logText)
                        If check_editor(storycode) = True Then
                            showeditor(storycode)
                        End If
                    ElseIf userst = EmployeeName Then
                        Dim logText As String = "-> " & EmployeeName & " Open story at " & DateTime.Now.ToLongTimeString & vbCrLf
                        getfunction.Storylog(storycode, logText)
                        If check_editor(storycode) = True Then
                            showeditor(storycode)
                        End If
                    Else
                        MsgBox("This story is already being used by " & userst, MsgBoxStyle.Information, "Employee Work")
                        Exit Sub
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox("DataGridViewStory_CellDoubleClick," & ex.Message())
            getfunction.createLogFile("DataGridViewStory_CellDoubleClick :" & ex.Message())
        End Try
    End Sub
End Class
