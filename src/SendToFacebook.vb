''' <summary>
''' Queues the edited text as a Facebook post by inserting one row into Tbl_Social_Media, then
''' closes; on any query error the message is shown and the form stays open.
''' </summary>
Public Class SendToFacebook
    Private Sub PictureBox1_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox1.Click
        Me.Close()
    End Sub

    Private Sub SendToFacebook_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        txtcontent.Font = New Font(regionalfont, 16, FontStyle.Regular)
    End Sub

    Private Sub btnPost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPost.Click
        Try
            Dim query As String
            If mysql = True Or db_name = "sql" Then
                ' Single quotes are doubled to fit SQL literals, N'' keeps heading and text
                ' Unicode, getdate() stamps the server date, and status starts as N.
                query = "insert into Tbl_Social_Media(storycode,empcode,send_date,heading,send_text,send_type,status)" + _
            "values('" + txthedden.Text.Replace("'", "''") + "','" + Replace(Empcode, "'", "''") + "',getdate(),N'" + txthidden_head.Text.Replace("'", "''") + "',N'" + txtcontent.Text.Replace("'", "''") + "','Facebook','N')"
            End If

            conn.executenonquery1(query)
            ' The connection reports failure through err1 rather than throwing, so it is rethrown
            ' here to reach the message box.
            If conn.err1 <> "" Then Throw New Exception(conn.err1)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "GalveVo")
            Exit Sub
        End Try
        MsgBox("Successfully Send..", MsgBoxStyle.Information, "GalveVo")
        Me.Close()

    End Sub
End Class
