<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmpicinfo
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
        Me.Labcapwritter = New System.Windows.Forms.Label
        Me.Txtcapwrt = New System.Windows.Forms.TextBox
        Me.TxtCap = New System.Windows.Forms.RichTextBox
        Me.Labcap = New System.Windows.Forms.Label
        Me.Labphg = New System.Windows.Forms.Label
        Me.Labcity = New System.Windows.Forms.Label
        Me.Labcountry = New System.Windows.Forms.Label
        Me.Txtphg = New System.Windows.Forms.TextBox
        Me.Txtcity = New System.Windows.Forms.TextBox
        Me.Txtcountry = New System.Windows.Forms.TextBox
        Me.Btnsave = New System.Windows.Forms.Button
        Me.btncancel = New System.Windows.Forms.Button
        Me.btnexit = New System.Windows.Forms.Button
        Me.Labfilename = New System.Windows.Forms.Label
        Me.Chkforall = New System.Windows.Forms.CheckBox
        Me.btnprev = New System.Windows.Forms.Button
        Me.btnnext = New System.Windows.Forms.Button
        Me.btnsaveall = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtFILESIZE = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtbyline = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtbylinetitle = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtCopyright = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbCategory = New System.Windows.Forms.ComboBox
        Me.cmbLanguage = New System.Windows.Forms.ComboBox
        Me.Language = New System.Windows.Forms.Label
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.RectangleShape2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.Label6 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Labcapwritter
        '
        Me.Labcapwritter.AutoSize = True
        Me.Labcapwritter.BackColor = System.Drawing.Color.Transparent
        Me.Labcapwritter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labcapwritter.Location = New System.Drawing.Point(17, 170)
        Me.Labcapwritter.Name = "Labcapwritter"
        Me.Labcapwritter.Size = New System.Drawing.Size(87, 15)
        Me.Labcapwritter.TabIndex = 1
        Me.Labcapwritter.Text = "Caption Writter"
        '
        'Txtcapwrt
        '
        Me.Txtcapwrt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtcapwrt.Location = New System.Drawing.Point(104, 166)
        Me.Txtcapwrt.Name = "Txtcapwrt"
        Me.Txtcapwrt.Size = New System.Drawing.Size(213, 20)
        Me.Txtcapwrt.TabIndex = 1
        '
        'TxtCap
        '
        Me.TxtCap.Location = New System.Drawing.Point(103, 56)
        Me.TxtCap.Name = "TxtCap"
        Me.TxtCap.Size = New System.Drawing.Size(213, 99)
        Me.TxtCap.TabIndex = 2
        Me.TxtCap.Text = ""
        '
        'Labcap
        '
        Me.Labcap.AutoSize = True
        Me.Labcap.BackColor = System.Drawing.Color.Transparent
        Me.Labcap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labcap.Location = New System.Drawing.Point(16, 57)
        Me.Labcap.Name = "Labcap"
        Me.Labcap.Size = New System.Drawing.Size(49, 15)
        Me.Labcap.TabIndex = 13
        Me.Labcap.Text = "Caption"
        '
        'Labphg
        '
        Me.Labphg.AutoSize = True
        Me.Labphg.BackColor = System.Drawing.Color.Transparent
        Me.Labphg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labphg.Location = New System.Drawing.Point(16, 231)
        Me.Labphg.Name = "Labphg"
        Me.Labphg.Size = New System.Drawing.Size(85, 15)
        Me.Labphg.TabIndex = 16
        Me.Labphg.Text = "Photographer "
        '
        'Labcity
        '
        Me.Labcity.AutoSize = True
        Me.Labcity.BackColor = System.Drawing.Color.Transparent
        Me.Labcity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labcity.Location = New System.Drawing.Point(17, 290)
        Me.Labcity.Name = "Labcity"
        Me.Labcity.Size = New System.Drawing.Size(63, 15)
        Me.Labcity.TabIndex = 17
        Me.Labcity.Text = "City Name"
        '
        'Labcountry
        '
        Me.Labcountry.AutoSize = True
        Me.Labcountry.BackColor = System.Drawing.Color.Transparent
        Me.Labcountry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labcountry.Location = New System.Drawing.Point(17, 321)
        Me.Labcountry.Name = "Labcountry"
        Me.Labcountry.Size = New System.Drawing.Size(85, 15)
        Me.Labcountry.TabIndex = 18
        Me.Labcountry.Text = "Country Name"
        '
        'Txtphg
        '
        Me.Txtphg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtphg.Location = New System.Drawing.Point(104, 227)
        Me.Txtphg.Name = "Txtphg"
        Me.Txtphg.Size = New System.Drawing.Size(213, 20)
        Me.Txtphg.TabIndex = 3
        '
        'Txtcity
        '
        Me.Txtcity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtcity.Location = New System.Drawing.Point(104, 286)
        Me.Txtcity.Name = "Txtcity"
        Me.Txtcity.Size = New System.Drawing.Size(213, 20)
        Me.Txtcity.TabIndex = 4
        '
        'Txtcountry
        '
        Me.Txtcountry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtcountry.Location = New System.Drawing.Point(104, 317)
        Me.Txtcountry.Name = "Txtcountry"
        Me.Txtcountry.Size = New System.Drawing.Size(213, 20)
        Me.Txtcountry.TabIndex = 5
        '
        'Btnsave
        '
        Me.Btnsave.Location = New System.Drawing.Point(236, 437)
        Me.Btnsave.Name = "Btnsave"
        Me.Btnsave.Size = New System.Drawing.Size(73, 21)
        Me.Btnsave.TabIndex = 10
        Me.Btnsave.Text = "Save"
        Me.Btnsave.UseVisualStyleBackColor = True
        '
        'btncancel
        '
        Me.btncancel.Location = New System.Drawing.Point(431, 433)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(73, 21)
        Me.btncancel.TabIndex = 24
        Me.btncancel.Text = "Cancel"
        Me.btncancel.UseVisualStyleBackColor = True
        Me.btncancel.Visible = False
        '
        'btnexit
        '
        Me.btnexit.Location = New System.Drawing.Point(325, 437)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(73, 21)
        Me.btnexit.TabIndex = 11
        Me.btnexit.Text = "Exit"
        Me.btnexit.UseVisualStyleBackColor = True
        '
        'Labfilename
        '
        Me.Labfilename.AutoSize = True
        Me.Labfilename.BackColor = System.Drawing.Color.Transparent
        Me.Labfilename.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labfilename.Location = New System.Drawing.Point(322, 33)
        Me.Labfilename.Name = "Labfilename"
        Me.Labfilename.Size = New System.Drawing.Size(70, 16)
        Me.Labfilename.TabIndex = 26
        Me.Labfilename.Text = "File Name"
        '
        'Chkforall
        '
        Me.Chkforall.AutoSize = True
        Me.Chkforall.BackColor = System.Drawing.Color.Transparent
        Me.Chkforall.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chkforall.Location = New System.Drawing.Point(12, 438)
        Me.Chkforall.Name = "Chkforall"
        Me.Chkforall.Size = New System.Drawing.Size(124, 19)
        Me.Chkforall.TabIndex = 9
        Me.Chkforall.Text = "Save for all image"
        Me.Chkforall.UseVisualStyleBackColor = False
        '
        'btnprev
        '
        Me.btnprev.BackColor = System.Drawing.Color.MidnightBlue
        Me.btnprev.BackgroundImage = My.Resources.Resources.previous
        Me.btnprev.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnprev.ForeColor = System.Drawing.Color.White
        Me.btnprev.Location = New System.Drawing.Point(441, 386)
        Me.btnprev.Name = "btnprev"
        Me.btnprev.Size = New System.Drawing.Size(38, 33)
        Me.btnprev.TabIndex = 12
        Me.btnprev.UseVisualStyleBackColor = False
        '
        'btnnext
        '
        Me.btnnext.BackColor = System.Drawing.Color.MidnightBlue
        Me.btnnext.BackgroundImage = My.Resources.Resources._next
        Me.btnnext.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnnext.ForeColor = System.Drawing.Color.White
        Me.btnnext.Location = New System.Drawing.Point(492, 385)
        Me.btnnext.Name = "btnnext"
        Me.btnnext.Size = New System.Drawing.Size(38, 33)
        Me.btnnext.TabIndex = 13
        Me.btnnext.UseVisualStyleBackColor = False
        '
        'btnsaveall
        '
        Me.btnsaveall.Location = New System.Drawing.Point(492, 432)
        Me.btnsaveall.Name = "btnsaveall"
        Me.btnsaveall.Size = New System.Drawing.Size(73, 21)
        Me.btnsaveall.TabIndex = 32
        Me.btnsaveall.Text = "Save All"
        Me.btnsaveall.UseVisualStyleBackColor = True
        Me.btnsaveall.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.Location = New System.Drawing.Point(321, 56)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(313, 324)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 33
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(17, 257)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 15)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Photo Size"
        '
        'txtFILESIZE
        '
        Me.txtFILESIZE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFILESIZE.Enabled = False
        Me.txtFILESIZE.Location = New System.Drawing.Point(104, 256)
        Me.txtFILESIZE.Name = "txtFILESIZE"
        Me.txtFILESIZE.Size = New System.Drawing.Size(213, 20)
        Me.txtFILESIZE.TabIndex = 34
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(17, 351)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 15)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Byline"
        '
        'txtbyline
        '
        Me.txtbyline.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtbyline.Location = New System.Drawing.Point(104, 347)
        Me.txtbyline.Name = "txtbyline"
        Me.txtbyline.Size = New System.Drawing.Size(213, 20)
        Me.txtbyline.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(17, 379)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 15)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Byline Title"
        '
        'txtbylinetitle
        '
        Me.txtbylinetitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtbylinetitle.Location = New System.Drawing.Point(104, 375)
        Me.txtbylinetitle.Name = "txtbylinetitle"
        Me.txtbylinetitle.Size = New System.Drawing.Size(213, 20)
        Me.txtbylinetitle.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(17, 407)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 15)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Copyright"
        '
        'txtCopyright
        '
        Me.txtCopyright.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCopyright.Location = New System.Drawing.Point(104, 403)
        Me.txtCopyright.Name = "txtCopyright"
        Me.txtCopyright.Size = New System.Drawing.Size(213, 20)
        Me.txtCopyright.TabIndex = 8
        Me.txtCopyright.Text = "SELF"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(17, 199)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 15)
        Me.Label5.TabIndex = 35
        Me.Label5.Text = "Category"
        '
        'cmbCategory
        '
        Me.cmbCategory.FormattingEnabled = True
        Me.cmbCategory.Location = New System.Drawing.Point(103, 196)
        Me.cmbCategory.Name = "cmbCategory"
        Me.cmbCategory.Size = New System.Drawing.Size(213, 21)
        Me.cmbCategory.TabIndex = 36
        '
        'cmbLanguage
        '
        Me.cmbLanguage.FormattingEnabled = True
        Me.cmbLanguage.Location = New System.Drawing.Point(103, 30)
        Me.cmbLanguage.Name = "cmbLanguage"
        Me.cmbLanguage.Size = New System.Drawing.Size(210, 21)
        Me.cmbLanguage.TabIndex = 38
        '
        'Language
        '
        Me.Language.AutoSize = True
        Me.Language.BackColor = System.Drawing.Color.Transparent
        Me.Language.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Language.Location = New System.Drawing.Point(15, 30)
        Me.Language.Name = "Language"
        Me.Language.Size = New System.Drawing.Size(63, 15)
        Me.Language.TabIndex = 37
        Me.Language.Text = "Language"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2, Me.RectangleShape2, Me.LineShape1, Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(644, 462)
        Me.ShapeContainer1.TabIndex = 39
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 641
        Me.LineShape2.X2 = 641
        Me.LineShape2.Y1 = 22
        Me.LineShape2.Y2 = 433
        '
        'RectangleShape2
        '
        Me.RectangleShape2.Location = New System.Drawing.Point(1, 432)
        Me.RectangleShape2.Name = "RectangleShape2"
        Me.RectangleShape2.Size = New System.Drawing.Size(640, 28)
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 1
        Me.LineShape1.X2 = 1
        Me.LineShape1.Y1 = 24
        Me.LineShape1.Y2 = 435
        '
        'RectangleShape1
        '
        Me.RectangleShape1.Location = New System.Drawing.Point(1, 0)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(640, 23)
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Gray
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(3, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(637, 18)
        Me.Label6.TabIndex = 40
        Me.Label6.Text = "Upload Picture"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = My.Resources.Resources.cancel
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox2.Location = New System.Drawing.Point(622, 4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(18, 16)
        Me.PictureBox2.TabIndex = 41
        Me.PictureBox2.TabStop = False
        '
        'frmpicinfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = My.Resources.Resources.blue_mid_corner
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(644, 462)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbLanguage)
        Me.Controls.Add(Me.Language)
        Me.Controls.Add(Me.cmbCategory)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtFILESIZE)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnsaveall)
        Me.Controls.Add(Me.btnnext)
        Me.Controls.Add(Me.btnprev)
        Me.Controls.Add(Me.Chkforall)
        Me.Controls.Add(Me.Labfilename)
        Me.Controls.Add(Me.btnexit)
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.Btnsave)
        Me.Controls.Add(Me.txtCopyright)
        Me.Controls.Add(Me.txtbylinetitle)
        Me.Controls.Add(Me.txtbyline)
        Me.Controls.Add(Me.Txtcountry)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Txtcity)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Txtphg)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Labcountry)
        Me.Controls.Add(Me.Labcity)
        Me.Controls.Add(Me.Labphg)
        Me.Controls.Add(Me.Labcap)
        Me.Controls.Add(Me.TxtCap)
        Me.Controls.Add(Me.Txtcapwrt)
        Me.Controls.Add(Me.Labcapwritter)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmpicinfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Photo Info"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Labcapwritter As System.Windows.Forms.Label
    Friend WithEvents Txtcapwrt As System.Windows.Forms.TextBox
    Friend WithEvents TxtCap As System.Windows.Forms.RichTextBox
    Friend WithEvents Labcap As System.Windows.Forms.Label
    Friend WithEvents Labphg As System.Windows.Forms.Label
    Friend WithEvents Labcity As System.Windows.Forms.Label
    Friend WithEvents Labcountry As System.Windows.Forms.Label
    Friend WithEvents Txtphg As System.Windows.Forms.TextBox
    Friend WithEvents Txtcity As System.Windows.Forms.TextBox
    Friend WithEvents Txtcountry As System.Windows.Forms.TextBox
    Friend WithEvents Btnsave As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents Labfilename As System.Windows.Forms.Label
    Friend WithEvents Chkforall As System.Windows.Forms.CheckBox
    Friend WithEvents btnprev As System.Windows.Forms.Button
    Friend WithEvents btnnext As System.Windows.Forms.Button
    Friend WithEvents btnsaveall As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFILESIZE As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtbyline As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtbylinetitle As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCopyright As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbCategory As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents Language As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShape2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
End Class
