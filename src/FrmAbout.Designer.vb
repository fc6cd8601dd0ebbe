<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAbout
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
        Me.lblproduct = New System.Windows.Forms.Label()
        Me.lblversion = New System.Windows.Forms.Label()
        Me.btnok = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblproduct
        '
        Me.lblproduct.AutoSize = True
        Me.lblproduct.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblproduct.Location = New System.Drawing.Point(20, 15)
        Me.lblproduct.Text = "GalveVo"
        Me.lblproduct.Name = "lblproduct"
        Me.lblproduct.TabIndex = 0
        '
        'lblversion
        '
        Me.lblversion.AutoSize = True
        Me.lblversion.Location = New System.Drawing.Point(22, 50)
        Me.lblversion.Text = "Version"
        Me.lblversion.Name = "lblversion"
        Me.lblversion.TabIndex = 1
        '
        'btnok
        '
        Me.btnok.Location = New System.Drawing.Point(210, 95)
        Me.btnok.Size = New System.Drawing.Size(75, 23)
        Me.btnok.Text = "OK"
        Me.btnok.UseVisualStyleBackColor = True
        Me.btnok.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnok.Name = "btnok"
        Me.btnok.TabIndex = 2
        '
        'FrmAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 130)
        Me.Text = "About GalveVo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.AcceptButton = Me.btnok
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Controls.Add(Me.btnok)
        Me.Controls.Add(Me.lblversion)
        Me.Controls.Add(Me.lblproduct)
        Me.Name = "FrmAbout"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblproduct As System.Windows.Forms.Label
    Friend WithEvents lblversion As System.Windows.Forms.Label
    Friend WithEvents btnok As System.Windows.Forms.Button
End Class
