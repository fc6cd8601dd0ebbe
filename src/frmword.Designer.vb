<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmword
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
        Me.VistaButton1 = New VistaButtonTest.VistaButton
        Me.SuspendLayout()
        '
        'VistaButton1
        '
        Me.VistaButton1.BackColor = System.Drawing.Color.Transparent
        Me.VistaButton1.ButtonText = Nothing
        Me.VistaButton1.Location = New System.Drawing.Point(100, 103)
        Me.VistaButton1.Name = "VistaButton1"
        Me.VistaButton1.Size = New System.Drawing.Size(100, 32)
        Me.VistaButton1.TabIndex = 0
        '
        'frmword
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.VistaButton1)
        Me.Name = "frmword"
        Me.Text = "frmword"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VistaButton1 As VistaButtonTest.VistaButton
End Class
