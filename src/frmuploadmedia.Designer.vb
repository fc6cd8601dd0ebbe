<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmuploadmedia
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
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.lblDuration = New System.Windows.Forms.Label
        Me.lblbitrate = New System.Windows.Forms.Label
        Me.lblscreenrate = New System.Windows.Forms.Label
        Me.Taudiovedio = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.cmdsave = New System.Windows.Forms.Button
        Me.cmdcancle = New System.Windows.Forms.Button
        Me.cmdbrowse = New System.Windows.Forms.Button
        Me.lblfilename = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.txtfileduration = New System.Windows.Forms.TextBox
        Me.txtfilebitrate = New System.Windows.Forms.TextBox
        Me.txtfilescreenrate = New System.Windows.Forms.TextBox
        Me.txtfiletype = New System.Windows.Forms.TextBox
        Me.txtfilename = New System.Windows.Forms.TextBox
        Me.lbltilte = New System.Windows.Forms.Label
        Me.txtfiletitle = New System.Windows.Forms.TextBox
        Me.lblcreateddate = New System.Windows.Forms.Label
        Me.txtfilecreateddate = New System.Windows.Forms.TextBox
        Me.txtfileformat = New System.Windows.Forms.TextBox
        Me.lblformat = New System.Windows.Forms.Label
        Me.lblfilesize = New System.Windows.Forms.Label
        Me.txtfilesize = New System.Windows.Forms.TextBox
        Me.comphotographer = New System.Windows.Forms.ComboBox
        Me.lblphotographer = New System.Windows.Forms.Label
        Me.txtfiledescription = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtfilepath = New System.Windows.Forms.TextBox
        Me.txtfilethumb = New System.Windows.Forms.TextBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(324, 260)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(182, 22)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = ""
        Me.RichTextBox1.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'lblDuration
        '
        Me.lblDuration.AutoSize = True
        Me.lblDuration.Location = New System.Drawing.Point(25, 16)
        Me.lblDuration.Name = "lblDuration"
        Me.lblDuration.Size = New System.Drawing.Size(47, 13)
        Me.lblDuration.TabIndex = 1
        Me.lblDuration.Text = "Duration"
        '
        'lblbitrate
        '
        Me.lblbitrate.AutoSize = True
        Me.lblbitrate.Location = New System.Drawing.Point(25, 42)
        Me.lblbitrate.Name = "lblbitrate"
        Me.lblbitrate.Size = New System.Drawing.Size(37, 13)
        Me.lblbitrate.TabIndex = 2
        Me.lblbitrate.Text = "Bitrate"
        '
        'lblscreenrate
        '
        Me.lblscreenrate.AutoSize = True
        Me.lblscreenrate.Location = New System.Drawing.Point(25, 68)
        Me.lblscreenrate.Name = "lblscreenrate"
        Me.lblscreenrate.Size = New System.Drawing.Size(67, 13)
        Me.lblscreenrate.TabIndex = 3
        Me.lblscreenrate.Text = "Screen Rate"
        '
        'Taudiovedio
        '
        Me.Taudiovedio.AutoSize = True
        Me.Taudiovedio.Location = New System.Drawing.Point(25, 94)
        Me.Taudiovedio.Name = "Taudiovedio"
        Me.Taudiovedio.Size = New System.Drawing.Size(50, 13)
        Me.Taudiovedio.TabIndex = 4
        Me.Taudiovedio.Text = "File Type"
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(297, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(227, 337)
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'cmdsave
        '
        Me.cmdsave.Location = New System.Drawing.Point(134, 314)
        Me.cmdsave.Name = "cmdsave"
        Me.cmdsave.Size = New System.Drawing.Size(65, 28)
        Me.cmdsave.TabIndex = 6
        Me.cmdsave.Text = "Save"
        Me.cmdsave.UseVisualStyleBackColor = True
        '
        'cmdcancle
        '
        Me.cmdcancle.Location = New System.Drawing.Point(205, 314)
        Me.cmdcancle.Name = "cmdcancle"
        Me.cmdcancle.Size = New System.Drawing.Size(65, 28)
        Me.cmdcancle.TabIndex = 7
        Me.cmdcancle.Text = "Cancel"
        Me.cmdcancle.UseVisualStyleBackColor = True
        '
        'cmdbrowse
        '
        Me.cmdbrowse.Location = New System.Drawing.Point(63, 314)
        Me.cmdbrowse.Name = "cmdbrowse"
        Me.cmdbrowse.Size = New System.Drawing.Size(65, 28)
        Me.cmdbrowse.TabIndex = 8
        Me.cmdbrowse.Text = "Browse"
        Me.cmdbrowse.UseVisualStyleBackColor = True
        '
        'lblfilename
        '
        Me.lblfilename.AutoSize = True
        Me.lblfilename.Location = New System.Drawing.Point(25, 120)
        Me.lblfilename.Name = "lblfilename"
        Me.lblfilename.Size = New System.Drawing.Size(49, 13)
        Me.lblfilename.TabIndex = 9
        Me.lblfilename.Text = "Filename"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(3, 382)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(22, 20)
        Me.TextBox1.TabIndex = 10
        '
        'txtfileduration
        '
        Me.txtfileduration.Location = New System.Drawing.Point(113, 16)
        Me.txtfileduration.Name = "txtfileduration"
        Me.txtfileduration.Size = New System.Drawing.Size(157, 20)
        Me.txtfileduration.TabIndex = 11
        '
        'txtfilebitrate
        '
        Me.txtfilebitrate.Location = New System.Drawing.Point(113, 42)
        Me.txtfilebitrate.Name = "txtfilebitrate"
        Me.txtfilebitrate.Size = New System.Drawing.Size(157, 20)
        Me.txtfilebitrate.TabIndex = 12
        '
        'txtfilescreenrate
        '
        Me.txtfilescreenrate.Location = New System.Drawing.Point(113, 68)
        Me.txtfilescreenrate.Name = "txtfilescreenrate"
        Me.txtfilescreenrate.Size = New System.Drawing.Size(157, 20)
        Me.txtfilescreenrate.TabIndex = 13
        '
        'txtfiletype
        '
        Me.txtfiletype.Location = New System.Drawing.Point(113, 94)
        Me.txtfiletype.Name = "txtfiletype"
        Me.txtfiletype.Size = New System.Drawing.Size(157, 20)
        Me.txtfiletype.TabIndex = 14
        '
        'txtfilename
        '
        Me.txtfilename.Location = New System.Drawing.Point(113, 120)
        Me.txtfilename.Name = "txtfilename"
        Me.txtfilename.Size = New System.Drawing.Size(157, 20)
        Me.txtfilename.TabIndex = 15
        '
        'lbltilte
        '
        Me.lbltilte.AutoSize = True
        Me.lbltilte.Location = New System.Drawing.Point(25, 146)
        Me.lbltilte.Name = "lbltilte"
        Me.lbltilte.Size = New System.Drawing.Size(27, 13)
        Me.lbltilte.TabIndex = 16
        Me.lbltilte.Text = "Title"
        '
        'txtfiletitle
        '
        Me.txtfiletitle.Location = New System.Drawing.Point(113, 146)
        Me.txtfiletitle.Name = "txtfiletitle"
        Me.txtfiletitle.Size = New System.Drawing.Size(157, 20)
        Me.txtfiletitle.TabIndex = 17
        '
        'lblcreateddate
        '
        Me.lblcreateddate.AutoSize = True
        Me.lblcreateddate.Location = New System.Drawing.Point(25, 172)
        Me.lblcreateddate.Name = "lblcreateddate"
        Me.lblcreateddate.Size = New System.Drawing.Size(70, 13)
        Me.lblcreateddate.TabIndex = 18
        Me.lblcreateddate.Text = "Created Date"
        '
        'txtfilecreateddate
        '
        Me.txtfilecreateddate.Location = New System.Drawing.Point(113, 172)
        Me.txtfilecreateddate.Name = "txtfilecreateddate"
        Me.txtfilecreateddate.Size = New System.Drawing.Size(157, 20)
        Me.txtfilecreateddate.TabIndex = 19
        '
        'txtfileformat
        '
        Me.txtfileformat.Location = New System.Drawing.Point(113, 198)
        Me.txtfileformat.Name = "txtfileformat"
        Me.txtfileformat.Size = New System.Drawing.Size(157, 20)
        Me.txtfileformat.TabIndex = 20
        '
        'lblformat
        '
        Me.lblformat.AutoSize = True
        Me.lblformat.Location = New System.Drawing.Point(25, 198)
        Me.lblformat.Name = "lblformat"
        Me.lblformat.Size = New System.Drawing.Size(39, 13)
        Me.lblformat.TabIndex = 21
        Me.lblformat.Text = "Format"
        '
        'lblfilesize
        '
        Me.lblfilesize.AutoSize = True
        Me.lblfilesize.Location = New System.Drawing.Point(25, 224)
        Me.lblfilesize.Name = "lblfilesize"
        Me.lblfilesize.Size = New System.Drawing.Size(46, 13)
        Me.lblfilesize.TabIndex = 22
        Me.lblfilesize.Text = "File Size"
        '
        'txtfilesize
        '
        Me.txtfilesize.Location = New System.Drawing.Point(113, 224)
        Me.txtfilesize.Name = "txtfilesize"
        Me.txtfilesize.Size = New System.Drawing.Size(157, 20)
        Me.txtfilesize.TabIndex = 23
        '
        'comphotographer
        '
        Me.comphotographer.FormattingEnabled = True
        Me.comphotographer.Location = New System.Drawing.Point(113, 250)
        Me.comphotographer.Name = "comphotographer"
        Me.comphotographer.Size = New System.Drawing.Size(157, 21)
        Me.comphotographer.TabIndex = 24
        '
        'lblphotographer
        '
        Me.lblphotographer.AutoSize = True
        Me.lblphotographer.Location = New System.Drawing.Point(25, 250)
        Me.lblphotographer.Name = "lblphotographer"
        Me.lblphotographer.Size = New System.Drawing.Size(71, 13)
        Me.lblphotographer.TabIndex = 25
        Me.lblphotographer.Text = "Photographer"
        '
        'txtfiledescription
        '
        Me.txtfiledescription.Location = New System.Drawing.Point(113, 277)
        Me.txtfiledescription.Name = "txtfiledescription"
        Me.txtfiledescription.Size = New System.Drawing.Size(157, 20)
        Me.txtfiledescription.TabIndex = 26
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 284)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Description"
        '
        'txtfilepath
        '
        Me.txtfilepath.Location = New System.Drawing.Point(324, 303)
        Me.txtfilepath.Name = "txtfilepath"
        Me.txtfilepath.Size = New System.Drawing.Size(32, 20)
        Me.txtfilepath.TabIndex = 28
        Me.txtfilepath.Visible = False
        '
        'txtfilethumb
        '
        Me.txtfilethumb.Location = New System.Drawing.Point(324, 329)
        Me.txtfilethumb.Name = "txtfilethumb"
        Me.txtfilethumb.Size = New System.Drawing.Size(32, 20)
        Me.txtfilethumb.TabIndex = 29
        Me.txtfilethumb.Visible = False
        Me.txtfilethumb.WordWrap = False
        '
        'frmuploadmedia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(536, 354)
        Me.Controls.Add(Me.txtfilethumb)
        Me.Controls.Add(Me.txtfilepath)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtfiledescription)
        Me.Controls.Add(Me.lblphotographer)
        Me.Controls.Add(Me.comphotographer)
        Me.Controls.Add(Me.txtfilesize)
        Me.Controls.Add(Me.lblfilesize)
        Me.Controls.Add(Me.lblformat)
        Me.Controls.Add(Me.txtfileformat)
        Me.Controls.Add(Me.txtfilecreateddate)
        Me.Controls.Add(Me.lblcreateddate)
        Me.Controls.Add(Me.txtfiletitle)
        Me.Controls.Add(Me.lbltilte)
        Me.Controls.Add(Me.txtfilename)
        Me.Controls.Add(Me.txtfiletype)
        Me.Controls.Add(Me.txtfilescreenrate)
        Me.Controls.Add(Me.txtfilebitrate)
        Me.Controls.Add(Me.txtfileduration)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.lblfilename)
        Me.Controls.Add(Me.cmdbrowse)
        Me.Controls.Add(Me.cmdcancle)
        Me.Controls.Add(Me.cmdsave)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Taudiovedio)
        Me.Controls.Add(Me.lblscreenrate)
        Me.Controls.Add(Me.lblbitrate)
        Me.Controls.Add(Me.lblDuration)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Name = "frmuploadmedia"
        Me.Text = "Media Upload"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblDuration As System.Windows.Forms.Label
    Friend WithEvents lblbitrate As System.Windows.Forms.Label
    Friend WithEvents lblscreenrate As System.Windows.Forms.Label
    Friend WithEvents Taudiovedio As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdsave As System.Windows.Forms.Button
    Friend WithEvents cmdcancle As System.Windows.Forms.Button
    Friend WithEvents cmdbrowse As System.Windows.Forms.Button
    Friend WithEvents lblfilename As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents txtfileduration As System.Windows.Forms.TextBox
    Friend WithEvents txtfilebitrate As System.Windows.Forms.TextBox
    Friend WithEvents txtfilescreenrate As System.Windows.Forms.TextBox
    Friend WithEvents txtfiletype As System.Windows.Forms.TextBox
    Friend WithEvents txtfilename As System.Windows.Forms.TextBox
    Friend WithEvents lbltilte As System.Windows.Forms.Label
    Friend WithEvents txtfiletitle As System.Windows.Forms.TextBox
    Friend WithEvents lblcreateddate As System.Windows.Forms.Label
    Friend WithEvents txtfilecreateddate As System.Windows.Forms.TextBox
    Friend WithEvents txtfileformat As System.Windows.Forms.TextBox
    Friend WithEvents lblformat As System.Windows.Forms.Label
    Friend WithEvents lblfilesize As System.Windows.Forms.Label
    Friend WithEvents txtfilesize As System.Windows.Forms.TextBox
    Friend WithEvents comphotographer As System.Windows.Forms.ComboBox
    Friend WithEvents lblphotographer As System.Windows.Forms.Label
    Friend WithEvents txtfiledescription As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtfilepath As System.Windows.Forms.TextBox
    Friend WithEvents txtfilethumb As System.Windows.Forms.TextBox
End Class
