Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.IO
Imports GalveVo.ImageLib
Imports GalveVo.ImageTransform
Imports GalveVo.ImageLo
Imports System.Math
Imports GalveVo.ImageProcessing
Partial Public Class frmSearchPic
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearchPic))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.AxImagN20 = New System.Windows.Forms.PictureBox()
        Me.pic21 = New System.Windows.Forms.PictureBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.AxImagN19 = New System.Windows.Forms.PictureBox()
        Me.pic20 = New System.Windows.Forms.PictureBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.AxImagN18 = New System.Windows.Forms.PictureBox()
        Me.pic19 = New System.Windows.Forms.PictureBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.AxImagN17 = New System.Windows.Forms.PictureBox()
        Me.pic18 = New System.Windows.Forms.PictureBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.AxImagN16 = New System.Windows.Forms.PictureBox()
        Me.pic17 = New System.Windows.Forms.PictureBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.AxImagN15 = New System.Windows.Forms.PictureBox()
        Me.pic16 = New System.Windows.Forms.PictureBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.AxImagN14 = New System.Windows.Forms.PictureBox()
        Me.pic15 = New System.Windows.Forms.PictureBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.AxImagN13 = New System.Windows.Forms.PictureBox()
        Me.AxImagN12 = New System.Windows.Forms.PictureBox()
        Me.AxImagN11 = New System.Windows.Forms.PictureBox()
        Me.AxImagN10 = New System.Windows.Forms.PictureBox()
        Me.AxImagN9 = New System.Windows.Forms.PictureBox()
        Me.AxImagN8 = New System.Windows.Forms.PictureBox()
        Me.AxImagN7 = New System.Windows.Forms.PictureBox()
        Me.AxImagN6 = New System.Windows.Forms.PictureBox()
        Me.AxImagN5 = New System.Windows.Forms.PictureBox()
        Me.AxImagN4 = New System.Windows.Forms.PictureBox()
        Me.AxImagN3 = New System.Windows.Forms.PictureBox()
        Me.AxImagN2 = New System.Windows.Forms.PictureBox()
        Me.AxImagN1 = New System.Windows.Forms.PictureBox()
        Me.AxImagN = New System.Windows.Forms.PictureBox()
        Me.chkingnore = New System.Windows.Forms.CheckBox()
        Me.pic14 = New System.Windows.Forms.PictureBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.pic13 = New System.Windows.Forms.PictureBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.pic12 = New System.Windows.Forms.PictureBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.pic11 = New System.Windows.Forms.PictureBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.pic10 = New System.Windows.Forms.PictureBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.pic9 = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.pic1 = New System.Windows.Forms.PictureBox()
        Me.pic8 = New System.Windows.Forms.PictureBox()
        Me.pic7 = New System.Windows.Forms.PictureBox()
        Me.pic6 = New System.Windows.Forms.PictureBox()
        Me.pic5 = New System.Windows.Forms.PictureBox()
        Me.pic4 = New System.Windows.Forms.PictureBox()
        Me.pic3 = New System.Windows.Forms.PictureBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmdcopy = New System.Windows.Forms.Button()
        Me.cmdclose = New System.Windows.Forms.Button()
        Me.cmdrefresh = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdupdate = New System.Windows.Forms.Button()
        Me.cmdmovelast = New System.Windows.Forms.Button()
        Me.cmdmovenext = New System.Windows.Forms.Button()
        Me.cmdmoveprev = New System.Windows.Forms.Button()
        Me.cmdmovefirst = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtpageno = New System.Windows.Forms.TextBox()
        Me.txtpage = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblphotos = New System.Windows.Forms.Label()
        Me.cmbupdatesubcat = New System.Windows.Forms.ComboBox()
        Me.cmbupdatecat = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtupdatekeywords = New System.Windows.Forms.RichTextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtfilename = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtsize = New System.Windows.Forms.TextBox()
        Me.txtcaption = New System.Windows.Forms.RichTextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtSearchText = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.datefrom1 = New System.Windows.Forms.DateTimePicker()
        Me.dateto1 = New System.Windows.Forms.DateTimePicker()
        Me.txtsearchfilename = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.cmbphotographer = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmdsearch = New System.Windows.Forms.Button()
        Me.cmblanguage = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtkeywords = New System.Windows.Forms.RichTextBox()
        Me.cmbsubcat = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmbcat = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtsearchcap = New System.Windows.Forms.RichTextBox()
        Me.txtpersonality = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtplace = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cmdclear = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbdesk = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pic2 = New System.Windows.Forms.PictureBox()
        Me.txtupdatepersonality = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtupdateevents = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtupdateplace = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox1.SuspendLayout()
        CType(Me.AxImagN20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxImagN19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxImagN18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxImagN17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxImagN16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxImagN15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxImagN14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxImagN13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxImagN12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxImagN11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxImagN10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxImagN9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxImagN8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxImagN7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxImagN6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxImagN5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxImagN4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxImagN3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxImagN2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxImagN1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxImagN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.pic2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.AxImagN20)
        Me.GroupBox1.Controls.Add(Me.pic21)
        Me.GroupBox1.Controls.Add(Me.Label44)
        Me.GroupBox1.Controls.Add(Me.AxImagN19)
        Me.GroupBox1.Controls.Add(Me.pic20)
        Me.GroupBox1.Controls.Add(Me.Label43)
        Me.GroupBox1.Controls.Add(Me.AxImagN18)
        Me.GroupBox1.Controls.Add(Me.pic19)
        Me.GroupBox1.Controls.Add(Me.Label42)
        Me.GroupBox1.Controls.Add(Me.AxImagN17)
        Me.GroupBox1.Controls.Add(Me.pic18)
        Me.GroupBox1.Controls.Add(Me.Label41)
        Me.GroupBox1.Controls.Add(Me.AxImagN16)
        Me.GroupBox1.Controls.Add(Me.pic17)
        Me.GroupBox1.Controls.Add(Me.Label40)
        Me.GroupBox1.Controls.Add(Me.AxImagN15)
        Me.GroupBox1.Controls.Add(Me.pic16)
        Me.GroupBox1.Controls.Add(Me.Label39)
        Me.GroupBox1.Controls.Add(Me.AxImagN14)
        Me.GroupBox1.Controls.Add(Me.pic15)
        Me.GroupBox1.Controls.Add(Me.Label38)
        Me.GroupBox1.Controls.Add(Me.AxImagN13)
        Me.GroupBox1.Controls.Add(Me.AxImagN12)
        Me.GroupBox1.Controls.Add(Me.AxImagN11)
        Me.GroupBox1.Controls.Add(Me.AxImagN10)
        Me.GroupBox1.Controls.Add(Me.AxImagN9)
        Me.GroupBox1.Controls.Add(Me.AxImagN8)
        Me.GroupBox1.Controls.Add(Me.AxImagN7)
        Me.GroupBox1.Controls.Add(Me.AxImagN6)
        Me.GroupBox1.Controls.Add(Me.AxImagN5)
        Me.GroupBox1.Controls.Add(Me.AxImagN4)
        Me.GroupBox1.Controls.Add(Me.AxImagN3)
        Me.GroupBox1.Controls.Add(Me.AxImagN2)
        Me.GroupBox1.Controls.Add(Me.AxImagN1)
        Me.GroupBox1.Controls.Add(Me.AxImagN)
        Me.GroupBox1.Controls.Add(Me.chkingnore)
        Me.GroupBox1.Controls.Add(Me.pic14)
        Me.GroupBox1.Controls.Add(Me.Label35)
        Me.GroupBox1.Controls.Add(Me.pic13)
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.pic12)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.pic11)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.pic10)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.pic9)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.pic1)
        Me.GroupBox1.Controls.Add(Me.pic8)
        Me.GroupBox1.Controls.Add(Me.pic7)
        Me.GroupBox1.Controls.Add(Me.pic6)
        Me.GroupBox1.Controls.Add(Me.pic5)
        Me.GroupBox1.Controls.Add(Me.pic4)
        Me.GroupBox1.Controls.Add(Me.pic3)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.pic2)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(992, 600)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Image Viewer"
        '
        'AxImagN20
        '
        Me.AxImagN20.BackColor = System.Drawing.Color.Gray
        Me.AxImagN20.Location = New System.Drawing.Point(848, 267)
        Me.AxImagN20.Name = "AxImagN20"
        Me.AxImagN20.Size = New System.Drawing.Size(121, 88)
        Me.AxImagN20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.AxImagN20.TabIndex = 112
        Me.AxImagN20.TabStop = False
        '
        'pic21
        '
        Me.pic21.BackColor = System.Drawing.Color.Yellow
        Me.pic21.Location = New System.Drawing.Point(844, 265)
        Me.pic21.Name = "pic21"
        Me.pic21.Size = New System.Drawing.Size(127, 93)
        Me.pic21.TabIndex = 111
        Me.pic21.TabStop = False
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Black
        Me.Label44.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label44.Location = New System.Drawing.Point(844, 246)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(127, 19)
        Me.Label44.TabIndex = 110
        Me.Label44.Text = "Label44"
        '
        'AxImagN19
        '
        Me.AxImagN19.BackColor = System.Drawing.Color.Gray
        Me.AxImagN19.Location = New System.Drawing.Point(713, 266)
        Me.AxImagN19.Name = "AxImagN19"
        Me.AxImagN19.Size = New System.Drawing.Size(121, 88)
        Me.AxImagN19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.AxImagN19.TabIndex = 109
        Me.AxImagN19.TabStop = False
        '
        'pic20
        '
        Me.pic20.BackColor = System.Drawing.Color.Yellow
        Me.pic20.Location = New System.Drawing.Point(709, 264)
        Me.pic20.Name = "pic20"
        Me.pic20.Size = New System.Drawing.Size(127, 93)
        Me.pic20.TabIndex = 108
        Me.pic20.TabStop = False
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Black
        Me.Label43.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label43.Location = New System.Drawing.Point(709, 245)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(127, 19)
        Me.Label43.TabIndex = 107
        Me.Label43.Text = "Label43"
        '
        'AxImagN18
        '
        Me.AxImagN18.BackColor = System.Drawing.Color.Gray
        Me.AxImagN18.Location = New System.Drawing.Point(574, 266)
        Me.AxImagN18.Name = "AxImagN18"
        Me.AxImagN18.Size = New System.Drawing.Size(121, 88)
        Me.AxImagN18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.AxImagN18.TabIndex = 106
        Me.AxImagN18.TabStop = False
        '
        'pic19
        '
        Me.pic19.BackColor = System.Drawing.Color.Yellow
        Me.pic19.Location = New System.Drawing.Point(570, 264)
        Me.pic19.Name = "pic19"
        Me.pic19.Size = New System.Drawing.Size(127, 93)
        Me.pic19.TabIndex = 105
        Me.pic19.TabStop = False
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Black
        Me.Label42.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label42.Location = New System.Drawing.Point(570, 245)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(127, 19)
        Me.Label42.TabIndex = 104
        Me.Label42.Text = "Label42"
        '
        'AxImagN17
        '
        Me.AxImagN17.BackColor = System.Drawing.Color.Gray
        Me.AxImagN17.Location = New System.Drawing.Point(437, 265)
        Me.AxImagN17.Name = "AxImagN17"
        Me.AxImagN17.Size = New System.Drawing.Size(121, 88)
        Me.AxImagN17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.AxImagN17.TabIndex = 103
        Me.AxImagN17.TabStop = False
        '
        'pic18
        '
        Me.pic18.BackColor = System.Drawing.Color.Yellow
        Me.pic18.Location = New System.Drawing.Point(433, 263)
        Me.pic18.Name = "pic18"
        Me.pic18.Size = New System.Drawing.Size(127, 93)
        Me.pic18.TabIndex = 102
        Me.pic18.TabStop = False
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Black
        Me.Label41.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label41.Location = New System.Drawing.Point(433, 244)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(127, 19)
        Me.Label41.TabIndex = 101
        Me.Label41.Text = "Label41"
        '
        'AxImagN16
        '
        Me.AxImagN16.BackColor = System.Drawing.Color.Gray
        Me.AxImagN16.Location = New System.Drawing.Point(294, 266)
        Me.AxImagN16.Name = "AxImagN16"
        Me.AxImagN16.Size = New System.Drawing.Size(121, 88)
        Me.AxImagN16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.AxImagN16.TabIndex = 100
        Me.AxImagN16.TabStop = False
        '
        'pic17
        '
        Me.pic17.BackColor = System.Drawing.Color.Yellow
        Me.pic17.Location = New System.Drawing.Point(290, 264)
        Me.pic17.Name = "pic17"
        Me.pic17.Size = New System.Drawing.Size(127, 93)
        Me.pic17.TabIndex = 99
        Me.pic17.TabStop = False
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Black
        Me.Label40.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label40.Location = New System.Drawing.Point(290, 245)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(127, 19)
        Me.Label40.TabIndex = 98
        Me.Label40.Text = "Label40"
        '
        'AxImagN15
        '
        Me.AxImagN15.BackColor = System.Drawing.Color.Gray
        Me.AxImagN15.Location = New System.Drawing.Point(153, 266)
        Me.AxImagN15.Name = "AxImagN15"
        Me.AxImagN15.Size = New System.Drawing.Size(121, 88)
        Me.AxImagN15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.AxImagN15.TabIndex = 97
        Me.AxImagN15.TabStop = False
        '
        'pic16
        '
        Me.pic16.BackColor = System.Drawing.Color.Yellow
        Me.pic16.Location = New System.Drawing.Point(149, 264)
        Me.pic16.Name = "pic16"
        Me.pic16.Size = New System.Drawing.Size(127, 93)
        Me.pic16.TabIndex = 96
        Me.pic16.TabStop = False
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Black
        Me.Label39.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label39.Location = New System.Drawing.Point(150, 245)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(126, 19)
        Me.Label39.TabIndex = 95
        Me.Label39.Text = "Label39"
        '
        'AxImagN14
        '
        Me.AxImagN14.BackColor = System.Drawing.Color.Gray
        Me.AxImagN14.Location = New System.Drawing.Point(11, 269)
        Me.AxImagN14.Name = "AxImagN14"
        Me.AxImagN14.Size = New System.Drawing.Size(121, 88)
        Me.AxImagN14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.AxImagN14.TabIndex = 94
        Me.AxImagN14.TabStop = False
        '
        'pic15
        '
        Me.pic15.BackColor = System.Drawing.Color.Yellow
        Me.pic15.Location = New System.Drawing.Point(8, 266)
        Me.pic15.Name = "pic15"
        Me.pic15.Size = New System.Drawing.Size(127, 93)
        Me.pic15.TabIndex = 93
        Me.pic15.TabStop = False
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Black
        Me.Label38.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label38.Location = New System.Drawing.Point(8, 249)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(127, 19)
        Me.Label38.TabIndex = 92
        Me.Label38.Text = "Label38"
        '
        'AxImagN13
        '
        Me.AxImagN13.BackColor = System.Drawing.Color.Gray
        Me.AxImagN13.Location = New System.Drawing.Point(848, 151)
        Me.AxImagN13.Name = "AxImagN13"
        Me.AxImagN13.Size = New System.Drawing.Size(121, 88)
        Me.AxImagN13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.AxImagN13.TabIndex = 91
        Me.AxImagN13.TabStop = False
        '
        'AxImagN12
        '
        Me.AxImagN12.BackColor = System.Drawing.Color.Gray
        Me.AxImagN12.Location = New System.Drawing.Point(713, 153)
        Me.AxImagN12.Name = "AxImagN12"
        Me.AxImagN12.Size = New System.Drawing.Size(121, 87)
        Me.AxImagN12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.AxImagN12.TabIndex = 90
        Me.AxImagN12.TabStop = False
        '
        'AxImagN11
        '
        Me.AxImagN11.BackColor = System.Drawing.Color.Gray
        Me.AxImagN11.Location = New System.Drawing.Point(575, 151)
        Me.AxImagN11.Name = "AxImagN11"
        Me.AxImagN11.Size = New System.Drawing.Size(121, 87)
        Me.AxImagN11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.AxImagN11.TabIndex = 89
        Me.AxImagN11.TabStop = False
        '
        'AxImagN10
        '
        Me.AxImagN10.BackColor = System.Drawing.Color.Gray
        Me.AxImagN10.Location = New System.Drawing.Point(437, 151)
        Me.AxImagN10.Name = "AxImagN10"
        Me.AxImagN10.Size = New System.Drawing.Size(120, 85)
        Me.AxImagN10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.AxImagN10.TabIndex = 88
        Me.AxImagN10.TabStop = False
        '
        'AxImagN9
        '
        Me.AxImagN9.BackColor = System.Drawing.Color.Gray
        Me.AxImagN9.Location = New System.Drawing.Point(294, 152)
        Me.AxImagN9.Name = "AxImagN9"
        Me.AxImagN9.Size = New System.Drawing.Size(119, 89)
        Me.AxImagN9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.AxImagN9.TabIndex = 87
        Me.AxImagN9.TabStop = False
        '
        'AxImagN8
        '
        Me.AxImagN8.BackColor = System.Drawing.Color.Gray
        Me.AxImagN8.Location = New System.Drawing.Point(153, 154)
        Me.AxImagN8.Name = "AxImagN8"
        Me.AxImagN8.Size = New System.Drawing.Size(120, 86)
        Me.AxImagN8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.AxImagN8.TabIndex = 86
        Me.AxImagN8.TabStop = False
        '
        'AxImagN7
        '
        Me.AxImagN7.BackColor = System.Drawing.Color.Gray
        Me.AxImagN7.Location = New System.Drawing.Point(10, 153)
        Me.AxImagN7.Name = "AxImagN7"
        Me.AxImagN7.Size = New System.Drawing.Size(123, 87)
        Me.AxImagN7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.AxImagN7.TabIndex = 85
        Me.AxImagN7.TabStop = False
        '
        'AxImagN6
        '
        Me.AxImagN6.BackColor = System.Drawing.Color.Gray
        Me.AxImagN6.Location = New System.Drawing.Point(849, 37)
        Me.AxImagN6.Name = "AxImagN6"
        Me.AxImagN6.Size = New System.Drawing.Size(119, 86)
        Me.AxImagN6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.AxImagN6.TabIndex = 84
        Me.AxImagN6.TabStop = False
        '
        'AxImagN5
        '
        Me.AxImagN5.BackColor = System.Drawing.Color.Gray
        Me.AxImagN5.Location = New System.Drawing.Point(717, 36)
        Me.AxImagN5.Name = "AxImagN5"
        Me.AxImagN5.Size = New System.Drawing.Size(118, 88)
        Me.AxImagN5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.AxImagN5.TabIndex = 83
        Me.AxImagN5.TabStop = False
        '
        'AxImagN4
        '
        Me.AxImagN4.BackColor = System.Drawing.Color.Gray
        Me.AxImagN4.Location = New System.Drawing.Point(577, 36)
        Me.AxImagN4.Name = "AxImagN4"
        Me.AxImagN4.Size = New System.Drawing.Size(118, 88)
        Me.AxImagN4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.AxImagN4.TabIndex = 82
        Me.AxImagN4.TabStop = False
        '
        'AxImagN3
        '
        Me.AxImagN3.BackColor = System.Drawing.Color.Gray
        Me.AxImagN3.Location = New System.Drawing.Point(439, 39)
        Me.AxImagN3.Name = "AxImagN3"
        Me.AxImagN3.Size = New System.Drawing.Size(117, 87)
        Me.AxImagN3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.AxImagN3.TabIndex = 81
        Me.AxImagN3.TabStop = False
        '
        'AxImagN2
        '
        Me.AxImagN2.BackColor = System.Drawing.Color.Gray
        Me.AxImagN2.Location = New System.Drawing.Point(296, 37)
        Me.AxImagN2.Name = "AxImagN2"
        Me.AxImagN2.Size = New System.Drawing.Size(118, 89)
        Me.AxImagN2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.AxImagN2.TabIndex = 80
        Me.AxImagN2.TabStop = False
        '
        'AxImagN1
        '
        Me.AxImagN1.BackColor = System.Drawing.Color.Gray
        Me.AxImagN1.Location = New System.Drawing.Point(152, 37)
        Me.AxImagN1.Name = "AxImagN1"
        Me.AxImagN1.Size = New System.Drawing.Size(122, 87)
        Me.AxImagN1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.AxImagN1.TabIndex = 79
        Me.AxImagN1.TabStop = False
        '
        'AxImagN
        '
        Me.AxImagN.BackColor = System.Drawing.Color.Gray
        Me.AxImagN.Location = New System.Drawing.Point(11, 35)
        Me.AxImagN.Name = "AxImagN"
        Me.AxImagN.Size = New System.Drawing.Size(121, 89)
        Me.AxImagN.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.AxImagN.TabIndex = 78
        Me.AxImagN.TabStop = False
        '
        'chkingnore
        '
        Me.chkingnore.Location = New System.Drawing.Point(403, 380)
        Me.chkingnore.Name = "chkingnore"
        Me.chkingnore.Size = New System.Drawing.Size(82, 25)
        Me.chkingnore.TabIndex = 77
        Me.chkingnore.Text = "Ignore Date"
        '
        'pic14
        '
        Me.pic14.BackColor = System.Drawing.Color.Yellow
        Me.pic14.Location = New System.Drawing.Point(845, 148)
        Me.pic14.Name = "pic14"
        Me.pic14.Size = New System.Drawing.Size(127, 93)
        Me.pic14.TabIndex = 75
        Me.pic14.TabStop = False
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Black
        Me.Label35.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label35.Location = New System.Drawing.Point(845, 130)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(126, 19)
        Me.Label35.TabIndex = 74
        Me.Label35.Text = "Label35"
        '
        'pic13
        '
        Me.pic13.BackColor = System.Drawing.Color.Yellow
        Me.pic13.Location = New System.Drawing.Point(710, 149)
        Me.pic13.Name = "pic13"
        Me.pic13.Size = New System.Drawing.Size(127, 93)
        Me.pic13.TabIndex = 72
        Me.pic13.TabStop = False
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Black
        Me.Label34.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label34.Location = New System.Drawing.Point(710, 130)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(127, 19)
        Me.Label34.TabIndex = 71
        Me.Label34.Text = "Label34"
        '
        'pic12
        '
        Me.pic12.BackColor = System.Drawing.Color.Yellow
        Me.pic12.Location = New System.Drawing.Point(572, 147)
        Me.pic12.Name = "pic12"
        Me.pic12.Size = New System.Drawing.Size(127, 93)
        Me.pic12.TabIndex = 69
        Me.pic12.TabStop = False
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Black
        Me.Label20.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label20.Location = New System.Drawing.Point(572, 128)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(127, 19)
        Me.Label20.TabIndex = 68
        Me.Label20.Text = "Label20"
        '
        'pic11
        '
        Me.pic11.BackColor = System.Drawing.Color.Yellow
        Me.pic11.Location = New System.Drawing.Point(433, 148)
        Me.pic11.Name = "pic11"
        Me.pic11.Size = New System.Drawing.Size(127, 93)
        Me.pic11.TabIndex = 66
        Me.pic11.TabStop = False
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Black
        Me.Label19.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label19.Location = New System.Drawing.Point(433, 130)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(127, 19)
        Me.Label19.TabIndex = 65
        Me.Label19.Text = "Label19"
        '
        'pic10
        '
        Me.pic10.BackColor = System.Drawing.Color.Yellow
        Me.pic10.Location = New System.Drawing.Point(290, 150)
        Me.pic10.Name = "pic10"
        Me.pic10.Size = New System.Drawing.Size(127, 93)
        Me.pic10.TabIndex = 63
        Me.pic10.TabStop = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Black
        Me.Label10.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label10.Location = New System.Drawing.Point(290, 131)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(127, 19)
        Me.Label10.TabIndex = 62
        Me.Label10.Text = "Label10"
        '
        'pic9
        '
        Me.pic9.BackColor = System.Drawing.Color.Yellow
        Me.pic9.Location = New System.Drawing.Point(149, 150)
        Me.pic9.Name = "pic9"
        Me.pic9.Size = New System.Drawing.Size(127, 93)
        Me.pic9.TabIndex = 60
        Me.pic9.TabStop = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Black
        Me.Label9.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label9.Location = New System.Drawing.Point(150, 131)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(126, 19)
        Me.Label9.TabIndex = 59
        Me.Label9.Text = "Label9"
        '
        'pic1
        '
        Me.pic1.BackColor = System.Drawing.Color.Yellow
        Me.pic1.Location = New System.Drawing.Point(8, 33)
        Me.pic1.Name = "pic1"
        Me.pic1.Size = New System.Drawing.Size(127, 93)
        Me.pic1.TabIndex = 57
        Me.pic1.TabStop = False
        '
        'pic8
        '
        Me.pic8.BackColor = System.Drawing.Color.Yellow
        Me.pic8.Location = New System.Drawing.Point(8, 150)
        Me.pic8.Name = "pic8"
        Me.pic8.Size = New System.Drawing.Size(127, 93)
        Me.pic8.TabIndex = 48
        Me.pic8.TabStop = False
        '
        'pic7
        '
        Me.pic7.BackColor = System.Drawing.Color.Yellow
        Me.pic7.Location = New System.Drawing.Point(845, 34)
        Me.pic7.Name = "pic7"
        Me.pic7.Size = New System.Drawing.Size(127, 93)
        Me.pic7.TabIndex = 46
        Me.pic7.TabStop = False
        '
        'pic6
        '
        Me.pic6.BackColor = System.Drawing.Color.Yellow
        Me.pic6.Location = New System.Drawing.Point(712, 34)
        Me.pic6.Name = "pic6"
        Me.pic6.Size = New System.Drawing.Size(127, 93)
        Me.pic6.TabIndex = 44
        Me.pic6.TabStop = False
        '
        'pic5
        '
        Me.pic5.BackColor = System.Drawing.Color.Yellow
        Me.pic5.Location = New System.Drawing.Point(572, 33)
        Me.pic5.Name = "pic5"
        Me.pic5.Size = New System.Drawing.Size(127, 93)
        Me.pic5.TabIndex = 42
        Me.pic5.TabStop = False
        '
        'pic4
        '
        Me.pic4.BackColor = System.Drawing.Color.Yellow
        Me.pic4.Location = New System.Drawing.Point(435, 35)
        Me.pic4.Name = "pic4"
        Me.pic4.Size = New System.Drawing.Size(127, 93)
        Me.pic4.TabIndex = 40
        Me.pic4.TabStop = False
        '
        'pic3
        '
        Me.pic3.BackColor = System.Drawing.Color.Yellow
        Me.pic3.Location = New System.Drawing.Point(291, 35)
        Me.pic3.Name = "pic3"
        Me.pic3.Size = New System.Drawing.Size(127, 93)
        Me.pic3.TabIndex = 38
        Me.pic3.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.GroupBox3)
        Me.GroupBox4.Controls.Add(Me.lblphotos)
        Me.GroupBox4.Controls.Add(Me.cmbupdatesubcat)
        Me.GroupBox4.Controls.Add(Me.cmbupdatecat)
        Me.GroupBox4.Controls.Add(Me.Label33)
        Me.GroupBox4.Controls.Add(Me.Label32)
        Me.GroupBox4.Controls.Add(Me.Label31)
        Me.GroupBox4.Controls.Add(Me.txtupdatekeywords)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.txtfilename)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.txtsize)
        Me.GroupBox4.Controls.Add(Me.txtcaption)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(504, 357)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(481, 240)
        Me.GroupBox4.TabIndex = 33
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Photo Information"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmdcopy)
        Me.GroupBox3.Controls.Add(Me.cmdclose)
        Me.GroupBox3.Controls.Add(Me.cmdrefresh)
        Me.GroupBox3.Controls.Add(Me.cmdDelete)
        Me.GroupBox3.Controls.Add(Me.cmdupdate)
        Me.GroupBox3.Controls.Add(Me.cmdmovelast)
        Me.GroupBox3.Controls.Add(Me.cmdmovenext)
        Me.GroupBox3.Controls.Add(Me.cmdmoveprev)
        Me.GroupBox3.Controls.Add(Me.cmdmovefirst)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.txtpageno)
        Me.GroupBox3.Controls.Add(Me.txtpage)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(3, 195)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(472, 40)
        Me.GroupBox3.TabIndex = 28
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Movement"
        '
        'cmdcopy
        '
        Me.cmdcopy.BackColor = System.Drawing.Color.Gainsboro
        Me.cmdcopy.Location = New System.Drawing.Point(135, 41)
        Me.cmdcopy.Name = "cmdcopy"
        Me.cmdcopy.Size = New System.Drawing.Size(97, 23)
        Me.cmdcopy.TabIndex = 15
        Me.cmdcopy.Text = "Local Save"
        Me.cmdcopy.UseVisualStyleBackColor = False
        Me.cmdcopy.Visible = False
        '
        'cmdclose
        '
        Me.cmdclose.BackColor = System.Drawing.Color.Gainsboro
        Me.cmdclose.Location = New System.Drawing.Point(313, 50)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(60, 23)
        Me.cmdclose.TabIndex = 14
        Me.cmdclose.Text = "Close"
        Me.cmdclose.UseVisualStyleBackColor = False
        Me.cmdclose.Visible = False
        '
        'cmdrefresh
        '
        Me.cmdrefresh.BackColor = System.Drawing.Color.Gainsboro
        Me.cmdrefresh.Location = New System.Drawing.Point(236, 42)
        Me.cmdrefresh.Name = "cmdrefresh"
        Me.cmdrefresh.Size = New System.Drawing.Size(75, 23)
        Me.cmdrefresh.TabIndex = 13
        Me.cmdrefresh.Text = "Refresh"
        Me.cmdrefresh.UseVisualStyleBackColor = False
        Me.cmdrefresh.Visible = False
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.Color.Gainsboro
        Me.cmdDelete.Location = New System.Drawing.Point(171, 41)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(61, 20)
        Me.cmdDelete.TabIndex = 12
        Me.cmdDelete.Text = "Delete"
        Me.cmdDelete.UseVisualStyleBackColor = False
        Me.cmdDelete.Visible = False
        '
        'cmdupdate
        '
        Me.cmdupdate.BackColor = System.Drawing.Color.Gainsboro
        Me.cmdupdate.Location = New System.Drawing.Point(10, 47)
        Me.cmdupdate.Name = "cmdupdate"
        Me.cmdupdate.Size = New System.Drawing.Size(63, 23)
        Me.cmdupdate.TabIndex = 11
        Me.cmdupdate.Text = "Update"
        Me.cmdupdate.UseVisualStyleBackColor = False
        Me.cmdupdate.Visible = False
        '
        'cmdmovelast
        '
        Me.cmdmovelast.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdmovelast.BackColor = System.Drawing.Color.AliceBlue
        Me.cmdmovelast.Font = New System.Drawing.Font("Webdings", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.cmdmovelast.Location = New System.Drawing.Point(424, 10)
        Me.cmdmovelast.Name = "cmdmovelast"
        Me.cmdmovelast.Size = New System.Drawing.Size(21, 25)
        Me.cmdmovelast.TabIndex = 10
        Me.cmdmovelast.Text = "8"
        Me.cmdmovelast.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdmovelast.UseVisualStyleBackColor = False
        '
        'cmdmovenext
        '
        Me.cmdmovenext.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdmovenext.BackColor = System.Drawing.Color.AliceBlue
        Me.cmdmovenext.Font = New System.Drawing.Font("Webdings", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.cmdmovenext.Location = New System.Drawing.Point(403, 10)
        Me.cmdmovenext.Name = "cmdmovenext"
        Me.cmdmovenext.Size = New System.Drawing.Size(21, 25)
        Me.cmdmovenext.TabIndex = 9
        Me.cmdmovenext.Text = "4"
        Me.cmdmovenext.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdmovenext.UseVisualStyleBackColor = False
        '
        'cmdmoveprev
        '
        Me.cmdmoveprev.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdmoveprev.BackColor = System.Drawing.Color.AliceBlue
        Me.cmdmoveprev.Font = New System.Drawing.Font("Webdings", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.cmdmoveprev.Location = New System.Drawing.Point(382, 10)
        Me.cmdmoveprev.Name = "cmdmoveprev"
        Me.cmdmoveprev.Size = New System.Drawing.Size(21, 25)
        Me.cmdmoveprev.TabIndex = 8
        Me.cmdmoveprev.Text = "3"
        Me.cmdmoveprev.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdmoveprev.UseVisualStyleBackColor = False
        '
        'cmdmovefirst
        '
        Me.cmdmovefirst.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdmovefirst.BackColor = System.Drawing.Color.AliceBlue
        Me.cmdmovefirst.Font = New System.Drawing.Font("Webdings", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.cmdmovefirst.Location = New System.Drawing.Point(364, 10)
        Me.cmdmovefirst.Name = "cmdmovefirst"
        Me.cmdmovefirst.Size = New System.Drawing.Size(21, 25)
        Me.cmdmovefirst.TabIndex = 7
        Me.cmdmovefirst.Text = "7"
        Me.cmdmovefirst.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdmovefirst.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(260, 18)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(110, 15)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Move Action"
        '
        'txtpageno
        '
        Me.txtpageno.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpageno.Location = New System.Drawing.Point(188, 15)
        Me.txtpageno.Name = "txtpageno"
        Me.txtpageno.Size = New System.Drawing.Size(60, 21)
        Me.txtpageno.TabIndex = 3
        Me.txtpageno.Visible = False
        '
        'txtpage
        '
        Me.txtpage.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpage.Location = New System.Drawing.Point(116, 15)
        Me.txtpage.Name = "txtpage"
        Me.txtpage.Size = New System.Drawing.Size(50, 21)
        Me.txtpage.TabIndex = 2
        Me.txtpage.Visible = False
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(35, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(55, 19)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "Pages"
        Me.Label15.Visible = False
        '
        'lblphotos
        '
        Me.lblphotos.AutoSize = True
        Me.lblphotos.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblphotos.Location = New System.Drawing.Point(196, 22)
        Me.lblphotos.Name = "lblphotos"
        Me.lblphotos.Size = New System.Drawing.Size(91, 16)
        Me.lblphotos.TabIndex = 27
        Me.lblphotos.Text = "Total Photos"
        '
        'cmbupdatesubcat
        '
        Me.cmbupdatesubcat.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbupdatesubcat.Location = New System.Drawing.Point(123, 138)
        Me.cmbupdatesubcat.Name = "cmbupdatesubcat"
        Me.cmbupdatesubcat.Size = New System.Drawing.Size(348, 21)
        Me.cmbupdatesubcat.TabIndex = 22
        Me.cmbupdatesubcat.Visible = False
        '
        'cmbupdatecat
        '
        Me.cmbupdatecat.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbupdatecat.Location = New System.Drawing.Point(124, 112)
        Me.cmbupdatecat.Name = "cmbupdatecat"
        Me.cmbupdatecat.Size = New System.Drawing.Size(348, 21)
        Me.cmbupdatecat.TabIndex = 21
        Me.cmbupdatecat.Visible = False
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(24, 135)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(94, 19)
        Me.Label33.TabIndex = 20
        Me.Label33.Text = "SubCategory"
        Me.Label33.Visible = False
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(24, 107)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(72, 19)
        Me.Label32.TabIndex = 19
        Me.Label32.Text = "Category"
        Me.Label32.Visible = False
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(26, 168)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(73, 21)
        Me.Label31.TabIndex = 18
        Me.Label31.Text = "Keywords"
        '
        'txtupdatekeywords
        '
        Me.txtupdatekeywords.Location = New System.Drawing.Point(123, 164)
        Me.txtupdatekeywords.Name = "txtupdatekeywords"
        Me.txtupdatekeywords.Size = New System.Drawing.Size(348, 27)
        Me.txtupdatekeywords.TabIndex = 17
        Me.txtupdatekeywords.Text = ""
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(27, 65)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(72, 23)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "Caption"
        '
        'txtfilename
        '
        Me.txtfilename.Location = New System.Drawing.Point(124, 41)
        Me.txtfilename.Name = "txtfilename"
        Me.txtfilename.Size = New System.Drawing.Size(347, 23)
        Me.txtfilename.TabIndex = 9
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(26, 41)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(73, 19)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "File Name"
        '
        'txtsize
        '
        Me.txtsize.Enabled = False
        Me.txtsize.Location = New System.Drawing.Point(53, 17)
        Me.txtsize.Name = "txtsize"
        Me.txtsize.Size = New System.Drawing.Size(72, 23)
        Me.txtsize.TabIndex = 7
        Me.txtsize.Visible = False
        '
        'txtcaption
        '
        Me.txtcaption.Location = New System.Drawing.Point(124, 65)
        Me.txtcaption.Name = "txtcaption"
        Me.txtcaption.Size = New System.Drawing.Size(348, 95)
        Me.txtcaption.TabIndex = 6
        Me.txtcaption.Text = ""
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(7, 14)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(38, 19)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "Size"
        Me.Label16.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.Label45)
        Me.GroupBox2.Controls.Add(Me.txtSearchText)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.datefrom1)
        Me.GroupBox2.Controls.Add(Me.dateto1)
        Me.GroupBox2.Controls.Add(Me.txtsearchfilename)
        Me.GroupBox2.Controls.Add(Me.Label37)
        Me.GroupBox2.Controls.Add(Me.cmbphotographer)
        Me.GroupBox2.Controls.Add(Me.Label36)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.cmdsearch)
        Me.GroupBox2.Controls.Add(Me.cmblanguage)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.txtkeywords)
        Me.GroupBox2.Controls.Add(Me.cmbsubcat)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.cmbcat)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.txtsearchcap)
        Me.GroupBox2.Controls.Add(Me.txtpersonality)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.txtplace)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.cmdclear)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.cmbdesk)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(8, 361)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(478, 235)
        Me.GroupBox2.TabIndex = 22
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Search Criteria"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(13, 52)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(88, 16)
        Me.Label45.TabIndex = 32
        Me.Label45.Text = "Text Search"
        '
        'txtSearchText
        '
        Me.txtSearchText.Location = New System.Drawing.Point(112, 50)
        Me.txtSearchText.Multiline = True
        Me.txtSearchText.Name = "txtSearchText"
        Me.txtSearchText.Size = New System.Drawing.Size(322, 137)
        Me.txtSearchText.TabIndex = 31
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.LightGray
        Me.Button2.Location = New System.Drawing.Point(42, 196)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(74, 23)
        Me.Button2.TabIndex = 30
        Me.Button2.Text = "Full View"
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'datefrom1
        '
        Me.datefrom1.CalendarFont = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datefrom1.CustomFormat = "dd/MM/yyyy"
        Me.datefrom1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datefrom1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.datefrom1.Location = New System.Drawing.Point(112, 25)
        Me.datefrom1.Name = "datefrom1"
        Me.datefrom1.Size = New System.Drawing.Size(104, 21)
        Me.datefrom1.TabIndex = 29
        '
        'dateto1
        '
        Me.dateto1.CustomFormat = "dd/MM/yyyy"
        Me.dateto1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateto1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dateto1.Location = New System.Drawing.Point(282, 24)
        Me.dateto1.Name = "dateto1"
        Me.dateto1.Size = New System.Drawing.Size(104, 21)
        Me.dateto1.TabIndex = 28
        '
        'txtsearchfilename
        '
        Me.txtsearchfilename.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtsearchfilename.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsearchfilename.Location = New System.Drawing.Point(312, 82)
        Me.txtsearchfilename.Name = "txtsearchfilename"
        Me.txtsearchfilename.Size = New System.Drawing.Size(96, 22)
        Me.txtsearchfilename.TabIndex = 27
        Me.txtsearchfilename.Visible = False
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(154, 90)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(79, 16)
        Me.Label37.TabIndex = 26
        Me.Label37.Text = "File Name"
        Me.Label37.Visible = False
        '
        'cmbphotographer
        '
        Me.cmbphotographer.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbphotographer.Location = New System.Drawing.Point(112, 367)
        Me.cmbphotographer.Name = "cmbphotographer"
        Me.cmbphotographer.Size = New System.Drawing.Size(296, 22)
        Me.cmbphotographer.TabIndex = 25
        Me.cmbphotographer.Visible = False
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(13, 372)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(103, 19)
        Me.Label36.TabIndex = 24
        Me.Label36.Text = "Photographer"
        Me.Label36.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.LightGray
        Me.Button1.Location = New System.Drawing.Point(312, 196)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(63, 23)
        Me.Button1.TabIndex = 23
        Me.Button1.Text = "Close"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'cmdsearch
        '
        Me.cmdsearch.BackColor = System.Drawing.Color.LightGray
        Me.cmdsearch.Location = New System.Drawing.Point(125, 196)
        Me.cmdsearch.Name = "cmdsearch"
        Me.cmdsearch.Size = New System.Drawing.Size(63, 23)
        Me.cmdsearch.TabIndex = 22
        Me.cmdsearch.Text = "Search"
        Me.cmdsearch.UseVisualStyleBackColor = False
        '
        'cmblanguage
        '
        Me.cmblanguage.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmblanguage.Items.AddRange(New Object() {"English", "Afrikaans", "German"})
        Me.cmblanguage.Location = New System.Drawing.Point(296, 429)
        Me.cmblanguage.Name = "cmblanguage"
        Me.cmblanguage.Size = New System.Drawing.Size(106, 21)
        Me.cmblanguage.TabIndex = 21
        Me.cmblanguage.Visible = False
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(226, 429)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(78, 19)
        Me.Label27.TabIndex = 20
        Me.Label27.Text = "Language"
        Me.Label27.Visible = False
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(156, 160)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(72, 13)
        Me.Label26.TabIndex = 19
        Me.Label26.Text = "Keywords"
        Me.Label26.Visible = False
        '
        'txtkeywords
        '
        Me.txtkeywords.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtkeywords.Location = New System.Drawing.Point(312, 160)
        Me.txtkeywords.Name = "txtkeywords"
        Me.txtkeywords.Size = New System.Drawing.Size(96, 27)
        Me.txtkeywords.TabIndex = 18
        Me.txtkeywords.Text = ""
        Me.txtkeywords.Visible = False
        '
        'cmbsubcat
        '
        Me.cmbsubcat.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbsubcat.Location = New System.Drawing.Point(312, 134)
        Me.cmbsubcat.Name = "cmbsubcat"
        Me.cmbsubcat.Size = New System.Drawing.Size(96, 22)
        Me.cmbsubcat.TabIndex = 17
        Me.cmbsubcat.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(154, 139)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(98, 16)
        Me.Label25.TabIndex = 16
        Me.Label25.Text = "Sub Category"
        Me.Label25.Visible = False
        '
        'cmbcat
        '
        Me.cmbcat.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcat.Location = New System.Drawing.Point(312, 108)
        Me.cmbcat.Name = "cmbcat"
        Me.cmbcat.Size = New System.Drawing.Size(96, 22)
        Me.cmbcat.TabIndex = 15
        Me.cmbcat.Visible = False
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(154, 114)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(81, 16)
        Me.Label24.TabIndex = 14
        Me.Label24.Text = "Category"
        Me.Label24.Visible = False
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(154, 61)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(69, 18)
        Me.Label23.TabIndex = 13
        Me.Label23.Text = "Caption"
        Me.Label23.Visible = False
        '
        'txtsearchcap
        '
        Me.txtsearchcap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtsearchcap.Location = New System.Drawing.Point(312, 52)
        Me.txtsearchcap.Name = "txtsearchcap"
        Me.txtsearchcap.Size = New System.Drawing.Size(96, 26)
        Me.txtsearchcap.TabIndex = 12
        Me.txtsearchcap.Text = ""
        Me.txtsearchcap.Visible = False
        '
        'txtpersonality
        '
        Me.txtpersonality.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtpersonality.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpersonality.Location = New System.Drawing.Point(105, 455)
        Me.txtpersonality.Name = "txtpersonality"
        Me.txtpersonality.Size = New System.Drawing.Size(296, 22)
        Me.txtpersonality.TabIndex = 11
        Me.txtpersonality.Visible = False
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(6, 458)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(84, 19)
        Me.Label22.TabIndex = 10
        Me.Label22.Text = "Personality"
        Me.Label22.Visible = False
        '
        'txtplace
        '
        Me.txtplace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtplace.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtplace.Location = New System.Drawing.Point(105, 481)
        Me.txtplace.Name = "txtplace"
        Me.txtplace.Size = New System.Drawing.Size(296, 22)
        Me.txtplace.TabIndex = 9
        Me.txtplace.Visible = False
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(6, 486)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(81, 19)
        Me.Label21.TabIndex = 8
        Me.Label21.Text = "Mood"
        Me.Label21.Visible = False
        '
        'cmdclear
        '
        Me.cmdclear.BackColor = System.Drawing.Color.LightGray
        Me.cmdclear.Location = New System.Drawing.Point(192, 196)
        Me.cmdclear.Name = "cmdclear"
        Me.cmdclear.Size = New System.Drawing.Size(113, 23)
        Me.cmdclear.TabIndex = 6
        Me.cmdclear.Text = "Clear Search"
        Me.cmdclear.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(222, 28)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(61, 19)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Date To"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(13, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(78, 19)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Date From"
        '
        'cmbdesk
        '
        Me.cmbdesk.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbdesk.Location = New System.Drawing.Point(105, 428)
        Me.cmbdesk.Name = "cmbdesk"
        Me.cmbdesk.Size = New System.Drawing.Size(115, 21)
        Me.cmbdesk.TabIndex = 1
        Me.cmbdesk.Visible = False
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 427)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 19)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Section"
        Me.Label11.Visible = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Black
        Me.Label6.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label6.Location = New System.Drawing.Point(712, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(127, 19)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Label6"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Black
        Me.Label8.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label8.Location = New System.Drawing.Point(8, 131)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(127, 19)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Label8"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Black
        Me.Label5.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label5.Location = New System.Drawing.Point(572, 14)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(127, 19)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Label5"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Black
        Me.Label7.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label7.Location = New System.Drawing.Point(845, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(127, 19)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Label7"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Black
        Me.Label4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label4.Location = New System.Drawing.Point(435, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(126, 19)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Label4"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Black
        Me.Label3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label3.Location = New System.Drawing.Point(291, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(127, 19)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Label3"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Black
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label2.Location = New System.Drawing.Point(149, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(127, 19)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Label2"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(9, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 19)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Label1"
        '
        'pic2
        '
        Me.pic2.BackColor = System.Drawing.Color.Yellow
        Me.pic2.Location = New System.Drawing.Point(149, 34)
        Me.pic2.Name = "pic2"
        Me.pic2.Size = New System.Drawing.Size(127, 93)
        Me.pic2.TabIndex = 36
        Me.pic2.TabStop = False
        '
        'txtupdatepersonality
        '
        Me.txtupdatepersonality.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtupdatepersonality.Location = New System.Drawing.Point(1111, 720)
        Me.txtupdatepersonality.Name = "txtupdatepersonality"
        Me.txtupdatepersonality.Size = New System.Drawing.Size(348, 20)
        Me.txtupdatepersonality.TabIndex = 16
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(1011, 724)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(81, 19)
        Me.Label30.TabIndex = 15
        Me.Label30.Text = "Personality"
        '
        'txtupdateevents
        '
        Me.txtupdateevents.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtupdateevents.Location = New System.Drawing.Point(1111, 693)
        Me.txtupdateevents.Multiline = True
        Me.txtupdateevents.Name = "txtupdateevents"
        Me.txtupdateevents.Size = New System.Drawing.Size(348, 22)
        Me.txtupdateevents.TabIndex = 14
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(1011, 697)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(62, 19)
        Me.Label29.TabIndex = 13
        Me.Label29.Text = "Event"
        '
        'txtupdateplace
        '
        Me.txtupdateplace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtupdateplace.Location = New System.Drawing.Point(1111, 664)
        Me.txtupdateplace.Name = "txtupdateplace"
        Me.txtupdateplace.Size = New System.Drawing.Size(348, 20)
        Me.txtupdateplace.TabIndex = 12
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(1011, 663)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(62, 19)
        Me.Label28.TabIndex = 11
        Me.Label28.Text = "Place"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "(*.jpg)|*.jpg|(*.*)|*.*"
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3, Me.MenuItem4})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Local Save"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "Delete Picture"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "Import Picture"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 3
        Me.MenuItem4.Text = "Pull Corrected Picture"
        Me.MenuItem4.Visible = False
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.FileName = "doc1"
        '
        'frmSearchPic
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1003, 599)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.txtupdateplace)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.txtupdateevents)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.txtupdatepersonality)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSearchPic"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Picture Library"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.AxImagN20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxImagN19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxImagN18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxImagN17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxImagN16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxImagN15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxImagN14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxImagN13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxImagN12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxImagN11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxImagN10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxImagN9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxImagN8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxImagN7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxImagN6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxImagN5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxImagN4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxImagN3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxImagN2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxImagN1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxImagN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.pic2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
