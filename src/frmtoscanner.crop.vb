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

    ''' <summary>
    ''' resizepb sizes PB_image to the picture itself, and Mono does not draw a JPEG's 24-bit
    ''' picture at its own size (the box stays grey); a 32-bit copy of it is drawn.
    ''' </summary>
    Private Sub PB_image_LoadCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles PB_image.LoadCompleted
        PB_image.Image = New Bitmap(PB_image.Image)
    End Sub

End Class
