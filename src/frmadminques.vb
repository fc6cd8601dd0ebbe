''' <summary>
''' The admin side of the users' questions (Frmques): answer an open question and close it.
''' </summary>
Public Class frmadminques

    Private Sub frmadminques_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowQuestions()
    End Sub

    Private Sub ShowQuestions()
        Try
            ' A question counts as open when q_flag is null or 'N'. DISTINCT shows repeated
            ' question/employee pairs once. The aliases Question and EmpCode are the cell names
            ' btnclose_Click reads.
            Dim ds As DataSet = conn.getqueryresult("select distinct question as Question,empcode as EmpCode from tbl_ques where ifnull(q_flag,'N')='N'")
            dgvques.DataSource = ds.Tables(0)
        Catch ex As Exception
            MsgBox("frmadminques " & ex.Message)
            getfunction.createLogFile("frmadminques :" & ex.Message)
        End Try
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Try
            ' With no row selected, nothing is saved.
            If dgvques.CurrentRow Is Nothing Then Exit Sub
            ' Matches on question text and employee code, so every copy of that pair gets the
            ' comment and flag 'Y'. The refresh then drops it from the list.
            conn.getqueryresult("update tbl_ques set comment=@p0, q_flag='Y' where question=@p1 and empcode=@p2", txtcomment.Text,
                 dgvques.CurrentRow.Cells("Question").Value.ToString, dgvques.CurrentRow.Cells("EmpCode").Value.ToString)
            txtcomment.Clear()
            ShowQuestions()
        Catch ex As Exception
            MsgBox("frmadminques " & ex.Message)
            getfunction.createLogFile("frmadminques :" & ex.Message)
        End Try
    End Sub
End Class
