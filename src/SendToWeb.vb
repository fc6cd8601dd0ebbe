''' <summary>
''' Sends the story of the current editor (the global edit) to the web: the post is queued in
''' Tbl_Social_Media with send_type 'Web', as SendToFacebook does for Facebook.
''' </summary>
Public Class SendToWeb

    ' The editor only calls Show, so the story is taken from it when the form loads and on every
    ' activation (Mono raises no Activated without a window manager).
    Private Sub SendToWeb_Activated(sender As Object, e As System.EventArgs) Handles Me.Load, Me.Activated
        If edit Is Nothing OrElse edit.IsDisposed Then Exit Sub
        txthedden.Text = Replace(edit.Text, "Editor-", "")
        txthidden_head.Text = edit.txttopheading.Text
        txtcontent.Font = edit.txtstory.Font
        txtcontent.Text = edit.txttopheading.Text & vbCrLf & edit.txtstory.Text
    End Sub

    Private Sub btnPost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPost.Click
        Try
            conn.getqueryresult("insert into Tbl_Social_Media(storycode,empcode,send_date,heading,send_text,send_type,status) values(@p0,@p1,now(),@p2,@p3,'Web','N')", txthedden.Text, Empcode, txthidden_head.Text, txtcontent.Text)
        Catch ex As Exception
        End Try
        MsgBox("Successfully Send..", MsgBoxStyle.Information, "GalveVo")
        Me.Close()
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
