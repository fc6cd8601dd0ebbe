<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpcChar
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlChars = New System.Windows.Forms.FlowLayoutPanel()
        Me.SuspendLayout()
        '
        'pnlChars
        '
        Me.pnlChars.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlChars.Location = New System.Drawing.Point(0, 0)
        Me.pnlChars.Name = "pnlChars"
        Me.pnlChars.Size = New System.Drawing.Size(292, 122)
        Me.pnlChars.TabIndex = 0
        '
        'SpcChar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 122)
        Me.Controls.Add(Me.pnlChars)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "SpcChar"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Special Characters"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlChars As System.Windows.Forms.FlowLayoutPanel
End Class
