Partial Public Class frmtoscanner

    ''' <summary>
    ''' Starts the crop rectangle where the left button goes down in select mode (TSSelect);
    ''' PB_image_MouseMove stretches it and PB_image_MouseUp ends the selection.
    ''' </summary>
    Private Sub PB_image_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            If cropimage = True Then
                If e.Button = Windows.Forms.MouseButtons.Left Then
                    rect = New Rectangle(e.X, e.Y, 0, 0)
                End If
            End If
        Catch ex As Exception
            MsgBox("frmtoscanner_PB_image_MouseDown :" + ex.Message)
            getfunction.createLogFile("frmtoscanner_PB_image_MouseDown :" + ex.Message)
        End Try
    End Sub

End Class
