<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmchangecategory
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
        Me.RectangleShape3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txthidden_storycodes = New System.Windows.Forms.TextBox()
        Me.txthedden = New System.Windows.Forms.TextBox()
        Me.btnClear = New Glass.GlassButton()
        Me.btnok = New Glass.GlassButton()
        Me.Listsubcategory = New System.Windows.Forms.ListBox()
        Me.Listcategory = New System.Windows.Forms.ListBox()
        Me.lblsubmitdesk = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txthiddenver = New System.Windows.Forms.TextBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RectangleShape3
        '
        Me.RectangleShape3.Location = New System.Drawing.Point(0, 1)
        Me.RectangleShape3.Name = "RectangleShape3"
        Me.RectangleShape3.Size = New System.Drawing.Size(369, 22)
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2, Me.LineShape1, Me.RectangleShape1, Me.RectangleShape3})
        Me.ShapeContainer1.Size = New System.Drawing.Size(373, 262)
        Me.ShapeContainer1.TabIndex = 0
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 0
        Me.LineShape2.X2 = 0
        Me.LineShape2.Y1 = 10
        Me.LineShape2.Y2 = 253
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 369
        Me.LineShape1.X2 = 369
        Me.LineShape1.Y1 = 10
        Me.LineShape1.Y2 = 236
        '
        'RectangleShape1
        '
        Me.RectangleShape1.Location = New System.Drawing.Point(0, 233)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(369, 28)
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Gray
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(2, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(366, 18)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Change Category"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.cancel
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(351, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(17, 15)
        Me.PictureBox1.TabIndex = 16
        Me.PictureBox1.TabStop = False
        '
        'txthidden_storycodes
        '
        Me.txthidden_storycodes.Location = New System.Drawing.Point(257, 239)
        Me.txthidden_storycodes.Name = "txthidden_storycodes"
        Me.txthidden_storycodes.Size = New System.Drawing.Size(45, 20)
        Me.txthidden_storycodes.TabIndex = 60
        Me.txthidden_storycodes.Visible = False
        '
        'txthedden
        '
        Me.txthedden.Location = New System.Drawing.Point(308, 238)
        Me.txthedden.Name = "txthedden"
        Me.txthedden.Size = New System.Drawing.Size(45, 20)
        Me.txthedden.TabIndex = 59
        Me.txthedden.Visible = False
        '
        'btnClear
        '
        Me.btnClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClear.BackColor = System.Drawing.Color.LightGray
        Me.btnClear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClear.ForeColor = System.Drawing.Color.Black
        Me.btnClear.GlowColor = System.Drawing.Color.Red
        Me.btnClear.Location = New System.Drawing.Point(188, 234)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(62, 26)
        Me.btnClear.TabIndex = 61
        Me.btnClear.Text = "Close"
        '
        'btnok
        '
        Me.btnok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnok.BackColor = System.Drawing.Color.LightGray
        Me.btnok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnok.ForeColor = System.Drawing.Color.Black
        Me.btnok.GlowColor = System.Drawing.Color.DodgerBlue
        Me.btnok.Location = New System.Drawing.Point(116, 234)
        Me.btnok.Name = "btnok"
        Me.btnok.Size = New System.Drawing.Size(66, 26)
        Me.btnok.TabIndex = 62
        Me.btnok.Text = "OK"
        '
        'Listsubcategory
        '
        Me.Listsubcategory.FormattingEnabled = True
        Me.Listsubcategory.Location = New System.Drawing.Point(188, 45)
        Me.Listsubcategory.Name = "Listsubcategory"
        Me.Listsubcategory.Size = New System.Drawing.Size(177, 186)
        Me.Listsubcategory.TabIndex = 64
        '
        'Listcategory
        '
        Me.Listcategory.FormattingEnabled = True
        Me.Listcategory.Location = New System.Drawing.Point(5, 44)
        Me.Listcategory.Name = "Listcategory"
        Me.Listcategory.Size = New System.Drawing.Size(177, 186)
        Me.Listcategory.TabIndex = 63
        '
        'lblsubmitdesk
        '
        Me.lblsubmitdesk.AutoSize = True
        Me.lblsubmitdesk.Location = New System.Drawing.Point(61, 28)
        Me.lblsubmitdesk.Name = "lblsubmitdesk"
        Me.lblsubmitdesk.Size = New System.Drawing.Size(49, 13)
        Me.lblsubmitdesk.TabIndex = 65
        Me.lblsubmitdesk.Text = "Category"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(238, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 66
        Me.Label1.Text = "Sub Category"
        '
        'txthiddenver
        '
        Me.txthiddenver.Location = New System.Drawing.Point(43, 238)
        Me.txthiddenver.Name = "txthiddenver"
        Me.txthiddenver.Size = New System.Drawing.Size(45, 20)
        Me.txthiddenver.TabIndex = 67
        Me.txthiddenver.Visible = False
        '
        'frmchangecategory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(373, 262)
        Me.Controls.Add(Me.txthiddenver)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblsubmitdesk)
        Me.Controls.Add(Me.Listsubcategory)
        Me.Controls.Add(Me.Listcategory)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnok)
        Me.Controls.Add(Me.txthidden_storycodes)
        Me.Controls.Add(Me.txthedden)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmchangecategory"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmchangecategory"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RectangleShape3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents txthidden_storycodes As System.Windows.Forms.TextBox
    Friend WithEvents txthedden As System.Windows.Forms.TextBox
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents btnClear As Glass.GlassButton
    Friend WithEvents btnok As Glass.GlassButton
    Friend WithEvents Listsubcategory As System.Windows.Forms.ListBox
    Friend WithEvents Listcategory As System.Windows.Forms.ListBox
    Friend WithEvents lblsubmitdesk As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txthiddenver As System.Windows.Forms.TextBox
End Class
