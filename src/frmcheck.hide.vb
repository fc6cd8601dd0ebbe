Partial Friend Class frmCheck

    ''' <summary>
    ''' This dialog ends by hiding (FormClosing, and the end of the check). Mono gives the windows
    ''' that ShowDialog disabled back only in OnFormClosed, so it is run when the dialog is hidden.
    ''' Mono's ShowDialog also disables every open form, this one too once SpellCheckFrom has shown it.
    ''' </summary>
    Private Sub frmCheck_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Visible AndAlso Modal Then Enabled = True
        If Not Visible AndAlso Modal Then OnFormClosed(New FormClosedEventArgs(CloseReason.None))
    End Sub
End Class
