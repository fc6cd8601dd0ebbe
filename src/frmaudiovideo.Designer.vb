<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmaudiovideo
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
        Me.lblfrom = New System.Windows.Forms.Label()
        Me.dtpfrom = New System.Windows.Forms.DateTimePicker()
        Me.lblto = New System.Windows.Forms.Label()
        Me.dtpto = New System.Windows.Forms.DateTimePicker()
        Me.btnshow = New System.Windows.Forms.Button()
        Me.btnupload = New System.Windows.Forms.Button()
        Me.btnstatus = New System.Windows.Forms.Button()
        Me.btnplay = New System.Windows.Forms.Button()
        Me.dgvmedia = New System.Windows.Forms.DataGridView()
        Me.player = New AxWMPLib.AxWindowsMediaPlayer()
        CType(Me.dgvmedia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.player, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblfrom
        '
        Me.lblfrom.AutoSize = True
        Me.lblfrom.Location = New System.Drawing.Point(10, 13)
        Me.lblfrom.Text = "From"
        Me.lblfrom.Name = "lblfrom"
        Me.lblfrom.TabIndex = 0
        '
        'dtpfrom
        '
        Me.dtpfrom.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpfrom.Location = New System.Drawing.Point(50, 10)
        Me.dtpfrom.Size = New System.Drawing.Size(100, 20)
        Me.dtpfrom.Name = "dtpfrom"
        Me.dtpfrom.TabIndex = 1
        '
        'lblto
        '
        Me.lblto.AutoSize = True
        Me.lblto.Location = New System.Drawing.Point(160, 13)
        Me.lblto.Text = "To"
        Me.lblto.Name = "lblto"
        Me.lblto.TabIndex = 2
        '
        'dtpto
        '
        Me.dtpto.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpto.Location = New System.Drawing.Point(185, 10)
        Me.dtpto.Size = New System.Drawing.Size(100, 20)
        Me.dtpto.Name = "dtpto"
        Me.dtpto.TabIndex = 3
        '
        'btnshow
        '
        Me.btnshow.Location = New System.Drawing.Point(295, 9)
        Me.btnshow.Size = New System.Drawing.Size(75, 23)
        Me.btnshow.Text = "Show"
        Me.btnshow.UseVisualStyleBackColor = True
        Me.btnshow.Name = "btnshow"
        Me.btnshow.TabIndex = 4
        '
        'btnupload
        '
        Me.btnupload.Location = New System.Drawing.Point(376, 9)
        Me.btnupload.Size = New System.Drawing.Size(75, 23)
        Me.btnupload.Text = "Upload"
        Me.btnupload.UseVisualStyleBackColor = True
        Me.btnupload.Name = "btnupload"
        Me.btnupload.TabIndex = 5
        '
        'btnstatus
        '
        Me.btnstatus.Location = New System.Drawing.Point(457, 9)
        Me.btnstatus.Size = New System.Drawing.Size(75, 23)
        Me.btnstatus.Text = "Status"
        Me.btnstatus.UseVisualStyleBackColor = True
        Me.btnstatus.Name = "btnstatus"
        Me.btnstatus.TabIndex = 6
        '
        'btnplay
        '
        Me.btnplay.Location = New System.Drawing.Point(538, 9)
        Me.btnplay.Size = New System.Drawing.Size(75, 23)
        Me.btnplay.Text = "Play"
        Me.btnplay.UseVisualStyleBackColor = True
        Me.btnplay.Name = "btnplay"
        Me.btnplay.TabIndex = 7
        '
        'dgvmedia
        '
        Me.dgvmedia.AllowUserToAddRows = False
        Me.dgvmedia.AllowUserToDeleteRows = False
        Me.dgvmedia.ReadOnly = True
        Me.dgvmedia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvmedia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvmedia.Location = New System.Drawing.Point(10, 40)
        Me.dgvmedia.Size = New System.Drawing.Size(700, 370)
        Me.dgvmedia.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvmedia.Name = "dgvmedia"
        Me.dgvmedia.TabIndex = 8
        '
        'player
        '
        Me.player.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.player.Location = New System.Drawing.Point(720, 40)
        Me.player.Size = New System.Drawing.Size(260, 370)
        Me.player.Name = "player"
        Me.player.TabIndex = 9
        '
        'frmaudiovideo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(990, 420)
        Me.Text = "Audio/Video"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Controls.Add(Me.player)
        Me.Controls.Add(Me.dgvmedia)
        Me.Controls.Add(Me.btnplay)
        Me.Controls.Add(Me.btnstatus)
        Me.Controls.Add(Me.btnupload)
        Me.Controls.Add(Me.btnshow)
        Me.Controls.Add(Me.dtpto)
        Me.Controls.Add(Me.lblto)
        Me.Controls.Add(Me.dtpfrom)
        Me.Controls.Add(Me.lblfrom)
        Me.Name = "frmaudiovideo"
        CType(Me.dgvmedia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.player, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblfrom As System.Windows.Forms.Label
    Friend WithEvents dtpfrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblto As System.Windows.Forms.Label
    Friend WithEvents dtpto As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnshow As System.Windows.Forms.Button
    Friend WithEvents btnupload As System.Windows.Forms.Button
    Friend WithEvents btnstatus As System.Windows.Forms.Button
    Friend WithEvents btnplay As System.Windows.Forms.Button
    Friend WithEvents dgvmedia As System.Windows.Forms.DataGridView
    Friend WithEvents player As AxWMPLib.AxWindowsMediaPlayer
End Class
