''' <summary>
''' Shows the stored description for the story named by storycode. On load, it reads the first
''' matching storylog row into txtstorylog and leaves the box unchanged when nothing matches. Load
''' errors are shown and written to the log file. Clicking the picture closes the form.
''' </summary>
Public Class frmstorylog

    Private Sub frmstorylog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dsstory As New DataSet

        Try

            Dim qrystory As String = "Select description from storylog where storycode='" & Replace(storycode, "'", "''") & "'"
            dsstory = conn.getqueryresult(qrystory)
            If dsstory.Tables(0).Rows.Count > 0 Then

                txtstorylog.Text = dsstory.Tables(0).Rows(0)("description").ToString

            End If

        Catch ex As Exception
            MsgBox("frmstorylog_Load" & ex.Message)
            getfunction.createLogFile("frmstorylog_Load :" & ex.Message)
        End Try

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Close()
    End Sub
End Class
