<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPage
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
        Me.cmdHigh = New System.Windows.Forms.Button()
        Me.cmdMedium = New System.Windows.Forms.Button()
        Me.cmdLow = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cmdHigh
        '
        Me.cmdHigh.Location = New System.Drawing.Point(12, 12)
        Me.cmdHigh.Name = "cmdHigh"
        Me.cmdHigh.Size = New System.Drawing.Size(75, 25)
        Me.cmdHigh.TabIndex = 0
        Me.cmdHigh.Text = "High"
        '
        'cmdMedium
        '
        Me.cmdMedium.Location = New System.Drawing.Point(93, 12)
        Me.cmdMedium.Name = "cmdMedium"
        Me.cmdMedium.Size = New System.Drawing.Size(75, 25)
        Me.cmdMedium.TabIndex = 1
        Me.cmdMedium.Text = "Medium"
        '
        'cmdLow
        '
        Me.cmdLow.Location = New System.Drawing.Point(174, 12)
        Me.cmdLow.Name = "cmdLow"
        Me.cmdLow.Size = New System.Drawing.Size(75, 25)
        Me.cmdLow.TabIndex = 2
        Me.cmdLow.Text = "Low"
        '
        'frmPage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(261, 49)
        Me.Controls.Add(Me.cmdHigh)
        Me.Controls.Add(Me.cmdMedium)
        Me.Controls.Add(Me.cmdLow)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmPage"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Priority"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdHigh As System.Windows.Forms.Button
    Friend WithEvents cmdMedium As System.Windows.Forms.Button
    Friend WithEvents cmdLow As System.Windows.Forms.Button
End Class
