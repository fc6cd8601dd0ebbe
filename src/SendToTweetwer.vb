''' <summary>
''' Twitter counterpart of SendToFacebook: the editor fills txthedden (story code),
''' txthidden_head (heading) and txtcontent (the selection, at most 140 characters) and the post
''' is queued in Tbl_Social_Media with send_type 'Twitter'.
''' </summary>
Public Class SendToTweetwer

    Private Sub SendToTweetwer_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        txtcontent.Font = New Font(regionalfont, 16, FontStyle.Regular)
    End Sub

    Private Sub btnPost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPost.Click
        Try
            conn.getqueryresult("insert into Tbl_Social_Media(storycode,empcode,send_date,heading,send_text,send_type,status) values(@p0,@p1,now(),@p2,@p3,'Twitter','N')", txthedden.Text, Empcode, txthidden_head.Text, txtcontent.Text)
            If conn.err1 <> "" Then Throw New Exception(conn.err1)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "GalveVo")
            Exit Sub
        End Try
        MsgBox("Successfully Send..", MsgBoxStyle.Information, "GalveVo")
        Me.Close()
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
