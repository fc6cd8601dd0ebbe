''' <summary>
''' Shows a brief notice window that beeps on load and closes itself on Timer1's first tick, or
''' sooner when Button1 is clicked.
''' </summary>
Public Class Formnotifiy
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Formnotifiy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            System.Media.SystemSounds.Beep.Play()
            Timer1.Enabled = True

        Catch ex As Exception
            ' Load errors are shown to the user and also passed to getfunction.createLogFile, each
            ' prefixed with the handler name.
            MsgBox("Formnotifiy_Load" & ex.Message)
            getfunction.createLogFile("Formnotifiy_Load :" & ex.Message)
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' Timer1 is disabled first so no further tick fires while the window closes.
            Timer1.Enabled = False
            Me.Close()
        Catch ex As Exception
            MsgBox("form_notify_Timer1_Tick" & ex.Message)
            getfunction.createLogFile("form_notify_Timer1_Tick :" & ex.Message)
        End Try
    End Sub

End Class
