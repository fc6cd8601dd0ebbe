<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_movenextdate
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
    Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
    Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape
    Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape
    Me.RectangleShape2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
    Me.PictureBox1 = New System.Windows.Forms.PictureBox
    Me.dtmove = New System.Windows.Forms.DateTimePicker
    Me.Label1 = New System.Windows.Forms.Label
    Me.btnsearch = New Glass.GlassButton
    Me.txtstcode = New System.Windows.Forms.TextBox
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'Label3
    '
    Me.Label3.BackColor = System.Drawing.Color.Gray
    Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.ForeColor = System.Drawing.Color.White
    Me.Label3.Location = New System.Drawing.Point(1, 1)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(237, 17)
    Me.Label3.TabIndex = 12
    Me.Label3.Text = "[ Move Story ]"
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'RectangleShape1
    '
    Me.RectangleShape1.Location = New System.Drawing.Point(0, 0)
    Me.RectangleShape1.Name = "RectangleShape1"
    Me.RectangleShape1.Size = New System.Drawing.Size(239, 19)
    '
    'ShapeContainer1
    '
    Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
    Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
    Me.ShapeContainer1.Name = "ShapeContainer1"
    Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2, Me.LineShape1, Me.RectangleShape2, Me.RectangleShape1})
    Me.ShapeContainer1.Size = New System.Drawing.Size(241, 113)
    Me.ShapeContainer1.TabIndex = 13
    Me.ShapeContainer1.TabStop = False
    '
    'LineShape2
    '
    Me.LineShape2.Name = "LineShape2"
    Me.LineShape2.X1 = 239
    Me.LineShape2.X2 = 239
    Me.LineShape2.Y1 = 20
    Me.LineShape2.Y2 = 109
    '
    'LineShape1
    '
    Me.LineShape1.Name = "LineShape1"
    Me.LineShape1.X1 = 0
    Me.LineShape1.X2 = 0
    Me.LineShape1.Y1 = 19
    Me.LineShape1.Y2 = 110
    '
    'RectangleShape2
    '
    Me.RectangleShape2.Location = New System.Drawing.Point(0, 84)
    Me.RectangleShape2.Name = "RectangleShape2"
    Me.RectangleShape2.Size = New System.Drawing.Size(239, 26)
    '
    'PictureBox1
    '
    Me.PictureBox1.BackgroundImage = My.Resources.Resources.cancel
    Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.PictureBox1.Location = New System.Drawing.Point(220, 2)
    Me.PictureBox1.Name = "PictureBox1"
    Me.PictureBox1.Size = New System.Drawing.Size(17, 15)
    Me.PictureBox1.TabIndex = 14
    Me.PictureBox1.TabStop = False
    '
    'dtmove
    '
    Me.dtmove.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.dtmove.CustomFormat = "yyyy/MM/dd"
    Me.dtmove.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.dtmove.Format = System.Windows.Forms.DateTimePickerFormat.Custom
    Me.dtmove.Location = New System.Drawing.Point(93, 40)
    Me.dtmove.Name = "dtmove"
    Me.dtmove.Size = New System.Drawing.Size(101, 22)
    Me.dtmove.TabIndex = 32
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(20, 46)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(63, 13)
    Me.Label1.TabIndex = 33
    Me.Label1.Text = "Select Date"
    '
    'btnsearch
    '
    Me.btnsearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnsearch.BackColor = System.Drawing.Color.LightGray
    Me.btnsearch.Cursor = System.Windows.Forms.Cursors.Hand
    Me.btnsearch.ForeColor = System.Drawing.Color.Black
    Me.btnsearch.GlowColor = System.Drawing.Color.DodgerBlue
    Me.btnsearch.Location = New System.Drawing.Point(69, 86)
    Me.btnsearch.Name = "btnsearch"
    Me.btnsearch.Size = New System.Drawing.Size(100, 23)
    Me.btnsearch.TabIndex = 36
    Me.btnsearch.Text = "Move"
    '
    'txtstcode
    '
    Me.txtstcode.Location = New System.Drawing.Point(5, 86)
    Me.txtstcode.Name = "txtstcode"
    Me.txtstcode.Size = New System.Drawing.Size(44, 20)
    Me.txtstcode.TabIndex = 37
    Me.txtstcode.Visible = False
    '
    'frm_movenextdate
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(241, 113)
    Me.Controls.Add(Me.txtstcode)
    Me.Controls.Add(Me.btnsearch)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.dtmove)
    Me.Controls.Add(Me.PictureBox1)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.ShapeContainer1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
    Me.Name = "frm_movenextdate"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "frm_movenextdate"
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
  Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
  Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
  Friend WithEvents RectangleShape2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
  Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
  Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
  Friend WithEvents dtmove As System.Windows.Forms.DateTimePicker
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents btnsearch As Glass.GlassButton
  Friend WithEvents txtstcode As System.Windows.Forms.TextBox
End Class
