''' <summary>
''' The priority of an assigned page (frmSaveParam, a click on a checked row of the page list):
''' the button pressed is the row's new priority. Closed without a choice it stays Low.
''' </summary>
Public Class frmPage

    Public Priority As String = "Low"

    ''' <summary>
    ''' VB6-style Show(Modal) as the upgraded caller writes it; Modal shows the form as a dialog,
    ''' which is done with afterwards (the caller reads only Priority).
    ''' </summary>
    Public Overloads Sub Show(ByVal mode As Microsoft.VisualBasic.Compatibility.VB6.FormShowConstants)
        Me.ShowDialog()
        Me.Dispose()
    End Sub

    Private Sub Priority_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHigh.Click, cmdMedium.Click, cmdLow.Click
        Priority = DirectCast(sender, Button).Text
        Me.Close()
    End Sub
End Class
