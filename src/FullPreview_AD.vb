''' <summary>
''' Sizes this preview window from the primary screen's bounds when it loads, shrinking GroupBox1
''' and then the viewer step by step so the viewer sits inside GroupBox1.
''' </summary>
Public Class FullPreview_AD

    Private Sub btnzoomout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub FullPreview_AD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 5

        Me.Width = Screen.PrimaryScreen.Bounds.Width - 360
        Me.Height = Screen.PrimaryScreen.Bounds.Height - 40
        GroupBox1.Height = Screen.PrimaryScreen.Bounds.Height - 93
        GroupBox1.Width = Screen.PrimaryScreen.Bounds.Width - 373
        AxGdViewer1.Height = Screen.PrimaryScreen.Bounds.Height - 100
        AxGdViewer1.Width = Screen.PrimaryScreen.Bounds.Width - 380
        ' This runs after GroupBox1 is resized, so GroupBox2 takes its new, screen-based width
        ' rather than its designer width.
        GroupBox2.Width = GroupBox1.Width
        StartPosition = FormStartPosition.CenterScreen
    End Sub
End Class
