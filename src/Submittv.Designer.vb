<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Submittv
    Inherits Submit

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'Submittv
        '
        Me.Name = "Submittv"
        Me.Text = "Submit TV Story"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
