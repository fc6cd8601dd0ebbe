<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FullPreview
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FullPreview))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.AxGdViewer1 = New AxGdViewerPro3.AxGdViewer
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.imgcap = New System.Windows.Forms.Label
        Me.lbl_edition_name = New System.Windows.Forms.Label
        Me.lbl_machine = New System.Windows.Forms.Label
        Me.lbldesigner = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        CType(Me.AxGdViewer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.AxGdViewer1)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 30)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(983, 679)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'AxGdViewer1
        '
        Me.AxGdViewer1.Enabled = True
        Me.AxGdViewer1.Location = New System.Drawing.Point(4, 11)
        Me.AxGdViewer1.Name = "AxGdViewer1"
        Me.AxGdViewer1.OcxState = CType(resources.GetObject("AxGdViewer1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxGdViewer1.Size = New System.Drawing.Size(979, 662)
        Me.AxGdViewer1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.BackgroundImage = CType(resources.GetObject("GroupBox2.BackgroundImage"), System.Drawing.Image)
        Me.GroupBox2.Controls.Add(Me.imgcap)
        Me.GroupBox2.Controls.Add(Me.lbl_edition_name)
        Me.GroupBox2.Controls.Add(Me.lbl_machine)
        Me.GroupBox2.Controls.Add(Me.lbldesigner)
        Me.GroupBox2.Location = New System.Drawing.Point(6, -4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(982, 39)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'imgcap
        '
        Me.imgcap.AutoSize = True
        Me.imgcap.BackColor = System.Drawing.Color.Transparent
        Me.imgcap.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.imgcap.ForeColor = System.Drawing.Color.White
        Me.imgcap.Location = New System.Drawing.Point(748, 13)
        Me.imgcap.Name = "imgcap"
        Me.imgcap.Size = New System.Drawing.Size(69, 17)
        Me.imgcap.TabIndex = 6
        Me.imgcap.Text = "Page No:"
        '
        'lbl_edition_name
        '
        Me.lbl_edition_name.AutoSize = True
        Me.lbl_edition_name.BackColor = System.Drawing.Color.Transparent
        Me.lbl_edition_name.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_edition_name.ForeColor = System.Drawing.Color.White
        Me.lbl_edition_name.Location = New System.Drawing.Point(537, 13)
        Me.lbl_edition_name.Name = "lbl_edition_name"
        Me.lbl_edition_name.Size = New System.Drawing.Size(56, 17)
        Me.lbl_edition_name.TabIndex = 5
        Me.lbl_edition_name.Text = "Edition:"
        '
        'lbl_machine
        '
        Me.lbl_machine.AutoSize = True
        Me.lbl_machine.BackColor = System.Drawing.Color.Transparent
        Me.lbl_machine.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_machine.ForeColor = System.Drawing.Color.White
        Me.lbl_machine.Location = New System.Drawing.Point(325, 13)
        Me.lbl_machine.Name = "lbl_machine"
        Me.lbl_machine.Size = New System.Drawing.Size(67, 17)
        Me.lbl_machine.TabIndex = 4
        Me.lbl_machine.Text = "Machine:"
        '
        'lbldesigner
        '
        Me.lbldesigner.AutoSize = True
        Me.lbldesigner.BackColor = System.Drawing.Color.Transparent
        Me.lbldesigner.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldesigner.ForeColor = System.Drawing.Color.White
        Me.lbldesigner.Location = New System.Drawing.Point(103, 13)
        Me.lbldesigner.Name = "lbldesigner"
        Me.lbldesigner.Size = New System.Drawing.Size(56, 17)
        Me.lbldesigner.TabIndex = 3
        Me.lbldesigner.Text = "Name :"
        '
        'FullPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(991, 712)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FullPreview"
        Me.Text = "                "
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.AxGdViewer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents AxGdViewer1 As AxGdViewerPro3.AxGdViewer
    Friend WithEvents lbldesigner As System.Windows.Forms.Label
    Friend WithEvents imgcap As System.Windows.Forms.Label
    Friend WithEvents lbl_edition_name As System.Windows.Forms.Label
    Friend WithEvents lbl_machine As System.Windows.Forms.Label
End Class
