<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmaddwrd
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frmaddwrd))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtwrd = New System.Windows.Forms.TextBox
        Me.txtcode = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Btngenrate = New System.Windows.Forms.Button
        Me.btndel = New System.Windows.Forms.Button
        Me.btnnw = New System.Windows.Forms.Button
        Me.btnexit = New System.Windows.Forms.Button
        Me.btnsave = New System.Windows.Forms.Button
        Me.btncan = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnnxt = New System.Windows.Forms.Button
        Me.btnpre = New System.Windows.Forms.Button
        Me.btnsrch = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 94)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Code"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 127)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Word"
        '
        'txtwrd
        '
        Me.txtwrd.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtwrd.Location = New System.Drawing.Point(82, 124)
        Me.txtwrd.Name = "txtwrd"
        Me.txtwrd.Size = New System.Drawing.Size(233, 26)
        Me.txtwrd.TabIndex = 6
        '
        'txtcode
        '
        Me.txtcode.Location = New System.Drawing.Point(82, 91)
        Me.txtcode.Name = "txtcode"
        Me.txtcode.ReadOnly = True
        Me.txtcode.Size = New System.Drawing.Size(233, 22)
        Me.txtcode.TabIndex = 7
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Btngenrate)
        Me.GroupBox1.Controls.Add(Me.btndel)
        Me.GroupBox1.Controls.Add(Me.btnnw)
        Me.GroupBox1.Controls.Add(Me.btnexit)
        Me.GroupBox1.Controls.Add(Me.btnsave)
        Me.GroupBox1.Controls.Add(Me.btncan)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 154)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(413, 47)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        '
        'Btngenrate
        '
        Me.Btngenrate.Location = New System.Drawing.Point(332, 15)
        Me.Btngenrate.Name = "Btngenrate"
        Me.Btngenrate.Size = New System.Drawing.Size(75, 23)
        Me.Btngenrate.TabIndex = 9
        Me.Btngenrate.Text = "Generate "
        Me.Btngenrate.UseVisualStyleBackColor = True
        '
        'btndel
        '
        Me.btndel.Location = New System.Drawing.Point(254, 15)
        Me.btndel.Name = "btndel"
        Me.btndel.Size = New System.Drawing.Size(75, 23)
        Me.btndel.TabIndex = 8
        Me.btndel.Text = "Delete"
        Me.btndel.UseVisualStyleBackColor = True
        '
        'btnnw
        '
        Me.btnnw.Location = New System.Drawing.Point(6, 15)
        Me.btnnw.Name = "btnnw"
        Me.btnnw.Size = New System.Drawing.Size(57, 23)
        Me.btnnw.TabIndex = 7
        Me.btnnw.Text = "New"
        Me.btnnw.UseVisualStyleBackColor = True
        '
        'btnexit
        '
        Me.btnexit.Location = New System.Drawing.Point(190, 15)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(57, 23)
        Me.btnexit.TabIndex = 6
        Me.btnexit.Text = "Exit"
        Me.btnexit.UseVisualStyleBackColor = True
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(67, 15)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(57, 23)
        Me.btnsave.TabIndex = 3
        Me.btnsave.Text = "Save"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'btncan
        '
        Me.btncan.Location = New System.Drawing.Point(128, 15)
        Me.btncan.Name = "btncan"
        Me.btncan.Size = New System.Drawing.Size(57, 23)
        Me.btncan.TabIndex = 5
        Me.btncan.Text = "Cancel"
        Me.btncan.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.25!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(164, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 19)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Add New Word"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnnxt)
        Me.GroupBox2.Controls.Add(Me.btnpre)
        Me.GroupBox2.Controls.Add(Me.btnsrch)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 32)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(393, 44)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        '
        'btnnxt
        '
        Me.btnnxt.Location = New System.Drawing.Point(264, 15)
        Me.btnnxt.Name = "btnnxt"
        Me.btnnxt.Size = New System.Drawing.Size(96, 23)
        Me.btnnxt.TabIndex = 13
        Me.btnnxt.Text = "Next"
        Me.btnnxt.UseVisualStyleBackColor = True
        '
        'btnpre
        '
        Me.btnpre.Location = New System.Drawing.Point(152, 15)
        Me.btnpre.Name = "btnpre"
        Me.btnpre.Size = New System.Drawing.Size(106, 23)
        Me.btnpre.TabIndex = 12
        Me.btnpre.Text = "Previous"
        Me.btnpre.UseVisualStyleBackColor = True
        '
        'btnsrch
        '
        Me.btnsrch.Location = New System.Drawing.Point(37, 15)
        Me.btnsrch.Name = "btnsrch"
        Me.btnsrch.Size = New System.Drawing.Size(109, 23)
        Me.btnsrch.TabIndex = 11
        Me.btnsrch.Text = "Search"
        Me.btnsrch.UseVisualStyleBackColor = True
        '
        'Frmaddwrd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(464, 210)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtcode)
        Me.Controls.Add(Me.txtwrd)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Arial", 9.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frmaddwrd"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Word"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtwrd As System.Windows.Forms.TextBox
    Friend WithEvents txtcode As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btncan As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnnw As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnnxt As System.Windows.Forms.Button
    Friend WithEvents btnpre As System.Windows.Forms.Button
    Friend WithEvents btnsrch As System.Windows.Forms.Button
    Friend WithEvents btndel As System.Windows.Forms.Button
    Friend WithEvents Btngenrate As System.Windows.Forms.Button
End Class
