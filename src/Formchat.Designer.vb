<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Formchat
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
        Me.components = New System.ComponentModel.Container()
        Me.lblusers = New System.Windows.Forms.Label()
        Me.comusers = New System.Windows.Forms.ComboBox()
        Me.RTBchat = New System.Windows.Forms.RichTextBox()
        Me.txtmessage = New System.Windows.Forms.TextBox()
        Me.btnsend = New System.Windows.Forms.Button()
        Me.btnhistory = New System.Windows.Forms.Button()
        Me.btnreminder = New System.Windows.Forms.Button()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lblusers
        '
        Me.lblusers.AutoSize = True
        Me.lblusers.Location = New System.Drawing.Point(10, 13)
        Me.lblusers.Text = "To"
        Me.lblusers.Name = "lblusers"
        Me.lblusers.TabIndex = 0
        '
        'comusers
        '
        Me.comusers.FormattingEnabled = True
        Me.comusers.Location = New System.Drawing.Point(40, 10)
        Me.comusers.Size = New System.Drawing.Size(365, 21)
        Me.comusers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comusers.Name = "comusers"
        Me.comusers.TabIndex = 1
        '
        'RTBchat
        '
        Me.RTBchat.Location = New System.Drawing.Point(10, 40)
        Me.RTBchat.Size = New System.Drawing.Size(395, 225)
        Me.RTBchat.Text = ""
        Me.RTBchat.ReadOnly = True
        Me.RTBchat.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RTBchat.Name = "RTBchat"
        Me.RTBchat.TabIndex = 2
        '
        'txtmessage
        '
        Me.txtmessage.Location = New System.Drawing.Point(10, 275)
        Me.txtmessage.Multiline = True
        Me.txtmessage.Size = New System.Drawing.Size(310, 50)
        Me.txtmessage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtmessage.Name = "txtmessage"
        Me.txtmessage.TabIndex = 3
        '
        'btnsend
        '
        Me.btnsend.Location = New System.Drawing.Point(330, 275)
        Me.btnsend.Size = New System.Drawing.Size(75, 23)
        Me.btnsend.Text = "Send"
        Me.btnsend.UseVisualStyleBackColor = True
        Me.btnsend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnsend.Name = "btnsend"
        Me.btnsend.TabIndex = 4
        '
        'btnhistory
        '
        Me.btnhistory.Location = New System.Drawing.Point(330, 302)
        Me.btnhistory.Size = New System.Drawing.Size(75, 23)
        Me.btnhistory.Text = "History"
        Me.btnhistory.UseVisualStyleBackColor = True
        Me.btnhistory.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnhistory.Name = "btnhistory"
        Me.btnhistory.TabIndex = 5
        '
        'btnreminder
        '
        Me.btnreminder.Location = New System.Drawing.Point(330, 329)
        Me.btnreminder.Size = New System.Drawing.Size(75, 23)
        Me.btnreminder.Text = "Reminder"
        Me.btnreminder.UseVisualStyleBackColor = True
        Me.btnreminder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnreminder.Name = "btnreminder"
        Me.btnreminder.TabIndex = 6
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Text = "GalveVo Messenger"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Formchat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 362)
        Me.Text = "GalveVo Messenger"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Controls.Add(Me.btnreminder)
        Me.Controls.Add(Me.btnhistory)
        Me.Controls.Add(Me.btnsend)
        Me.Controls.Add(Me.txtmessage)
        Me.Controls.Add(Me.RTBchat)
        Me.Controls.Add(Me.comusers)
        Me.Controls.Add(Me.lblusers)
        Me.Name = "Formchat"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblusers As System.Windows.Forms.Label
    Friend WithEvents comusers As System.Windows.Forms.ComboBox
    Friend WithEvents RTBchat As System.Windows.Forms.RichTextBox
    Friend WithEvents txtmessage As System.Windows.Forms.TextBox
    Friend WithEvents btnsend As System.Windows.Forms.Button
    Friend WithEvents btnhistory As System.Windows.Forms.Button
    Friend WithEvents btnreminder As System.Windows.Forms.Button
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
