<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmchange_pass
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
        Me.lblold = New System.Windows.Forms.Label()
        Me.txtold = New System.Windows.Forms.TextBox()
        Me.lblnew = New System.Windows.Forms.Label()
        Me.txtnew = New System.Windows.Forms.TextBox()
        Me.lblconfirm = New System.Windows.Forms.Label()
        Me.txtconfirm = New System.Windows.Forms.TextBox()
        Me.btnchange = New System.Windows.Forms.Button()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblold
        '
        Me.lblold.AutoSize = True
        Me.lblold.Location = New System.Drawing.Point(15, 18)
        Me.lblold.Text = "Old Password"
        Me.lblold.Name = "lblold"
        Me.lblold.TabIndex = 0
        '
        'txtold
        '
        Me.txtold.Location = New System.Drawing.Point(140, 15)
        Me.txtold.Size = New System.Drawing.Size(170, 20)
        Me.txtold.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtold.Name = "txtold"
        Me.txtold.TabIndex = 1
        '
        'lblnew
        '
        Me.lblnew.AutoSize = True
        Me.lblnew.Location = New System.Drawing.Point(15, 48)
        Me.lblnew.Text = "New Password"
        Me.lblnew.Name = "lblnew"
        Me.lblnew.TabIndex = 2
        '
        'txtnew
        '
        Me.txtnew.Location = New System.Drawing.Point(140, 45)
        Me.txtnew.Size = New System.Drawing.Size(170, 20)
        Me.txtnew.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtnew.Name = "txtnew"
        Me.txtnew.TabIndex = 3
        '
        'lblconfirm
        '
        Me.lblconfirm.AutoSize = True
        Me.lblconfirm.Location = New System.Drawing.Point(15, 78)
        Me.lblconfirm.Text = "Confirm Password"
        Me.lblconfirm.Name = "lblconfirm"
        Me.lblconfirm.TabIndex = 4
        '
        'txtconfirm
        '
        Me.txtconfirm.Location = New System.Drawing.Point(140, 75)
        Me.txtconfirm.Size = New System.Drawing.Size(170, 20)
        Me.txtconfirm.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtconfirm.Name = "txtconfirm"
        Me.txtconfirm.TabIndex = 5
        '
        'btnchange
        '
        Me.btnchange.Location = New System.Drawing.Point(154, 112)
        Me.btnchange.Size = New System.Drawing.Size(75, 23)
        Me.btnchange.Text = "Change"
        Me.btnchange.UseVisualStyleBackColor = True
        Me.btnchange.Name = "btnchange"
        Me.btnchange.TabIndex = 6
        '
        'btncancel
        '
        Me.btncancel.Location = New System.Drawing.Point(235, 112)
        Me.btncancel.Size = New System.Drawing.Size(75, 23)
        Me.btncancel.Text = "Cancel"
        Me.btncancel.UseVisualStyleBackColor = True
        Me.btncancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btncancel.Name = "btncancel"
        Me.btncancel.TabIndex = 7
        '
        'Frmchange_pass
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(330, 150)
        Me.Text = "Change Password"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.AcceptButton = Me.btnchange
        Me.CancelButton = Me.btncancel
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.btnchange)
        Me.Controls.Add(Me.txtconfirm)
        Me.Controls.Add(Me.lblconfirm)
        Me.Controls.Add(Me.txtnew)
        Me.Controls.Add(Me.lblnew)
        Me.Controls.Add(Me.txtold)
        Me.Controls.Add(Me.lblold)
        Me.Name = "Frmchange_pass"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblold As System.Windows.Forms.Label
    Friend WithEvents txtold As System.Windows.Forms.TextBox
    Friend WithEvents lblnew As System.Windows.Forms.Label
    Friend WithEvents txtnew As System.Windows.Forms.TextBox
    Friend WithEvents lblconfirm As System.Windows.Forms.Label
    Friend WithEvents txtconfirm As System.Windows.Forms.TextBox
    Friend WithEvents btnchange As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
End Class
