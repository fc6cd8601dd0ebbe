<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmrightwrd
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmrightwrd))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtwrd = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnedit = New System.Windows.Forms.Button
        Me.btnnw = New System.Windows.Forms.Button
        Me.btncan = New System.Windows.Forms.Button
        Me.btngeneratefile = New System.Windows.Forms.Button
        Me.btnsave = New System.Windows.Forms.Button
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.chklstcen = New System.Windows.Forms.CheckedListBox
        Me.chkcen = New System.Windows.Forms.CheckBox
        Me.chkwrd = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtdefwrd = New System.Windows.Forms.TextBox
        Me.btnmove = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Center Names"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(166, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Better Word"
        '
        'txtwrd
        '
        Me.txtwrd.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtwrd.Location = New System.Drawing.Point(271, 33)
        Me.txtwrd.Name = "txtwrd"
        Me.txtwrd.Size = New System.Drawing.Size(142, 26)
        Me.txtwrd.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnedit)
        Me.GroupBox1.Controls.Add(Me.btnnw)
        Me.GroupBox1.Controls.Add(Me.btncan)
        Me.GroupBox1.Controls.Add(Me.btngeneratefile)
        Me.GroupBox1.Controls.Add(Me.btnsave)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 242)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(432, 46)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        '
        'btnedit
        '
        Me.btnedit.Location = New System.Drawing.Point(87, 15)
        Me.btnedit.Name = "btnedit"
        Me.btnedit.Size = New System.Drawing.Size(75, 23)
        Me.btnedit.TabIndex = 11
        Me.btnedit.Text = "Edit"
        Me.btnedit.UseVisualStyleBackColor = True
        '
        'btnnw
        '
        Me.btnnw.Location = New System.Drawing.Point(6, 15)
        Me.btnnw.Name = "btnnw"
        Me.btnnw.Size = New System.Drawing.Size(75, 23)
        Me.btnnw.TabIndex = 10
        Me.btnnw.Text = "New"
        Me.btnnw.UseVisualStyleBackColor = True
        '
        'btncan
        '
        Me.btncan.Location = New System.Drawing.Point(259, 15)
        Me.btncan.Name = "btncan"
        Me.btncan.Size = New System.Drawing.Size(80, 23)
        Me.btncan.TabIndex = 9
        Me.btncan.Text = "Cancel"
        Me.btncan.UseVisualStyleBackColor = True
        '
        'btngeneratefile
        '
        Me.btngeneratefile.Location = New System.Drawing.Point(345, 15)
        Me.btngeneratefile.Name = "btngeneratefile"
        Me.btngeneratefile.Size = New System.Drawing.Size(82, 23)
        Me.btngeneratefile.TabIndex = 8
        Me.btngeneratefile.Text = "Generate File"
        Me.btngeneratefile.UseVisualStyleBackColor = True
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(168, 15)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(85, 23)
        Me.btnsave.TabIndex = 7
        Me.btnsave.Text = "Save"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 16
        Me.ListBox1.Location = New System.Drawing.Point(271, 60)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListBox1.Size = New System.Drawing.Size(142, 132)
        Me.ListBox1.TabIndex = 9
        '
        'chklstcen
        '
        Me.chklstcen.FormattingEnabled = True
        Me.chklstcen.Location = New System.Drawing.Point(12, 33)
        Me.chklstcen.Name = "chklstcen"
        Me.chklstcen.Size = New System.Drawing.Size(140, 191)
        Me.chklstcen.TabIndex = 11
        '
        'chkcen
        '
        Me.chkcen.AutoSize = True
        Me.chkcen.Location = New System.Drawing.Point(12, 226)
        Me.chkcen.Name = "chkcen"
        Me.chkcen.Size = New System.Drawing.Size(124, 20)
        Me.chkcen.TabIndex = 16
        Me.chkcen.Text = "Select All Center"
        Me.chkcen.UseVisualStyleBackColor = True
        '
        'chkwrd
        '
        Me.chkwrd.AutoSize = True
        Me.chkwrd.Location = New System.Drawing.Point(313, 294)
        Me.chkwrd.Name = "chkwrd"
        Me.chkwrd.Size = New System.Drawing.Size(124, 20)
        Me.chkwrd.TabIndex = 19
        Me.chkwrd.Text = "Select All Words"
        Me.chkwrd.UseVisualStyleBackColor = True
        Me.chkwrd.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(158, 208)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 16)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Words To Avoid"
        '
        'txtdefwrd
        '
        Me.txtdefwrd.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdefwrd.Location = New System.Drawing.Point(271, 198)
        Me.txtdefwrd.Name = "txtdefwrd"
        Me.txtdefwrd.Size = New System.Drawing.Size(142, 26)
        Me.txtdefwrd.TabIndex = 20
        '
        'btnmove
        '
        Me.btnmove.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.btnmove.Location = New System.Drawing.Point(168, 294)
        Me.btnmove.Name = "btnmove"
        Me.btnmove.Size = New System.Drawing.Size(130, 23)
        Me.btnmove.TabIndex = 22
        Me.btnmove.Text = "Move Words"
        Me.btnmove.UseVisualStyleBackColor = True
        Me.btnmove.Visible = False
        '
        'frmrightwrd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(447, 288)
        Me.Controls.Add(Me.btnmove)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtdefwrd)
        Me.Controls.Add(Me.chkwrd)
        Me.Controls.Add(Me.chkcen)
        Me.Controls.Add(Me.chklstcen)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtwrd)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Arial", 9.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmrightwrd"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Right Word"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtwrd As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btngeneratefile As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents btncan As System.Windows.Forms.Button
    Friend WithEvents chklstcen As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkcen As System.Windows.Forms.CheckBox
    Friend WithEvents chkwrd As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtdefwrd As System.Windows.Forms.TextBox
    Friend WithEvents btnmove As System.Windows.Forms.Button
    Friend WithEvents btnedit As System.Windows.Forms.Button
    Friend WithEvents btnnw As System.Windows.Forms.Button
End Class
