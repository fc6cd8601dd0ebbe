''' <summary>
''' MDI parent of the story editor windows (Deskinchargeform.showeditor). An editor that is
''' disposed closes this window when it was the last child (editor_Disposed).
''' </summary>
Public Class MDIEDITOR

    Private closingNow As Boolean = False

    ''' <summary>
    ''' The last editor's Disposed calls Close while this window may already be closing its
    ''' children; the call is then left alone.
    ''' </summary>
    Public Shadows Sub Close()
        If closingNow Then Exit Sub
        MyBase.Close()
    End Sub

    Private Sub MDIEDITOR_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The children have had their FormClosing (save prompt) already; Cancel there cancels here.
        closingNow = Not e.Cancel
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub
End Class
