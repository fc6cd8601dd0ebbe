''' <summary>
''' Receives click events from Label18 and Label19 and cell-content clicks from DataGridViewPicture
''' through Handles clauses, and takes no action on any of them.
''' </summary>
Public Class Tepm

    Private Sub Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label18.Click

    End Sub

    Private Sub Label19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label19.Click

    End Sub

    Private Sub DataGridViewPicture_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewPicture.CellContentClick

    End Sub
End Class
