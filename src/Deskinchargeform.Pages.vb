Partial Public Class Deskinchargeform
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' "Ad Matrix": the advertisement plan of the pages (frmadplan).
    ''' </summary>
    Private Sub ToolStripadstatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripadstatus.Click
        frmadplan.Show()
    End Sub
End Class
