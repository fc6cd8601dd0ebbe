<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BackUp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BackUp))
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.listbackup = New System.Windows.Forms.ListBox
        Me.RTBbackup = New System.Windows.Forms.RichTextBox
        Me.pnlbackup = New System.Windows.Forms.Panel
        Me.btncopy = New System.Windows.Forms.Button
        Me.btnclose = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.DTPbackup = New System.Windows.Forms.DateTimePicker
        Me.ToolStripbackup = New System.Windows.Forms.ToolStrip
        Me.savetoolbackup = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.printtoolbackup = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.preview = New System.Windows.Forms.ToolStripButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.txtlb1 = New System.Windows.Forms.TextBox
        Me.Panel3.SuspendLayout()
        Me.pnlbackup.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStripbackup.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.listbackup)
        Me.Panel3.Controls.Add(Me.RTBbackup)
        Me.Panel3.Location = New System.Drawing.Point(3, 40)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(584, 278)
        Me.Panel3.TabIndex = 7
        '
        'listbackup
        '
        Me.listbackup.FormattingEnabled = True
        Me.listbackup.Location = New System.Drawing.Point(-3, 2)
        Me.listbackup.Name = "listbackup"
        Me.listbackup.Size = New System.Drawing.Size(148, 277)
        Me.listbackup.TabIndex = 5
        '
        'RTBbackup
        '
        Me.RTBbackup.BackColor = System.Drawing.Color.White
        Me.RTBbackup.Dock = System.Windows.Forms.DockStyle.Right
        Me.RTBbackup.Location = New System.Drawing.Point(151, 0)
        Me.RTBbackup.Name = "RTBbackup"
        Me.RTBbackup.ReadOnly = True
        Me.RTBbackup.Size = New System.Drawing.Size(433, 278)
        Me.RTBbackup.TabIndex = 4
        Me.RTBbackup.Text = ""
        '
        'pnlbackup
        '
        Me.pnlbackup.BackColor = System.Drawing.Color.Transparent
        Me.pnlbackup.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlbackup.Controls.Add(Me.btncopy)
        Me.pnlbackup.Controls.Add(Me.btnclose)
        Me.pnlbackup.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlbackup.Location = New System.Drawing.Point(0, 324)
        Me.pnlbackup.Name = "pnlbackup"
        Me.pnlbackup.Size = New System.Drawing.Size(591, 44)
        Me.pnlbackup.TabIndex = 9
        '
        'btncopy
        '
        Me.btncopy.BackColor = System.Drawing.Color.Transparent
        Me.btncopy.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btncopy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncopy.ForeColor = System.Drawing.Color.Black
        Me.btncopy.Location = New System.Drawing.Point(214, 10)
        Me.btncopy.Name = "btncopy"
        Me.btncopy.Size = New System.Drawing.Size(75, 23)
        Me.btncopy.TabIndex = 0
        Me.btncopy.Text = "Copy"
        Me.btncopy.UseVisualStyleBackColor = False
        '
        'btnclose
        '
        Me.btnclose.BackColor = System.Drawing.Color.Transparent
        Me.btnclose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnclose.ForeColor = System.Drawing.Color.Black
        Me.btnclose.Location = New System.Drawing.Point(304, 10)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(75, 23)
        Me.btnclose.TabIndex = 2
        Me.btnclose.Text = "Close"
        Me.btnclose.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.DTPbackup)
        Me.Panel1.Controls.Add(Me.ToolStripbackup)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(591, 39)
        Me.Panel1.TabIndex = 10
        '
        'DTPbackup
        '
        Me.DTPbackup.CustomFormat = "dd/MM/yy"
        Me.DTPbackup.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTPbackup.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPbackup.Location = New System.Drawing.Point(455, 6)
        Me.DTPbackup.Name = "DTPbackup"
        Me.DTPbackup.Size = New System.Drawing.Size(112, 23)
        Me.DTPbackup.TabIndex = 3
        '
        'ToolStripbackup
        '
        Me.ToolStripbackup.AutoSize = False
        Me.ToolStripbackup.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripbackup.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStripbackup.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStripbackup.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripbackup.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.savetoolbackup, Me.ToolStripSeparator1, Me.printtoolbackup, Me.ToolStripSeparator2, Me.preview})
        Me.ToolStripbackup.Location = New System.Drawing.Point(3, 0)
        Me.ToolStripbackup.Name = "ToolStripbackup"
        Me.ToolStripbackup.Size = New System.Drawing.Size(590, 37)
        Me.ToolStripbackup.TabIndex = 1
        Me.ToolStripbackup.Text = "ToolStrip1"
        '
        'savetoolbackup
        '
        Me.savetoolbackup.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.savetoolbackup.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.savetoolbackup.Image = CType(resources.GetObject("savetoolbackup.Image"), System.Drawing.Image)
        Me.savetoolbackup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.savetoolbackup.Margin = New System.Windows.Forms.Padding(2, 1, 3, 2)
        Me.savetoolbackup.Name = "savetoolbackup"
        Me.savetoolbackup.Size = New System.Drawing.Size(23, 34)
        Me.savetoolbackup.ToolTipText = "Local Save"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 37)
        Me.ToolStripSeparator1.Visible = False
        '
        'printtoolbackup
        '
        Me.printtoolbackup.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.printtoolbackup.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.printtoolbackup.Image = CType(resources.GetObject("printtoolbackup.Image"), System.Drawing.Image)
        Me.printtoolbackup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.printtoolbackup.Margin = New System.Windows.Forms.Padding(2, 1, 2, 2)
        Me.printtoolbackup.Name = "printtoolbackup"
        Me.printtoolbackup.Size = New System.Drawing.Size(23, 34)
        Me.printtoolbackup.Text = "ToolStripButton2"
        Me.printtoolbackup.ToolTipText = "Print"
        Me.printtoolbackup.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 37)
        Me.ToolStripSeparator2.Visible = False
        '
        'preview
        '
        Me.preview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.preview.Image = CType(resources.GetObject("preview.Image"), System.Drawing.Image)
        Me.preview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.preview.Name = "preview"
        Me.preview.Size = New System.Drawing.Size(23, 34)
        Me.preview.Text = "Preview"
        Me.preview.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.txtlb1)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Controls.Add(Me.pnlbackup)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(591, 368)
        Me.Panel2.TabIndex = 3
        '
        'txtlb1
        '
        Me.txtlb1.Location = New System.Drawing.Point(723, 87)
        Me.txtlb1.Name = "txtlb1"
        Me.txtlb1.Size = New System.Drawing.Size(40, 20)
        Me.txtlb1.TabIndex = 11
        '
        'BackUp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.BackgroundImage = My.Resources.Resources.drop_menu_bg
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(591, 368)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BackUp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BackUp"
        Me.Panel3.ResumeLayout(False)
        Me.pnlbackup.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ToolStripbackup.ResumeLayout(False)
        Me.ToolStripbackup.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents listbackup As System.Windows.Forms.ListBox
    Friend WithEvents RTBbackup As System.Windows.Forms.RichTextBox
    Friend WithEvents pnlbackup As System.Windows.Forms.Panel
    Friend WithEvents btncopy As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DTPbackup As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToolStripbackup As System.Windows.Forms.ToolStrip
    Friend WithEvents savetoolbackup As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents printtoolbackup As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents preview As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtlb1 As System.Windows.Forms.TextBox
End Class
