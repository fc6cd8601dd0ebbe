<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SendToFacebook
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
        Me.Label3 = New System.Windows.Forms.Label
        Me.RectangleShape3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnPost = New VistaButtonTest.VistaButton
        Me.txthedden = New System.Windows.Forms.TextBox
        Me.txthidden_head = New System.Windows.Forms.TextBox
        Me.txtcontent = New System.Windows.Forms.RichTextBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Gray
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(3, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(473, 17)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Share With Facebook"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RectangleShape3
        '
        Me.RectangleShape3.Location = New System.Drawing.Point(0, 0)
        Me.RectangleShape3.Name = "RectangleShape3"
        Me.RectangleShape3.Size = New System.Drawing.Size(478, 22)
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape1, Me.LineShape1, Me.LineShape3, Me.RectangleShape3})
        Me.ShapeContainer1.Size = New System.Drawing.Size(480, 262)
        Me.ShapeContainer1.TabIndex = 14
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape1
        '
        Me.RectangleShape1.Location = New System.Drawing.Point(0, 233)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(478, 28)
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 478
        Me.LineShape1.X2 = 478
        Me.LineShape1.Y1 = 16
        Me.LineShape1.Y2 = 259
        '
        'LineShape3
        '
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.X1 = 0
        Me.LineShape3.X2 = 0
        Me.LineShape3.Y1 = 20
        Me.LineShape3.Y2 = 263
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.cancel
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(458, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(17, 15)
        Me.PictureBox1.TabIndex = 15
        Me.PictureBox1.TabStop = False
        '
        'btnPost
        '
        Me.btnPost.BackColor = System.Drawing.Color.Transparent
        Me.btnPost.BaseColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.btnPost.ButtonColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.btnPost.ButtonText = "Post"
        Me.btnPost.CornerRadius = 2
        Me.btnPost.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPost.ForeColor = System.Drawing.Color.Black
        Me.btnPost.GlowColor = System.Drawing.SystemColors.Highlight
        Me.btnPost.Location = New System.Drawing.Point(194, 234)
        Me.btnPost.Name = "btnPost"
        Me.btnPost.Size = New System.Drawing.Size(90, 27)
        Me.btnPost.TabIndex = 49
        '
        'txthedden
        '
        Me.txthedden.Location = New System.Drawing.Point(368, 238)
        Me.txthedden.Name = "txthedden"
        Me.txthedden.Size = New System.Drawing.Size(45, 20)
        Me.txthedden.TabIndex = 51
        Me.txthedden.Visible = False
        '
        'txthidden_head
        '
        Me.txthidden_head.Location = New System.Drawing.Point(317, 239)
        Me.txthidden_head.Name = "txthidden_head"
        Me.txthidden_head.Size = New System.Drawing.Size(45, 20)
        Me.txthidden_head.TabIndex = 58
        Me.txthidden_head.Visible = False
        '
        'txtcontent
        '
        Me.txtcontent.Location = New System.Drawing.Point(2, 24)
        Me.txtcontent.Name = "txtcontent"
        Me.txtcontent.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtcontent.Size = New System.Drawing.Size(475, 208)
        Me.txtcontent.TabIndex = 59
        Me.txtcontent.Text = ""
        '
        'SendToFacebook
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 262)
        Me.Controls.Add(Me.txtcontent)
        Me.Controls.Add(Me.txthidden_head)
        Me.Controls.Add(Me.txthedden)
        Me.Controls.Add(Me.btnPost)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "SendToFacebook"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SendToFacebook"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents RectangleShape3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnPost As VistaButtonTest.VistaButton
    Friend WithEvents txthedden As System.Windows.Forms.TextBox
    Friend WithEvents txthidden_head As System.Windows.Forms.TextBox
    Friend WithEvents txtcontent As System.Windows.Forms.RichTextBox
End Class
