''' <summary>
''' The desk's news list (tbl_newslist, written by "Send To NewsList"): mark items done or
''' delete them.
''' </summary>
Public Class frmNewslist

    Private Sub frmNewslist_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowList()
    End Sub

    ''' <summary>
    ''' Column aliases must stay as they are, because ChangeRow reads the selected row's cells by
    ''' the names "Heading" and "StartDate". Rows are limited to the user's desk and centre, with
    ''' the newest start date first. On failure the message is shown and logged.
    ''' </summary>
    Private Sub ShowList()
        Try
            Dim ds As DataSet = conn.getqueryresult("select heading as Heading,start_date as StartDate,enddate as EndDate,status as Status,empcode as EmpCode from tbl_newslist " &
                "where deskcode=@p0 and centercode=@p1 order by start_date desc", userdeskcode, usercentercode)
            dgvnewslist.DataSource = ds.Tables(0)
        Catch ex As Exception
            MsgBox("frmNewslist " & ex.Message)
            getfunction.createLogFile("frmNewslist :" & ex.Message)
        End Try
    End Sub

    Private Sub ChangeRow(ByVal sql As String)
        ' With no row selected, nothing is run.
        If dgvnewslist.CurrentRow Is Nothing Then Exit Sub
        Dim r As DataGridViewRow = dgvnewslist.CurrentRow
        conn.getqueryresult(sql, r.Cells("Heading").Value.ToString, r.Cells("StartDate").Value, userdeskcode)
        ShowList()
    End Sub

    Private Sub btnrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrefresh.Click
        ShowList()
    End Sub

    Private Sub btndone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndone.Click
        ChangeRow("update tbl_newslist set status='Done' where heading=@p0 and start_date=@p1 and deskcode=@p2")
    End Sub

    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        ' Only a Yes answer deletes; No leaves the list unchanged.
        If MsgBox("Delete this item?", MsgBoxStyle.YesNo, "Galvevo") = MsgBoxResult.Yes Then
            ChangeRow("delete from tbl_newslist where heading=@p0 and start_date=@p1 and deskcode=@p2")
        End If
    End Sub
End Class
