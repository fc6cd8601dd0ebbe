<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectdesk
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
        Me.lbldesk = New System.Windows.Forms.Label()
        Me.cmbdesk = New System.Windows.Forms.ComboBox()
        Me.btntransfer = New System.Windows.Forms.Button()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbldesk
        '
        Me.lbldesk.AutoSize = True
        Me.lbldesk.Location = New System.Drawing.Point(15, 18)
        Me.lbldesk.Text = "Desk"
        Me.lbldesk.Name = "lbldesk"
        Me.lbldesk.TabIndex = 0
        '
        'cmbdesk
        '
        Me.cmbdesk.FormattingEnabled = True
        Me.cmbdesk.Location = New System.Drawing.Point(70, 15)
        Me.cmbdesk.Size = New System.Drawing.Size(215, 21)
        Me.cmbdesk.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbdesk.Name = "cmbdesk"
        Me.cmbdesk.TabIndex = 1
        '
        'btntransfer
        '
        Me.btntransfer.Location = New System.Drawing.Point(129, 60)
        Me.btntransfer.Size = New System.Drawing.Size(75, 23)
        Me.btntransfer.Text = "Transfer"
        Me.btntransfer.UseVisualStyleBackColor = True
        Me.btntransfer.Name = "btntransfer"
        Me.btntransfer.TabIndex = 2
        '
        'btncancel
        '
        Me.btncancel.Location = New System.Drawing.Point(210, 60)
        Me.btncancel.Size = New System.Drawing.Size(75, 23)
        Me.btncancel.Text = "Cancel"
        Me.btncancel.UseVisualStyleBackColor = True
        Me.btncancel.Name = "btncancel"
        Me.btncancel.TabIndex = 3
        '
        'frmSelectdesk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 100)
        Me.Text = "Transfer Pictures"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.btntransfer)
        Me.Controls.Add(Me.cmbdesk)
        Me.Controls.Add(Me.lbldesk)
        Me.Name = "frmSelectdesk"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbldesk As System.Windows.Forms.Label
    Friend WithEvents cmbdesk As System.Windows.Forms.ComboBox
    Friend WithEvents btntransfer As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
End Class
