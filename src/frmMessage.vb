''' <summary>
''' The old name of the messenger: it hands over to Formchat.
''' </summary>
Public Class frmMessage

    Private Sub frmMessage_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Formchat.Show()
        Formchat.Activate()
        Me.Close()
    End Sub
End Class
