<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class refrenceebtryform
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnexit = New System.Windows.Forms.Button
        Me.btncan = New System.Windows.Forms.Button
        Me.btndel = New System.Windows.Forms.Button
        Me.btnsave = New System.Windows.Forms.Button
        Me.btnedit = New System.Windows.Forms.Button
        Me.btnnw = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnclear = New System.Windows.Forms.Button
        Me.btnlast = New System.Windows.Forms.Button
        Me.btnfirst = New System.Windows.Forms.Button
        Me.btnpre = New System.Windows.Forms.Button
        Me.btnnext = New System.Windows.Forms.Button
        Me.btnsrch = New System.Windows.Forms.Button
        Me.txtcom = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtmean = New System.Windows.Forms.TextBox
        Me.lblmean = New System.Windows.Forms.Label
        Me.txtgender = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txthindi = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtword = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnexit)
        Me.GroupBox2.Controls.Add(Me.btncan)
        Me.GroupBox2.Controls.Add(Me.btndel)
        Me.GroupBox2.Controls.Add(Me.btnsave)
        Me.GroupBox2.Controls.Add(Me.btnedit)
        Me.GroupBox2.Controls.Add(Me.btnnw)
        Me.GroupBox2.Location = New System.Drawing.Point(22, -17)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(493, 56)
        Me.GroupBox2.TabIndex = 35
        Me.GroupBox2.TabStop = False
        '
        'btnexit
        '
        Me.btnexit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnexit.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.btnexit.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnexit.Location = New System.Drawing.Point(412, 19)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(75, 23)
        Me.btnexit.TabIndex = 22
        Me.btnexit.Text = "Exit"
        Me.btnexit.UseVisualStyleBackColor = True
        '
        'btncan
        '
        Me.btncan.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btncan.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.btncan.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btncan.Location = New System.Drawing.Point(330, 19)
        Me.btncan.Name = "btncan"
        Me.btncan.Size = New System.Drawing.Size(75, 23)
        Me.btncan.TabIndex = 21
        Me.btncan.Text = "Cancel"
        Me.btncan.UseVisualStyleBackColor = True
        '
        'btndel
        '
        Me.btndel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btndel.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.btndel.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btndel.Location = New System.Drawing.Point(248, 19)
        Me.btndel.Name = "btndel"
        Me.btndel.Size = New System.Drawing.Size(75, 23)
        Me.btndel.TabIndex = 20
        Me.btndel.Text = "Delete"
        Me.btndel.UseVisualStyleBackColor = True
        '
        'btnsave
        '
        Me.btnsave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnsave.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.btnsave.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnsave.Location = New System.Drawing.Point(167, 19)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(75, 23)
        Me.btnsave.TabIndex = 19
        Me.btnsave.Text = "Save"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'btnedit
        '
        Me.btnedit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnedit.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.btnedit.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnedit.Location = New System.Drawing.Point(86, 19)
        Me.btnedit.Name = "btnedit"
        Me.btnedit.Size = New System.Drawing.Size(75, 23)
        Me.btnedit.TabIndex = 18
        Me.btnedit.Text = "Edit"
        Me.btnedit.UseVisualStyleBackColor = True
        '
        'btnnw
        '
        Me.btnnw.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnnw.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.btnnw.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnnw.Location = New System.Drawing.Point(5, 19)
        Me.btnnw.Name = "btnnw"
        Me.btnnw.Size = New System.Drawing.Size(75, 23)
        Me.btnnw.TabIndex = 17
        Me.btnnw.Text = "New"
        Me.btnnw.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnclear)
        Me.GroupBox1.Controls.Add(Me.btnlast)
        Me.GroupBox1.Controls.Add(Me.btnfirst)
        Me.GroupBox1.Controls.Add(Me.btnpre)
        Me.GroupBox1.Controls.Add(Me.btnnext)
        Me.GroupBox1.Controls.Add(Me.btnsrch)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox1.Location = New System.Drawing.Point(22, 268)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(493, 52)
        Me.GroupBox1.TabIndex = 34
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Search Panel"
        '
        'btnclear
        '
        Me.btnclear.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.btnclear.Location = New System.Drawing.Point(406, 20)
        Me.btnclear.Name = "btnclear"
        Me.btnclear.Size = New System.Drawing.Size(75, 23)
        Me.btnclear.TabIndex = 27
        Me.btnclear.Text = "Clear"
        Me.btnclear.UseVisualStyleBackColor = True
        '
        'btnlast
        '
        Me.btnlast.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.btnlast.Location = New System.Drawing.Point(327, 21)
        Me.btnlast.Name = "btnlast"
        Me.btnlast.Size = New System.Drawing.Size(75, 23)
        Me.btnlast.TabIndex = 26
        Me.btnlast.Text = "Last"
        Me.btnlast.UseVisualStyleBackColor = True
        '
        'btnfirst
        '
        Me.btnfirst.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.btnfirst.Location = New System.Drawing.Point(85, 21)
        Me.btnfirst.Name = "btnfirst"
        Me.btnfirst.Size = New System.Drawing.Size(75, 23)
        Me.btnfirst.TabIndex = 25
        Me.btnfirst.Text = "First"
        Me.btnfirst.UseVisualStyleBackColor = True
        '
        'btnpre
        '
        Me.btnpre.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.btnpre.Location = New System.Drawing.Point(163, 21)
        Me.btnpre.Name = "btnpre"
        Me.btnpre.Size = New System.Drawing.Size(75, 23)
        Me.btnpre.TabIndex = 24
        Me.btnpre.Text = "Previous"
        Me.btnpre.UseVisualStyleBackColor = True
        '
        'btnnext
        '
        Me.btnnext.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.btnnext.Location = New System.Drawing.Point(244, 21)
        Me.btnnext.Name = "btnnext"
        Me.btnnext.Size = New System.Drawing.Size(75, 23)
        Me.btnnext.TabIndex = 23
        Me.btnnext.Text = "Next"
        Me.btnnext.UseVisualStyleBackColor = True
        '
        'btnsrch
        '
        Me.btnsrch.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.btnsrch.Location = New System.Drawing.Point(6, 21)
        Me.btnsrch.Name = "btnsrch"
        Me.btnsrch.Size = New System.Drawing.Size(75, 23)
        Me.btnsrch.TabIndex = 22
        Me.btnsrch.Text = "Search"
        Me.btnsrch.UseVisualStyleBackColor = True
        '
        'txtcom
        '
        Me.txtcom.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcom.Location = New System.Drawing.Point(217, 201)
        Me.txtcom.Multiline = True
        Me.txtcom.Name = "txtcom"
        Me.txtcom.Size = New System.Drawing.Size(165, 61)
        Me.txtcom.TabIndex = 33
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(118, 205)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Comment"
        '
        'txtmean
        '
        Me.txtmean.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmean.Location = New System.Drawing.Point(217, 164)
        Me.txtmean.Name = "txtmean"
        Me.txtmean.Size = New System.Drawing.Size(165, 26)
        Me.txtmean.TabIndex = 31
        '
        'lblmean
        '
        Me.lblmean.AutoSize = True
        Me.lblmean.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.lblmean.Location = New System.Drawing.Point(118, 168)
        Me.lblmean.Name = "lblmean"
        Me.lblmean.Size = New System.Drawing.Size(57, 16)
        Me.lblmean.TabIndex = 30
        Me.lblmean.Text = "Meaning"
        '
        'txtgender
        '
        Me.txtgender.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtgender.Location = New System.Drawing.Point(217, 129)
        Me.txtgender.Name = "txtgender"
        Me.txtgender.Size = New System.Drawing.Size(165, 26)
        Me.txtgender.TabIndex = 29
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(118, 133)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 16)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Gender"
        '
        'txthindi
        '
        Me.txthindi.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txthindi.Location = New System.Drawing.Point(217, 94)
        Me.txthindi.Name = "txthindi"
        Me.txthindi.Size = New System.Drawing.Size(165, 26)
        Me.txthindi.TabIndex = 27
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(118, 98)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 16)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Hindi"
        '
        'txtword
        '
        Me.txtword.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtword.Location = New System.Drawing.Point(217, 57)
        Me.txtword.Name = "txtword"
        Me.txtword.Size = New System.Drawing.Size(165, 26)
        Me.txtword.TabIndex = 25
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(118, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 16)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Word"
        '
        'refrenceebtryform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(537, 332)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtcom)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtmean)
        Me.Controls.Add(Me.lblmean)
        Me.Controls.Add(Me.txtgender)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txthindi)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtword)
        Me.Controls.Add(Me.Label1)
        Me.Name = "refrenceebtryform"
        Me.Text = "refrenceebtryform"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents btncan As System.Windows.Forms.Button
    Friend WithEvents btndel As System.Windows.Forms.Button
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnedit As System.Windows.Forms.Button
    Friend WithEvents btnnw As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnclear As System.Windows.Forms.Button
    Friend WithEvents btnlast As System.Windows.Forms.Button
    Friend WithEvents btnfirst As System.Windows.Forms.Button
    Friend WithEvents btnpre As System.Windows.Forms.Button
    Friend WithEvents btnnext As System.Windows.Forms.Button
    Friend WithEvents btnsrch As System.Windows.Forms.Button
    Friend WithEvents txtcom As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtmean As System.Windows.Forms.TextBox
    Friend WithEvents lblmean As System.Windows.Forms.Label
    Friend WithEvents txtgender As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txthindi As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtword As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
