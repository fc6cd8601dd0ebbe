''' <summary>
''' Lets a user submit a question and, on load, lists that user's stored questions. Submitting
''' checks tbl_ques for an exact trimmed match before inserting with flag 'N'. Loading reads the
''' rows for Empcode and shows each as open or closed by that flag.
''' </summary>
Public Class Frmques
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim qry As String
        Dim ds As DataSet
        Try
            If txtques.Text.Trim() = "" Then
                MsgBox("Please enter Any Question", MsgBoxStyle.Information, "Dictionary Module")
                Exit Sub
            End If
            ' Doubling each apostrophe keeps the text inside the SQL literal, e.g. O'Brien becomes
            ' O''Brien.
            qry = "select question from tbl_ques where question='" & Replace(Trim(txtques.Text), "'", "''") & "'"
            ds = conn.getqueryresult(qry)
            ' Any matching row counts as a duplicate, so nothing is inserted.
            If ds.Tables(0).Rows.Count > 0 Then
                MsgBox("This Question already exist In DataBase!", MsgBoxStyle.Exclamation, "Dictionary Module")
                Exit Sub
            Else
                ' New questions start with Q_Flag 'N', which the load routine shows as Open.
                qry = "insert into tbl_ques(Question,Q_Flag,empcode)" & _
                "values('" & Replace(Trim(txtques.Text), "'", "''") & "','N','" & Replace(Empcode, "'", "''") & "')"
                conn.executenonquery1(qry)
                MsgBox("Question Inserted Successfully", MsgBoxStyle.Information, "Dictionary Module")
                txtques.Text = ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub Frmques_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim qry1 As String
        Dim ds As New DataSet
        ' isnull turns a missing flag into 'N' and a missing comment into an empty string, so
        ' unset rows appear as Open.
        qry1 = "SELECT DISTINCT [question],isnull(q_flag,'N'),isnull(Comment,'') FROM [tbl_ques] where  empcode='" & Replace(Empcode, "'", "''") & "' "
        ds = conn.getqueryresult(qry1)
        Try
            For Each datar As DataRow In ds.Tables(0).Rows
                ' Only 'N' is open; any other flag value is listed as Closed.
                If datar.Item(1).ToString.Trim = "N" Then
                    ListBox1.Items.Add("Query(" & datar.Item(0).ToString & ") Comment(" & datar.Item(2).ToString & ") Status(Open)")
                Else
                    ListBox1.Items.Add("Query(" & datar.Item(0).ToString & ") Comment(" & datar.Item(2).ToString & ") Status(Closed)")
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
End Class
