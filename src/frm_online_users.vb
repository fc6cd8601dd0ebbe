''' <summary>
''' The users now logged in; Chat (or a double-click) opens the messenger on the chosen one.
''' </summary>
Public Class frm_online_users

    Private Sub frm_online_users_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ds As DataSet = conn.getqueryresult(convertquery.changequery("Select (firstname + ' ' + middlename + ' ' + lastname) as users from employee,LOGTRACK where employeecode=LOGIN_NAME order by users"))
        lstusers.Items.Clear()
        For Each r As DataRow In ds.Tables(0).Rows
            If Not lstusers.Items.Contains(r(0).ToString) Then lstusers.Items.Add(r(0).ToString)
        Next
    End Sub

    Private Sub btnchat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchat.Click, lstusers.DoubleClick
        Formchat.Show()
        Formchat.FillUsers()
        If lstusers.Text <> "" Then Formchat.comusers.Text = lstusers.Text
        Formchat.Activate()
    End Sub
End Class
