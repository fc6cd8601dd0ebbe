' Configures the desk-in-charge form's toolbar, menus and drop-down lists from the logged-in
' user's permissions. Permissioncheck reads flag columns through clsGetPermissions, using the
' employee's row or else the group's. It then fills the transfer list from desks.xml and runs a
' series of userpermissions queries through conn, each toggling controls or setting a form field
' such as dekcode, Transfer_Between_Publication, is_reporter_page_preview or dictotionaryright.
' Transfer menu items built here route clicks through HandleMenuItemClick into cmdtransfer_Click,
' and HandleMenuItemEmpClick routes clicks into Cmdassign_Click. Everything runs inside one Try,
' so an exception skips all remaining steps and is shown and logged.
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports System.Data.SqlClient
Imports Microsoft.Web.Services2
Imports System.IO.StringReader

Partial Public Class Deskinchargeform
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Depends on Empcode, GroupCode, userdeskcode, usercentercode, publicationcode and db_name
    ''' already being set. A failure partway leaves every later control in whatever state it had
    ''' before the call.
    ''' </summary>
    Public Sub Permissioncheck()
        Dim obj As clsGetPermissions
        Dim ds As New DataSet
        obj = New clsGetPermissions
        Try
            ' Employee-specific permissions are tried first. If that returns no rows, the group's
            ' row is used instead. If the group also has none, the Rows(0) access below throws and
            ' the Catch reports it.
            ds = obj.permissionassign(Empcode)
            If ds.Tables(0).Rows.Count = 0 Then
                ds.Clear()
                ds = obj.permissionassign(GroupCode)
            End If

            ' Only the exact string "Y" grants a right. Any other value, including a null column
            ' (whose ToString gives ""), takes the Else branch and hides or disables the controls.
            If ds.Tables(0).Rows(0).Item("assign_permission").ToString = "Y" Then
                ToolStripbuttonevent.Enabled = True
                Cmdassign.Visible = True
            Else
                ToolStripbuttonevent.Enabled = False
                Cmdassign.Visible = False
            End If

            If ds.Tables(0).Rows(0).Item("transfer_permission").ToString = "Y" Then
                comtransfer.Visible = True
                cmdtransfer.Visible = True
                sepTransfer.Visible = True
                septransfer1.Visible = True
            Else
                sepTransfer.Visible = False
                septransfer1.Visible = False
                comtransfer.Visible = False
                cmdtransfer.Visible = False
            End If

            If ds.Tables(0).Rows(0).Item("delete_permission").ToString = "Y" Then
                sepDel.Visible = True
                Cmddellete.Visible = True
                TsReject.Visible = True
                sepReject.Visible = True
            Else
                sepDel.Visible = False
                Cmddellete.Visible = False
                TsReject.Visible = False
                sepReject.Visible = False
            End If

            If ds.Tables(0).Rows(0).Item("pending_permission").ToString = "Y" Then
                cmdpending.Visible = True
                sepPending.Visible = True
            Else
                cmdpending.Visible = False
                sepPending.Visible = False
            End If

            ds.Dispose()
            Dim dsdesk As New DataSet
            ' The desk list file is expected next to the executable, joined with the
            ' filepathspretor separator.
            Dim newdeskfilename As String = Application.StartupPath & filepathspretor & "desks.xml"
            dsdesk.ReadXml(newdeskfilename)
            comtransfer.Items.Clear()
            ' Column index 4 of each desk row supplies both the combo entry and the menu item's
            ' Name and Text. HandleMenuItemClick relies on Name matching the combo entry.
            For i = 0 To dsdesk.Tables(0).Rows.Count - 1
                comtransfer.Items.Add(dsdesk.Tables(0).Rows(i).ItemArray(4).ToString)
                Dim item As New ToolStripMenuItem
                item.Name = dsdesk.Tables(0).Rows(i).ItemArray(4).ToString
                item.Text = dsdesk.Tables(0).Rows(i).ItemArray(4).ToString
                item.Image = My.Resources._1400004617_folder
                AddHandler item.Click, AddressOf HandleMenuItemClick
                ToolStripMenutransfer.DropDownItems.Add(item)
            Next

            Dim qupub As String
            Dim dspubch As DataSet
            ' For these three codes, the existence of any matching row grants the right. The
            ' criteria column is not read.
            qupub = "Select * from userpermissions where employeecode='" & Empcode & "' and permissioncode='Ee'"
            dspubch = conn.getqueryresult(qupub)
            If dspubch.Tables(0).Rows.Count > 0 Then
                toolchnagepub.Enabled = True
            Else
                toolchnagepub.Enabled = False
            End If
            dspubch = Nothing

            qupub = "Select * from userpermissions where employeecode='" & Empcode & "' and permissioncode='Ss'"
            dspubch = conn.getqueryresult(qupub)
            If dspubch.Tables(0).Rows.Count > 0 Then
                Toolcenterstory.Enabled = True
            Else
                Toolcenterstory.Enabled = False
            End If
            dspubch = Nothing

            qupub = "Select * from userpermissions where employeecode='" & Empcode & "' and permissioncode='We'"
            dspubch = conn.getqueryresult(qupub)
            If dspubch.Tables(0).Rows.Count > 0 Then
                toolunlockpage.Visible = True
            Else
                toolunlockpage.Visible = False
            End If
            dspubch = Nothing

            Dim strquery As String
            ' Here criteria holds desk codes separated by "~". For example, "3~7~12" becomes
            ' "3,7,12", giving DeskCode in (3,7,12).
            strquery = "select criteria from userpermissions where permissioncode='Bv' and employeecode='" & Empcode & "'"
            ds = conn.getqueryresult(strquery)
            strquery = ""
            i = 0
            If ds.Tables(0).Rows.Count > 0 Then


                ' An empty criteria string jumps to label k. It is treated the same as having no
                ' row: the list is limited to the user's own desk, centre and publication.
                If ds.Tables(0).Rows(0).ItemArray(0).ToString = "" Then

                    GoTo k

                Else

                    Dim strdeskpermission As String = ds.Tables(0).Rows(0).ItemArray(0).ToString.Replace("~", ",")
                    strquery = "Select firstname + ' ' + lastname as name,employeecode from employee where DeskCode in (" & strdeskpermission & ") order by name"

                End If

            Else
k:
                strquery = "Select firstname + ' ' + lastname as name,employeecode from employee where DeskCode=" + userdeskcode + " and CenterCode=" + usercentercode + " and publicationcode='" + publicationcode + "'" + "order by name"


            End If
            ds = Nothing
            ' Only this employee query goes through the mysql conversion; the other queries are
            ' sent unchanged.
            If db_name = "mysql" Then
                strquery = convertquery.changequery(strquery)
            End If
            ds = conn.getqueryresult(strquery)
            comassign.Items.Clear()
            comemployee.Items.Clear()
            ' comemployee starts with an "All" entry, so its index for any employee is one higher
            ' than the same employee's index in comassign or comtakeassign.
            comemployee.Items.Add("All")
            For i = 0 To ds.Tables(0).Rows.Count - 1
                comemployee.Items.Add(ds.Tables(0).Rows(i).ItemArray(0).ToString)
                comassign.Items.Add(ds.Tables(0).Rows(i).ItemArray(0).ToString)
                comtakeassign.Items.Add(ds.Tables(0).Rows(i).ItemArray(0).ToString)
            Next

            strquery = ""
            i = 0
            ds = Nothing
            strquery = "Select * from wirecategory order by category"
            ds = conn.getqueryresult(strquery)
            comcategorylist.Items.Clear()
            comcategorylist.Items.Add("All")
            ' The categories keep the query's alphabetical order after the leading "All" entry.
            For i = 0 To ds.Tables(0).Rows.Count - 1
                comcategorylist.Items.Add(ds.Tables(0).Rows(i).Item("category").ToString)
            Next

            strquery = ""
            i = 0
            ds = Nothing
            Dim sql_assign_desks As String = ""
            sql_assign_desks = "select criteria from userpermissions where permissioncode='Dg' and employeecode='" + Empcode + "'"
            ds = conn.getqueryresult(sql_assign_desks)
            ' Rows.Count is used as a Boolean, so any nonzero count is true. A criteria such as
            ' "2~5" becomes "2,5" in dekcode; with no row, dekcode falls back to userdeskcode.
            If ds.Tables(0).Rows.Count Then
                dekcode = Replace(ds.Tables(0).Rows(0).ItemArray(0).ToString, "~", ",")
            Else
                dekcode = userdeskcode
            End If

            sql_assign_desks = ""
            ds = Nothing
            'code for transfert to other publiaction
            sql_assign_desks = ""
            sql_assign_desks = "select criteria from userpermissions where permissioncode='Ef' and employeecode='" + Empcode + "'"
            ds = conn.getqueryresult(sql_assign_desks)
            If ds.Tables(0).Rows.Count > 0 Then
                ' The right is kept as a "Y"/"N" string in a form-level field, not as a Boolean,
                ' so other code on the form can read it.
                Transfer_Between_Publication = "Y"
                TransferToOtherPublicationToolStripMenuItem.Visible = True
            Else
                Transfer_Between_Publication = "N"
                TransferToOtherPublicationToolStripMenuItem.Visible = False
            End If

            'code for desk change right
            sql_assign_desks = ""
            ds = Nothing
            sql_assign_desks = "select criteria from userpermissions where permissioncode='Br' and employeecode='" + Empcode + "'"
            ds = conn.getqueryresult(sql_assign_desks)
            If ds.Tables(0).Rows.Count > 0 Then
                TSCh_desk.Visible = True
                sepDeskch.Visible = True
                ' The raw criteria string, still "~"-separated, is stored on the button's Tag.
                TSCh_desk.Tag = ds.Tables(0).Rows(0).Item("criteria").ToString
            Else
                TSCh_desk.Visible = False
                sepDeskch.Visible = False
            End If
            ds = Nothing
            sql_assign_desks = "select criteria from userpermissions where permissioncode='Wn' and employeecode='" + Empcode + "'"
            ds = conn.getqueryresult(sql_assign_desks)
            If ds.Tables(0).Rows.Count > 0 Then
                ToolStripButton1.Visible = True
            Else
                ToolStripButton1.Visible = False
            End If

            'code for reporter page preview permission
            sql_assign_desks = "select criteria from userpermissions where permissioncode='Bi' and employeecode='" + Empcode + "'"
            ds = conn.getqueryresult(sql_assign_desks)
            If ds.Tables(0).Rows.Count > 0 Then
                is_reporter_page_preview = "Y"
            Else
                is_reporter_page_preview = "N"
            End If

            ' Hiding happens only for groups "2" and "6" without the preview right. In every other
            ' case this method leaves btnpageprogress's visibility unchanged.
            If is_reporter_page_preview = "N" And (GroupCode = "2" Or GroupCode = "6") Then
                btnpageprogress.Visible = False
            End If
            'code for saved search
            strquery = ""
            i = 0
            ds = Nothing
            strquery = "select searchrefrence from savesearch where empcode='" + Empcode + "' order by searchrefrence"
            ds = conn.getqueryresult(strquery)
            ' comsavesearch is cleared only when saved searches exist. A user with none keeps
            ' whatever items the combo already held.
            If ds.Tables(0).Rows.Count > 0 Then
                comsavesearch.Items.Clear()
                For i = 0 To ds.Tables(0).Rows.Count - 1
                    comsavesearch.Items.Add(ds.Tables(0).Rows(i).Item("searchrefrence").ToString)
                Next
            End If
            'code for menu option permission
            sql_assign_desks = ""
            ds = Nothing
            sql_assign_desks = "select criteria from userpermissions where permissioncode='Mn' and employeecode='" + Empcode + "'"
            ds = conn.getqueryresult(sql_assign_desks)
            If ds.Tables(0).Rows.Count > 0 Then
                ToolStripButton3.Visible = True
            Else
                ToolStripButton3.Visible = False
            End If

            'code for dictonoty permission
            sql_assign_desks = ""
            ds = Nothing
            sql_assign_desks = "select criteria from userpermissions where permissioncode='Wp' and employeecode='" + Empcode + "'"
            ds = conn.getqueryresult(sql_assign_desks)
            If ds.Tables(0).Rows.Count > 0 Then
                ' dictotionaryright is a form-level flag, set together with the Admin menu's
                ' visibility.
                dictotionaryright = True
                AdminToolStripMenuItem.Visible = True
            Else
                dictotionaryright = False
                AdminToolStripMenuItem.Visible = False
            End If

        Catch ex As Exception
            ' The error is both shown to the user and written to the log file, prefixed with the
            ' method name.
            MsgBox("Permissioncheck " & ex.Message)
            getfunction.createLogFile("Permissioncheck :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Turns a desk chosen from the transfer drop-down menu into the same action as picking it in
    ''' comtransfer. The item's Name is copied into comtransfer.Text before cmdtransfer_Click runs,
    ''' so that handler sees the selected desk. The menu item, not the button, is passed on as the
    ''' sender.
    ''' </summary>
    Private Sub HandleMenuItemClick(sender As Object, e As EventArgs)
        Try
            Dim item As New ToolStripMenuItem
            item = DirectCast(sender, ToolStripMenuItem)
            Dim pc_confirm As Boolean = False
            Dim value As String = ""
            Dim deskname As String = item.Name
            comtransfer.Text = deskname

            Call cmdtransfer_Click(sender, e)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Does the same for assignment, but reads the item's Text instead of its Name. It puts the
    ''' employee name into comassign before calling Cmdassign_Click.
    ''' </summary>
    Private Sub HandleMenuItemEmpClick(sender As Object, e As EventArgs)
        Try
            Dim item As New ToolStripMenuItem
            item = DirectCast(sender, ToolStripMenuItem)
            Dim pc_confirm As Boolean = False
            Dim value As String = ""
            Dim empname As String = item.Text
            comassign.Text = empname
            Call Cmdassign_Click(sender, e)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
