''' <summary>
''' On load, fills the user list with employee full names joined to LOGTRACK by employee code.
''' Choosing a name then fetches the message sent from EmployeeName to that user on the date picked
''' in DTP1, and shows it read-only.
''' </summary>
Public Class frmchathistory

    Private Sub comusers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comusers.SelectedIndexChanged
        RichTextBox1.ReadOnly = True
        Dim sel As String
        Dim dss As New DataSet
        ' Single quotes are doubled so that a name containing an apostrophe stays inside its SQL
        ' string literal.
        sel = "Select message from SENDMESSAGE where fromuser='" & Replace(EmployeeName, "'", "''") & "' and touser='" & Replace(comusers.Text, "'", "''") & "' and tdate='" & DTP1.Value.ToString(dformat1) & "'"
        sel = convertquery.changequery(sel)
        dss = conn.getqueryresult(sel)
        If dss.Tables(0).Rows.Count > 0 Then
            ' Only the first matching row is shown; any further rows for the same users and date
            ' are ignored.
            RichTextBox1.Text = dss.Tables(0).Rows(0).Item("message").ToString
        Else
            RichTextBox1.Text = "No chat to display"
        End If

    End Sub

    Private Sub frmchathistory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sel As String
        Dim dss As New DataSet
        Dim i As Integer
        ' The spaced full name built here becomes the combo text, which the message lookup later
        ' compares against touser.
        sel = "Select (firstname + ' ' + middlename + ' ' + lastname) as users from employee,LOGTRACK where employeecode=LOGIN_NAME order by users"
        sel = convertquery.changequery(sel)
        dss = conn.getqueryresult(sel)
        If dss.Tables(0).Rows.Count > 0 Then
            For i = 0 To dss.Tables(0).Rows.Count - 1
                comusers.Items.Add(dss.Tables(0).Rows(i).ItemArray(0).ToString)
            Next
        End If

    End Sub
End Class
