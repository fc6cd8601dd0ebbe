<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_SendPicture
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
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Centers")
        Me.Label3 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.RectangleShape3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.tvcenter = New System.Windows.Forms.TreeView
        Me.btnsend = New Glass.GlassButton
        Me.btnclose = New Glass.GlassButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cmb_desk = New System.Windows.Forms.ComboBox
        Me.txt_cap = New System.Windows.Forms.RichTextBox
        Me.txt_lan = New System.Windows.Forms.RichTextBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Gray
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(1, 1)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(406, 17)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Send Picture"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.cancel
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(390, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(17, 15)
        Me.PictureBox1.TabIndex = 22
        Me.PictureBox1.TabStop = False
        '
        'RectangleShape3
        '
        Me.RectangleShape3.Location = New System.Drawing.Point(0, 0)
        Me.RectangleShape3.Name = "RectangleShape3"
        Me.RectangleShape3.Size = New System.Drawing.Size(408, 19)
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1, Me.RectangleShape1, Me.LineShape3, Me.RectangleShape3})
        Me.ShapeContainer1.Size = New System.Drawing.Size(409, 271)
        Me.ShapeContainer1.TabIndex = 23
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 408
        Me.LineShape1.X2 = 408
        Me.LineShape1.Y1 = 17
        Me.LineShape1.Y2 = 253
        '
        'RectangleShape1
        '
        Me.RectangleShape1.Location = New System.Drawing.Point(0, 242)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(408, 28)
        '
        'LineShape3
        '
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.X1 = 0
        Me.LineShape3.X2 = 0
        Me.LineShape3.Y1 = 17
        Me.LineShape3.Y2 = 253
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PictureBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 20)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(240, 219)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Picture"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.FormBgColor
        Me.PictureBox2.Location = New System.Drawing.Point(8, 15)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(225, 197)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.tvcenter)
        Me.GroupBox2.Location = New System.Drawing.Point(248, 20)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(155, 179)
        Me.GroupBox2.TabIndex = 25
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Centers"
        '
        'tvcenter
        '
        Me.tvcenter.CheckBoxes = True
        Me.tvcenter.Location = New System.Drawing.Point(6, 13)
        Me.tvcenter.Name = "tvcenter"
        TreeNode9.Name = "Centers"
        TreeNode9.Text = "Centers"
        Me.tvcenter.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode9})
        Me.tvcenter.Size = New System.Drawing.Size(145, 161)
        Me.tvcenter.TabIndex = 20
        '
        'btnsend
        '
        Me.btnsend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnsend.BackColor = System.Drawing.Color.LightGray
        Me.btnsend.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnsend.ForeColor = System.Drawing.Color.Black
        Me.btnsend.GlowColor = System.Drawing.Color.DodgerBlue
        Me.btnsend.Location = New System.Drawing.Point(139, 245)
        Me.btnsend.Name = "btnsend"
        Me.btnsend.Size = New System.Drawing.Size(69, 23)
        Me.btnsend.TabIndex = 26
        Me.btnsend.Text = "Send"
        '
        'btnclose
        '
        Me.btnclose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnclose.BackColor = System.Drawing.Color.LightGray
        Me.btnclose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnclose.ForeColor = System.Drawing.Color.Black
        Me.btnclose.GlowColor = System.Drawing.Color.DodgerBlue
        Me.btnclose.Location = New System.Drawing.Point(214, 245)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(69, 23)
        Me.btnclose.TabIndex = 27
        Me.btnclose.Text = "Close"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmb_desk)
        Me.GroupBox3.Location = New System.Drawing.Point(248, 199)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(154, 40)
        Me.GroupBox3.TabIndex = 28
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Desk"
        '
        'cmb_desk
        '
        Me.cmb_desk.FormattingEnabled = True
        Me.cmb_desk.Location = New System.Drawing.Point(5, 15)
        Me.cmb_desk.Name = "cmb_desk"
        Me.cmb_desk.Size = New System.Drawing.Size(145, 21)
        Me.cmb_desk.TabIndex = 2
        '
        'txt_cap
        '
        Me.txt_cap.Location = New System.Drawing.Point(8, 248)
        Me.txt_cap.Name = "txt_cap"
        Me.txt_cap.Size = New System.Drawing.Size(26, 19)
        Me.txt_cap.TabIndex = 29
        Me.txt_cap.Text = ""
        Me.txt_cap.Visible = False
        '
        'txt_lan
        '
        Me.txt_lan.Location = New System.Drawing.Point(48, 248)
        Me.txt_lan.Name = "txt_lan"
        Me.txt_lan.Size = New System.Drawing.Size(27, 18)
        Me.txt_lan.TabIndex = 30
        Me.txt_lan.Text = ""
        Me.txt_lan.Visible = False
        '
        'Frm_SendPicture
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(409, 271)
        Me.Controls.Add(Me.txt_lan)
        Me.Controls.Add(Me.txt_cap)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnclose)
        Me.Controls.Add(Me.btnsend)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Frm_SendPicture"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_SendPicture"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents RectangleShape3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnsend As Glass.GlassButton
    Friend WithEvents btnclose As Glass.GlassButton
    Friend WithEvents tvcenter As System.Windows.Forms.TreeView
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmb_desk As System.Windows.Forms.ComboBox
    Friend WithEvents txt_cap As System.Windows.Forms.RichTextBox
    Friend WithEvents txt_lan As System.Windows.Forms.RichTextBox
End Class
