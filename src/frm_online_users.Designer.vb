<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_online_users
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
        Me.lstusers = New System.Windows.Forms.ListBox()
        Me.btnchat = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lstusers
        '
        Me.lstusers.FormattingEnabled = True
        Me.lstusers.Location = New System.Drawing.Point(10, 10)
        Me.lstusers.Size = New System.Drawing.Size(240, 277)
        Me.lstusers.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstusers.Name = "lstusers"
        Me.lstusers.TabIndex = 0
        '
        'btnchat
        '
        Me.btnchat.Location = New System.Drawing.Point(175, 297)
        Me.btnchat.Size = New System.Drawing.Size(75, 23)
        Me.btnchat.Text = "Chat"
        Me.btnchat.UseVisualStyleBackColor = True
        Me.btnchat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnchat.Name = "btnchat"
        Me.btnchat.TabIndex = 1
        '
        'frm_online_users
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(260, 330)
        Me.Text = "Online Users"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Controls.Add(Me.btnchat)
        Me.Controls.Add(Me.lstusers)
        Me.Name = "frm_online_users"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstusers As System.Windows.Forms.ListBox
    Friend WithEvents btnchat As System.Windows.Forms.Button
End Class
