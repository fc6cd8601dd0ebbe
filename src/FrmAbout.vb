''' <summary>
''' Shows the application's assembly version in lblversion on load.
''' </summary>
Public Class FrmAbout

    Private Sub FrmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblversion.Text = "Version " & My.Application.Info.Version.ToString
    End Sub
End Class
