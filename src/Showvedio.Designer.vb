<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Showvedio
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
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Textcomment = New System.Windows.Forms.TextBox
        Me.lblcomment = New System.Windows.Forms.Label
        Me.vediofilediloge = New System.Windows.Forms.OpenFileDialog
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.saveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.nextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.prevToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Textheding = New System.Windows.Forms.TextBox
        Me.lblsize = New System.Windows.Forms.Label
        Me.lblduration = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Textext = New System.Windows.Forms.TextBox
        Me.lblformat = New System.Windows.Forms.Label
        Me.lblversion = New System.Windows.Forms.Label
        Me.Textver = New System.Windows.Forms.ComboBox
        Me.lblsource = New System.Windows.Forms.Label
        Me.txtsource = New System.Windows.Forms.TextBox
        Me.btnremove = New System.Windows.Forms.Button
        Me.btncancel = New System.Windows.Forms.Button
        Me.Panel2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Textcomment)
        Me.Panel2.Location = New System.Drawing.Point(9, 55)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(203, 56)
        Me.Panel2.TabIndex = 3
        '
        'Textcomment
        '
        Me.Textcomment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Textcomment.Location = New System.Drawing.Point(0, 0)
        Me.Textcomment.Multiline = True
        Me.Textcomment.Name = "Textcomment"
        Me.Textcomment.Size = New System.Drawing.Size(203, 56)
        Me.Textcomment.TabIndex = 0
        '
        'lblcomment
        '
        Me.lblcomment.AutoSize = True
        Me.lblcomment.BackColor = System.Drawing.Color.Transparent
        Me.lblcomment.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomment.ForeColor = System.Drawing.Color.Blue
        Me.lblcomment.Location = New System.Drawing.Point(12, 24)
        Me.lblcomment.Name = "lblcomment"
        Me.lblcomment.Size = New System.Drawing.Size(107, 17)
        Me.lblcomment.TabIndex = 4
        Me.lblcomment.Text = "Vedio Comment"
        '
        'vediofilediloge
        '
        Me.vediofilediloge.FileName = "OpenFileDialog1"
        Me.vediofilediloge.Multiselect = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackgroundImage = My.Resources.Resources.panal
        Me.MenuStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ViewToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(544, 24)
        Me.MenuStrip1.TabIndex = 10
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenFileToolStripMenuItem, Me.saveToolStripMenuItem, Me.ExitToolStripMenuItem1})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OpenFileToolStripMenuItem
        '
        Me.OpenFileToolStripMenuItem.Name = "OpenFileToolStripMenuItem"
        Me.OpenFileToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenFileToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.OpenFileToolStripMenuItem.Text = "Open File"
        '
        'saveToolStripMenuItem
        '
        Me.saveToolStripMenuItem.Name = "saveToolStripMenuItem"
        Me.saveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.saveToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.saveToolStripMenuItem.Text = "Save"
        '
        'ExitToolStripMenuItem1
        '
        Me.ExitToolStripMenuItem1.Name = "ExitToolStripMenuItem1"
        Me.ExitToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem1.Size = New System.Drawing.Size(167, 22)
        Me.ExitToolStripMenuItem1.Text = "Exit"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.nextToolStripMenuItem, Me.prevToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'nextToolStripMenuItem
        '
        Me.nextToolStripMenuItem.Name = "nextToolStripMenuItem"
        Me.nextToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Right), System.Windows.Forms.Keys)
        Me.nextToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.nextToolStripMenuItem.Text = "Next"
        '
        'prevToolStripMenuItem
        '
        Me.prevToolStripMenuItem.Name = "prevToolStripMenuItem"
        Me.prevToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Left), System.Windows.Forms.Keys)
        Me.prevToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.prevToolStripMenuItem.Text = "Previous"
        '
        'Panel1
        '
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Location = New System.Drawing.Point(232, 49)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(311, 249)
        Me.Panel1.TabIndex = 11
        '
        'GroupBox1
        '
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(311, 249)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Textheding
        '
        Me.Textheding.Location = New System.Drawing.Point(9, 117)
        Me.Textheding.Name = "Textheding"
        Me.Textheding.Size = New System.Drawing.Size(203, 20)
        Me.Textheding.TabIndex = 12
        '
        'lblsize
        '
        Me.lblsize.AutoSize = True
        Me.lblsize.BackColor = System.Drawing.Color.Transparent
        Me.lblsize.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsize.Location = New System.Drawing.Point(419, 29)
        Me.lblsize.Name = "lblsize"
        Me.lblsize.Size = New System.Drawing.Size(40, 15)
        Me.lblsize.TabIndex = 14
        Me.lblsize.Text = "00 KB"
        '
        'lblduration
        '
        Me.lblduration.AutoSize = True
        Me.lblduration.BackColor = System.Drawing.Color.Transparent
        Me.lblduration.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblduration.Location = New System.Drawing.Point(150, 232)
        Me.lblduration.Name = "lblduration"
        Me.lblduration.Size = New System.Drawing.Size(38, 15)
        Me.lblduration.TabIndex = 15
        Me.lblduration.Text = "00:00"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 232)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 17)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Total Time"
        '
        'Textext
        '
        Me.Textext.Location = New System.Drawing.Point(111, 141)
        Me.Textext.Name = "Textext"
        Me.Textext.Size = New System.Drawing.Size(101, 20)
        Me.Textext.TabIndex = 17
        '
        'lblformat
        '
        Me.lblformat.AutoSize = True
        Me.lblformat.BackColor = System.Drawing.Color.Transparent
        Me.lblformat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblformat.Location = New System.Drawing.Point(9, 146)
        Me.lblformat.Name = "lblformat"
        Me.lblformat.Size = New System.Drawing.Size(60, 15)
        Me.lblformat.TabIndex = 19
        Me.lblformat.Text = "File Format"
        '
        'lblversion
        '
        Me.lblversion.AutoSize = True
        Me.lblversion.BackColor = System.Drawing.Color.Transparent
        Me.lblversion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblversion.Location = New System.Drawing.Point(9, 174)
        Me.lblversion.Name = "lblversion"
        Me.lblversion.Size = New System.Drawing.Size(63, 15)
        Me.lblversion.TabIndex = 20
        Me.lblversion.Text = "File Version"
        '
        'Textver
        '
        Me.Textver.FormattingEnabled = True
        Me.Textver.Location = New System.Drawing.Point(111, 168)
        Me.Textver.Name = "Textver"
        Me.Textver.Size = New System.Drawing.Size(101, 21)
        Me.Textver.TabIndex = 21
        '
        'lblsource
        '
        Me.lblsource.AutoSize = True
        Me.lblsource.BackColor = System.Drawing.Color.Transparent
        Me.lblsource.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblsource.Location = New System.Drawing.Point(9, 201)
        Me.lblsource.Name = "lblsource"
        Me.lblsource.Size = New System.Drawing.Size(43, 15)
        Me.lblsource.TabIndex = 22
        Me.lblsource.Text = "Source"
        '
        'txtsource
        '
        Me.txtsource.Location = New System.Drawing.Point(111, 195)
        Me.txtsource.Name = "txtsource"
        Me.txtsource.Size = New System.Drawing.Size(100, 20)
        Me.txtsource.TabIndex = 23
        '
        'btnremove
        '
        Me.btnremove.BackgroundImage = My.Resources.Resources.panal
        Me.btnremove.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnremove.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnremove.Location = New System.Drawing.Point(9, 287)
        Me.btnremove.Name = "btnremove"
        Me.btnremove.Size = New System.Drawing.Size(75, 23)
        Me.btnremove.TabIndex = 24
        Me.btnremove.Text = "Remove"
        Me.btnremove.UseVisualStyleBackColor = True
        '
        'btncancel
        '
        Me.btncancel.BackgroundImage = My.Resources.Resources.panal
        Me.btncancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btncancel.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btncancel.Location = New System.Drawing.Point(111, 287)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(75, 23)
        Me.btncancel.TabIndex = 25
        Me.btncancel.Text = "Cancel"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'Showvedio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(544, 313)
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.btnremove)
        Me.Controls.Add(Me.txtsource)
        Me.Controls.Add(Me.lblsource)
        Me.Controls.Add(Me.Textver)
        Me.Controls.Add(Me.lblversion)
        Me.Controls.Add(Me.lblformat)
        Me.Controls.Add(Me.Textext)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblduration)
        Me.Controls.Add(Me.lblsize)
        Me.Controls.Add(Me.Textheding)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblcomment)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Showvedio"
        Me.Text = "Story Audio/Vedio"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblcomment As System.Windows.Forms.Label
    Friend WithEvents Textcomment As System.Windows.Forms.TextBox
    Friend WithEvents vediofilediloge As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents saveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents nextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents prevToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Textheding As System.Windows.Forms.TextBox
    Friend WithEvents lblsize As System.Windows.Forms.Label
    Friend WithEvents lblduration As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Textext As System.Windows.Forms.TextBox
    Friend WithEvents lblformat As System.Windows.Forms.Label
    Friend WithEvents lblversion As System.Windows.Forms.Label
    Friend WithEvents Textver As System.Windows.Forms.ComboBox
    Friend WithEvents lblsource As System.Windows.Forms.Label
    Friend WithEvents txtsource As System.Windows.Forms.TextBox
    Friend WithEvents btnremove As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
End Class
