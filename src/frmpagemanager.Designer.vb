Partial Class frmpagemanager
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmpagemanager))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me._Picture1_15 = New System.Windows.Forms.Panel
        Me.PictureBox16 = New System.Windows.Forms.PictureBox
        Me._lblInfo_15 = New System.Windows.Forms.Label
        Me._lblpath_15 = New System.Windows.Forms.Label
        Me._Picture1_14 = New System.Windows.Forms.Panel
        Me.PictureBox15 = New System.Windows.Forms.PictureBox
        Me._lblInfo_14 = New System.Windows.Forms.Label
        Me._lblpath_14 = New System.Windows.Forms.Label
        Me._Picture1_13 = New System.Windows.Forms.Panel
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me._lblInfo_13 = New System.Windows.Forms.Label
        Me._lblpath_13 = New System.Windows.Forms.Label
        Me._Picture1_12 = New System.Windows.Forms.Panel
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me._lblInfo_12 = New System.Windows.Forms.Label
        Me._lblpath_12 = New System.Windows.Forms.Label
        Me._Picture1_11 = New System.Windows.Forms.Panel
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me._lblInfo_11 = New System.Windows.Forms.Label
        Me._lblpath_11 = New System.Windows.Forms.Label
        Me._Picture1_7 = New System.Windows.Forms.Panel
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me._lblInfo_7 = New System.Windows.Forms.Label
        Me._lblpath_7 = New System.Windows.Forms.Label
        Me._Picture1_10 = New System.Windows.Forms.Panel
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me._lblInfo_10 = New System.Windows.Forms.Label
        Me._lblpath_10 = New System.Windows.Forms.Label
        Me._Picture1_9 = New System.Windows.Forms.Panel
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me._lblInfo_9 = New System.Windows.Forms.Label
        Me._lblpath_9 = New System.Windows.Forms.Label
        Me._Picture1_8 = New System.Windows.Forms.Panel
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me._lblInfo_8 = New System.Windows.Forms.Label
        Me._lblpath_8 = New System.Windows.Forms.Label
        Me._Picture1_6 = New System.Windows.Forms.Panel
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me._lblInfo_6 = New System.Windows.Forms.Label
        Me._lblpath_6 = New System.Windows.Forms.Label
        Me._Picture1_5 = New System.Windows.Forms.Panel
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me._lblInfo_5 = New System.Windows.Forms.Label
        Me._lblpath_5 = New System.Windows.Forms.Label
        Me._Picture1_4 = New System.Windows.Forms.Panel
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me._lblInfo_4 = New System.Windows.Forms.Label
        Me._lblpath_4 = New System.Windows.Forms.Label
        Me._Picture1_3 = New System.Windows.Forms.Panel
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me._lblInfo_3 = New System.Windows.Forms.Label
        Me._lblpath_3 = New System.Windows.Forms.Label
        Me._Picture1_2 = New System.Windows.Forms.Panel
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me._lblInfo_2 = New System.Windows.Forms.Label
        Me._lblpath_2 = New System.Windows.Forms.Label
        Me._Picture1_1 = New System.Windows.Forms.Panel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me._lblInfo_1 = New System.Windows.Forms.Label
        Me._lblpath_1 = New System.Windows.Forms.Label
        Me._Picture1_0 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me._lblInfo_0 = New System.Windows.Forms.Label
        Me._lblpath_0 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox18 = New System.Windows.Forms.PictureBox
        Me.PictureBox17 = New System.Windows.Forms.PictureBox
        Me.btnlog = New System.Windows.Forms.Button
        Me.cmbpageno = New System.Windows.Forms.ComboBox
        Me.cmbok = New System.Windows.Forms.Button
        Me.dtfrom = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbeditions = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Cmb_center = New System.Windows.Forms.ComboBox
        Me.lblcenter_preview = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me._Ad_Picture1_15 = New System.Windows.Forms.Panel
        Me.PicBox16 = New System.Windows.Forms.PictureBox
        Me._Ad_lblInfo_15 = New System.Windows.Forms.Label
        Me._Ad_lblpath_15 = New System.Windows.Forms.Label
        Me._Ad_Picture1_14 = New System.Windows.Forms.Panel
        Me.PicBox15 = New System.Windows.Forms.PictureBox
        Me._Ad_lblInfo_14 = New System.Windows.Forms.Label
        Me._Ad_lblpath_14 = New System.Windows.Forms.Label
        Me._Ad_Picture1_13 = New System.Windows.Forms.Panel
        Me.PicBox14 = New System.Windows.Forms.PictureBox
        Me._Ad_lblInfo_13 = New System.Windows.Forms.Label
        Me._Ad_lblpath_13 = New System.Windows.Forms.Label
        Me._Ad_Picture1_12 = New System.Windows.Forms.Panel
        Me.PicBox13 = New System.Windows.Forms.PictureBox
        Me._Ad_lblInfo_12 = New System.Windows.Forms.Label
        Me._Ad_lblpath_12 = New System.Windows.Forms.Label
        Me._Ad_Picture1_11 = New System.Windows.Forms.Panel
        Me.PicBox12 = New System.Windows.Forms.PictureBox
        Me._Ad_lblInfo_11 = New System.Windows.Forms.Label
        Me._Ad_lblpath_11 = New System.Windows.Forms.Label
        Me._Ad_Picture1_10 = New System.Windows.Forms.Panel
        Me.PicBox11 = New System.Windows.Forms.PictureBox
        Me._Ad_lblInfo_10 = New System.Windows.Forms.Label
        Me._Ad_lblpath_10 = New System.Windows.Forms.Label
        Me._Ad_Picture1_9 = New System.Windows.Forms.Panel
        Me.PicBox10 = New System.Windows.Forms.PictureBox
        Me._Ad_lblInfo_9 = New System.Windows.Forms.Label
        Me._Ad_lblpath_9 = New System.Windows.Forms.Label
        Me._Ad_Picture1_8 = New System.Windows.Forms.Panel
        Me.PicBox9 = New System.Windows.Forms.PictureBox
        Me._Ad_lblInfo_8 = New System.Windows.Forms.Label
        Me._Ad_lblpath_8 = New System.Windows.Forms.Label
        Me._Ad_Picture1_7 = New System.Windows.Forms.Panel
        Me.PicBox8 = New System.Windows.Forms.PictureBox
        Me._Ad_lblInfo_7 = New System.Windows.Forms.Label
        Me._Ad_lblpath_7 = New System.Windows.Forms.Label
        Me._Ad_Picture1_6 = New System.Windows.Forms.Panel
        Me.PicBox7 = New System.Windows.Forms.PictureBox
        Me._Ad_lblInfo_6 = New System.Windows.Forms.Label
        Me._Ad_lblpath_6 = New System.Windows.Forms.Label
        Me._Ad_Picture1_5 = New System.Windows.Forms.Panel
        Me.PicBox6 = New System.Windows.Forms.PictureBox
        Me._Ad_lblInfo_5 = New System.Windows.Forms.Label
        Me._Ad_lblpath_5 = New System.Windows.Forms.Label
        Me._Ad_Picture1_4 = New System.Windows.Forms.Panel
        Me.PicBox5 = New System.Windows.Forms.PictureBox
        Me._Ad_lblInfo_4 = New System.Windows.Forms.Label
        Me._Ad_lblpath_4 = New System.Windows.Forms.Label
        Me._Ad_Picture1_3 = New System.Windows.Forms.Panel
        Me.PicBox4 = New System.Windows.Forms.PictureBox
        Me._Ad_lblInfo_3 = New System.Windows.Forms.Label
        Me._Ad_lblpath_3 = New System.Windows.Forms.Label
        Me._Ad_Picture1_2 = New System.Windows.Forms.Panel
        Me.PicBox3 = New System.Windows.Forms.PictureBox
        Me._Ad_lblInfo_2 = New System.Windows.Forms.Label
        Me._Ad_lblpath_2 = New System.Windows.Forms.Label
        Me._Ad_Picture1_1 = New System.Windows.Forms.Panel
        Me.PicBox2 = New System.Windows.Forms.PictureBox
        Me._Ad_lblInfo_1 = New System.Windows.Forms.Label
        Me._Ad_lblpath_1 = New System.Windows.Forms.Label
        Me._Ad_Picture1_0 = New System.Windows.Forms.Panel
        Me.PicBox1 = New System.Windows.Forms.PictureBox
        Me._Ad_lblInfo_0 = New System.Windows.Forms.Label
        Me._Ad_lblpath_0 = New System.Windows.Forms.Label
        Me.DGV_ADVT = New System.Windows.Forms.DataGridView
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.DGVUnderProc = New System.Windows.Forms.DataGridView
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lblunderprocesspage = New System.Windows.Forms.Label
        Me.DGVCompleted = New System.Windows.Forms.DataGridView
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblpagecomplite = New System.Windows.Forms.Label
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me._Picture1_15.SuspendLayout()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Picture1_14.SuspendLayout()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Picture1_13.SuspendLayout()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Picture1_12.SuspendLayout()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Picture1_11.SuspendLayout()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Picture1_7.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Picture1_10.SuspendLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Picture1_9.SuspendLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Picture1_8.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Picture1_6.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Picture1_5.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Picture1_4.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Picture1_3.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Picture1_2.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Picture1_1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Picture1_0.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me._Ad_Picture1_15.SuspendLayout()
        CType(Me.PicBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Ad_Picture1_14.SuspendLayout()
        CType(Me.PicBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Ad_Picture1_13.SuspendLayout()
        CType(Me.PicBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Ad_Picture1_12.SuspendLayout()
        CType(Me.PicBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Ad_Picture1_11.SuspendLayout()
        CType(Me.PicBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Ad_Picture1_10.SuspendLayout()
        CType(Me.PicBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Ad_Picture1_9.SuspendLayout()
        CType(Me.PicBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Ad_Picture1_8.SuspendLayout()
        CType(Me.PicBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Ad_Picture1_7.SuspendLayout()
        CType(Me.PicBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Ad_Picture1_6.SuspendLayout()
        CType(Me.PicBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Ad_Picture1_5.SuspendLayout()
        CType(Me.PicBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Ad_Picture1_4.SuspendLayout()
        CType(Me.PicBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Ad_Picture1_3.SuspendLayout()
        CType(Me.PicBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Ad_Picture1_2.SuspendLayout()
        CType(Me.PicBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Ad_Picture1_1.SuspendLayout()
        CType(Me.PicBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Ad_Picture1_0.SuspendLayout()
        CType(Me.PicBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV_ADVT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.DGVUnderProc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.DGVCompleted, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.Black
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer1.Panel2.Controls.Add(Me.DGV_ADVT)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel4)
        Me.SplitContainer1.Panel2.Controls.Add(Me.DGVUnderProc)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.DGVCompleted)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1354, 733)
        Me.SplitContainer1.SplitterDistance = 970
        Me.SplitContainer1.SplitterWidth = 2
        Me.SplitContainer1.TabIndex = 0
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer2.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer2.Panel2.Controls.Add(Me.ProgressBar1)
        Me.SplitContainer2.Panel2.Controls.Add(Me.GroupBox2)
        Me.SplitContainer2.Size = New System.Drawing.Size(970, 733)
        Me.SplitContainer2.SplitterDistance = 371
        Me.SplitContainer2.SplitterWidth = 2
        Me.SplitContainer2.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me._Picture1_15)
        Me.GroupBox1.Controls.Add(Me._Picture1_14)
        Me.GroupBox1.Controls.Add(Me._Picture1_13)
        Me.GroupBox1.Controls.Add(Me._Picture1_12)
        Me.GroupBox1.Controls.Add(Me._Picture1_11)
        Me.GroupBox1.Controls.Add(Me._Picture1_7)
        Me.GroupBox1.Controls.Add(Me._Picture1_10)
        Me.GroupBox1.Controls.Add(Me._Picture1_9)
        Me.GroupBox1.Controls.Add(Me._Picture1_8)
        Me.GroupBox1.Controls.Add(Me._Picture1_6)
        Me.GroupBox1.Controls.Add(Me._Picture1_5)
        Me.GroupBox1.Controls.Add(Me._Picture1_4)
        Me.GroupBox1.Controls.Add(Me._Picture1_3)
        Me.GroupBox1.Controls.Add(Me._Picture1_2)
        Me.GroupBox1.Controls.Add(Me._Picture1_1)
        Me.GroupBox1.Controls.Add(Me._Picture1_0)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 29)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(976, 346)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Editorial Preview"
        '
        '_Picture1_15
        '
        Me._Picture1_15.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Picture1_15.Controls.Add(Me.PictureBox16)
        Me._Picture1_15.Controls.Add(Me._lblInfo_15)
        Me._Picture1_15.Controls.Add(Me._lblpath_15)
        Me._Picture1_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture1_15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Picture1_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Picture1_15.Location = New System.Drawing.Point(851, 176)
        Me._Picture1_15.Name = "_Picture1_15"
        Me._Picture1_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture1_15.Size = New System.Drawing.Size(118, 157)
        Me._Picture1_15.TabIndex = 20
        Me._Picture1_15.TabStop = True
        '
        'PictureBox16
        '
        Me.PictureBox16.BackColor = System.Drawing.Color.Black
        Me.PictureBox16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox16.Location = New System.Drawing.Point(3, 2)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(111, 140)
        Me.PictureBox16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox16.TabIndex = 86
        Me.PictureBox16.TabStop = False
        '
        '_lblInfo_15
        '
        Me._lblInfo_15.BackColor = System.Drawing.Color.White
        Me._lblInfo_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfo_15.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo_15.ForeColor = System.Drawing.Color.Black
        Me._lblInfo_15.Location = New System.Drawing.Point(2, 143)
        Me._lblInfo_15.Name = "_lblInfo_15"
        Me._lblInfo_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfo_15.Size = New System.Drawing.Size(113, 13)
        Me._lblInfo_15.TabIndex = 84
        Me._lblInfo_15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblpath_15
        '
        Me._lblpath_15.BackColor = System.Drawing.SystemColors.Control
        Me._lblpath_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblpath_15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblpath_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblpath_15.Location = New System.Drawing.Point(16, 104)
        Me._lblpath_15.Name = "_lblpath_15"
        Me._lblpath_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblpath_15.Size = New System.Drawing.Size(79, 17)
        Me._lblpath_15.TabIndex = 78
        Me._lblpath_15.Visible = False
        '
        '_Picture1_14
        '
        Me._Picture1_14.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Picture1_14.Controls.Add(Me.PictureBox15)
        Me._Picture1_14.Controls.Add(Me._lblInfo_14)
        Me._Picture1_14.Controls.Add(Me._lblpath_14)
        Me._Picture1_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture1_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Picture1_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Picture1_14.Location = New System.Drawing.Point(730, 176)
        Me._Picture1_14.Name = "_Picture1_14"
        Me._Picture1_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture1_14.Size = New System.Drawing.Size(118, 157)
        Me._Picture1_14.TabIndex = 19
        Me._Picture1_14.TabStop = True
        '
        'PictureBox15
        '
        Me.PictureBox15.BackColor = System.Drawing.Color.Black
        Me.PictureBox15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox15.Location = New System.Drawing.Point(3, 2)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(111, 140)
        Me.PictureBox15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox15.TabIndex = 86
        Me.PictureBox15.TabStop = False
        '
        '_lblInfo_14
        '
        Me._lblInfo_14.BackColor = System.Drawing.Color.White
        Me._lblInfo_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfo_14.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo_14.ForeColor = System.Drawing.Color.Black
        Me._lblInfo_14.Location = New System.Drawing.Point(2, 143)
        Me._lblInfo_14.Name = "_lblInfo_14"
        Me._lblInfo_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfo_14.Size = New System.Drawing.Size(113, 13)
        Me._lblInfo_14.TabIndex = 84
        Me._lblInfo_14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblpath_14
        '
        Me._lblpath_14.BackColor = System.Drawing.SystemColors.Control
        Me._lblpath_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblpath_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblpath_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblpath_14.Location = New System.Drawing.Point(16, 104)
        Me._lblpath_14.Name = "_lblpath_14"
        Me._lblpath_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblpath_14.Size = New System.Drawing.Size(79, 17)
        Me._lblpath_14.TabIndex = 78
        Me._lblpath_14.Visible = False
        '
        '_Picture1_13
        '
        Me._Picture1_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Picture1_13.Controls.Add(Me.PictureBox14)
        Me._Picture1_13.Controls.Add(Me._lblInfo_13)
        Me._Picture1_13.Controls.Add(Me._lblpath_13)
        Me._Picture1_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture1_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Picture1_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Picture1_13.Location = New System.Drawing.Point(609, 176)
        Me._Picture1_13.Name = "_Picture1_13"
        Me._Picture1_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture1_13.Size = New System.Drawing.Size(118, 157)
        Me._Picture1_13.TabIndex = 18
        Me._Picture1_13.TabStop = True
        '
        'PictureBox14
        '
        Me.PictureBox14.BackColor = System.Drawing.Color.Black
        Me.PictureBox14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox14.Location = New System.Drawing.Point(3, 2)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(111, 140)
        Me.PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox14.TabIndex = 86
        Me.PictureBox14.TabStop = False
        '
        '_lblInfo_13
        '
        Me._lblInfo_13.BackColor = System.Drawing.Color.White
        Me._lblInfo_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfo_13.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo_13.ForeColor = System.Drawing.Color.Black
        Me._lblInfo_13.Location = New System.Drawing.Point(2, 143)
        Me._lblInfo_13.Name = "_lblInfo_13"
        Me._lblInfo_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfo_13.Size = New System.Drawing.Size(113, 13)
        Me._lblInfo_13.TabIndex = 84
        Me._lblInfo_13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblpath_13
        '
        Me._lblpath_13.BackColor = System.Drawing.SystemColors.Control
        Me._lblpath_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblpath_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblpath_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblpath_13.Location = New System.Drawing.Point(16, 104)
        Me._lblpath_13.Name = "_lblpath_13"
        Me._lblpath_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblpath_13.Size = New System.Drawing.Size(79, 17)
        Me._lblpath_13.TabIndex = 78
        Me._lblpath_13.Visible = False
        '
        '_Picture1_12
        '
        Me._Picture1_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Picture1_12.Controls.Add(Me.PictureBox13)
        Me._Picture1_12.Controls.Add(Me._lblInfo_12)
        Me._Picture1_12.Controls.Add(Me._lblpath_12)
        Me._Picture1_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture1_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Picture1_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Picture1_12.Location = New System.Drawing.Point(487, 176)
        Me._Picture1_12.Name = "_Picture1_12"
        Me._Picture1_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture1_12.Size = New System.Drawing.Size(118, 157)
        Me._Picture1_12.TabIndex = 17
        Me._Picture1_12.TabStop = True
        '
        'PictureBox13
        '
        Me.PictureBox13.BackColor = System.Drawing.Color.Black
        Me.PictureBox13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox13.Location = New System.Drawing.Point(3, 2)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(111, 140)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox13.TabIndex = 86
        Me.PictureBox13.TabStop = False
        '
        '_lblInfo_12
        '
        Me._lblInfo_12.BackColor = System.Drawing.Color.White
        Me._lblInfo_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfo_12.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo_12.ForeColor = System.Drawing.Color.Black
        Me._lblInfo_12.Location = New System.Drawing.Point(2, 143)
        Me._lblInfo_12.Name = "_lblInfo_12"
        Me._lblInfo_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfo_12.Size = New System.Drawing.Size(113, 13)
        Me._lblInfo_12.TabIndex = 84
        Me._lblInfo_12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblpath_12
        '
        Me._lblpath_12.BackColor = System.Drawing.SystemColors.Control
        Me._lblpath_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblpath_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblpath_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblpath_12.Location = New System.Drawing.Point(16, 104)
        Me._lblpath_12.Name = "_lblpath_12"
        Me._lblpath_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblpath_12.Size = New System.Drawing.Size(79, 17)
        Me._lblpath_12.TabIndex = 78
        Me._lblpath_12.Visible = False
        '
        '_Picture1_11
        '
        Me._Picture1_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Picture1_11.Controls.Add(Me.PictureBox12)
        Me._Picture1_11.Controls.Add(Me._lblInfo_11)
        Me._Picture1_11.Controls.Add(Me._lblpath_11)
        Me._Picture1_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture1_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Picture1_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Picture1_11.Location = New System.Drawing.Point(366, 176)
        Me._Picture1_11.Name = "_Picture1_11"
        Me._Picture1_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture1_11.Size = New System.Drawing.Size(118, 157)
        Me._Picture1_11.TabIndex = 16
        Me._Picture1_11.TabStop = True
        '
        'PictureBox12
        '
        Me.PictureBox12.BackColor = System.Drawing.Color.Black
        Me.PictureBox12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox12.Location = New System.Drawing.Point(3, 2)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(111, 140)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox12.TabIndex = 86
        Me.PictureBox12.TabStop = False
        '
        '_lblInfo_11
        '
        Me._lblInfo_11.BackColor = System.Drawing.Color.White
        Me._lblInfo_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfo_11.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo_11.ForeColor = System.Drawing.Color.Black
        Me._lblInfo_11.Location = New System.Drawing.Point(2, 143)
        Me._lblInfo_11.Name = "_lblInfo_11"
        Me._lblInfo_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfo_11.Size = New System.Drawing.Size(113, 13)
        Me._lblInfo_11.TabIndex = 84
        Me._lblInfo_11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblpath_11
        '
        Me._lblpath_11.BackColor = System.Drawing.SystemColors.Control
        Me._lblpath_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblpath_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblpath_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblpath_11.Location = New System.Drawing.Point(16, 104)
        Me._lblpath_11.Name = "_lblpath_11"
        Me._lblpath_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblpath_11.Size = New System.Drawing.Size(79, 17)
        Me._lblpath_11.TabIndex = 78
        Me._lblpath_11.Visible = False
        '
        '_Picture1_7
        '
        Me._Picture1_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Picture1_7.Controls.Add(Me.PictureBox8)
        Me._Picture1_7.Controls.Add(Me._lblInfo_7)
        Me._Picture1_7.Controls.Add(Me._lblpath_7)
        Me._Picture1_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture1_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Picture1_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Picture1_7.Location = New System.Drawing.Point(852, 14)
        Me._Picture1_7.Name = "_Picture1_7"
        Me._Picture1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture1_7.Size = New System.Drawing.Size(118, 157)
        Me._Picture1_7.TabIndex = 12
        Me._Picture1_7.TabStop = True
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.Color.Black
        Me.PictureBox8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox8.Location = New System.Drawing.Point(3, 2)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(111, 140)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox8.TabIndex = 86
        Me.PictureBox8.TabStop = False
        '
        '_lblInfo_7
        '
        Me._lblInfo_7.BackColor = System.Drawing.Color.White
        Me._lblInfo_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfo_7.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo_7.ForeColor = System.Drawing.Color.Black
        Me._lblInfo_7.Location = New System.Drawing.Point(2, 143)
        Me._lblInfo_7.Name = "_lblInfo_7"
        Me._lblInfo_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfo_7.Size = New System.Drawing.Size(113, 13)
        Me._lblInfo_7.TabIndex = 84
        Me._lblInfo_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblpath_7
        '
        Me._lblpath_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblpath_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblpath_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblpath_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblpath_7.Location = New System.Drawing.Point(16, 104)
        Me._lblpath_7.Name = "_lblpath_7"
        Me._lblpath_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblpath_7.Size = New System.Drawing.Size(79, 17)
        Me._lblpath_7.TabIndex = 78
        Me._lblpath_7.Visible = False
        '
        '_Picture1_10
        '
        Me._Picture1_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Picture1_10.Controls.Add(Me.PictureBox11)
        Me._Picture1_10.Controls.Add(Me._lblInfo_10)
        Me._Picture1_10.Controls.Add(Me._lblpath_10)
        Me._Picture1_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture1_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Picture1_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Picture1_10.Location = New System.Drawing.Point(245, 177)
        Me._Picture1_10.Name = "_Picture1_10"
        Me._Picture1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture1_10.Size = New System.Drawing.Size(118, 157)
        Me._Picture1_10.TabIndex = 15
        Me._Picture1_10.TabStop = True
        '
        'PictureBox11
        '
        Me.PictureBox11.BackColor = System.Drawing.Color.Black
        Me.PictureBox11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox11.Location = New System.Drawing.Point(3, 2)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(111, 140)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox11.TabIndex = 86
        Me.PictureBox11.TabStop = False
        '
        '_lblInfo_10
        '
        Me._lblInfo_10.BackColor = System.Drawing.Color.White
        Me._lblInfo_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfo_10.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo_10.ForeColor = System.Drawing.Color.Black
        Me._lblInfo_10.Location = New System.Drawing.Point(2, 143)
        Me._lblInfo_10.Name = "_lblInfo_10"
        Me._lblInfo_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfo_10.Size = New System.Drawing.Size(113, 13)
        Me._lblInfo_10.TabIndex = 84
        Me._lblInfo_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblpath_10
        '
        Me._lblpath_10.BackColor = System.Drawing.SystemColors.Control
        Me._lblpath_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblpath_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblpath_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblpath_10.Location = New System.Drawing.Point(16, 104)
        Me._lblpath_10.Name = "_lblpath_10"
        Me._lblpath_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblpath_10.Size = New System.Drawing.Size(79, 17)
        Me._lblpath_10.TabIndex = 78
        Me._lblpath_10.Visible = False
        '
        '_Picture1_9
        '
        Me._Picture1_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Picture1_9.Controls.Add(Me.PictureBox10)
        Me._Picture1_9.Controls.Add(Me._lblInfo_9)
        Me._Picture1_9.Controls.Add(Me._lblpath_9)
        Me._Picture1_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture1_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Picture1_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Picture1_9.Location = New System.Drawing.Point(124, 177)
        Me._Picture1_9.Name = "_Picture1_9"
        Me._Picture1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture1_9.Size = New System.Drawing.Size(118, 157)
        Me._Picture1_9.TabIndex = 14
        Me._Picture1_9.TabStop = True
        '
        'PictureBox10
        '
        Me.PictureBox10.BackColor = System.Drawing.Color.Black
        Me.PictureBox10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox10.Location = New System.Drawing.Point(3, 2)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(111, 140)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox10.TabIndex = 86
        Me.PictureBox10.TabStop = False
        '
        '_lblInfo_9
        '
        Me._lblInfo_9.BackColor = System.Drawing.Color.White
        Me._lblInfo_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfo_9.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo_9.ForeColor = System.Drawing.Color.Black
        Me._lblInfo_9.Location = New System.Drawing.Point(2, 143)
        Me._lblInfo_9.Name = "_lblInfo_9"
        Me._lblInfo_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfo_9.Size = New System.Drawing.Size(113, 13)
        Me._lblInfo_9.TabIndex = 84
        Me._lblInfo_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblpath_9
        '
        Me._lblpath_9.BackColor = System.Drawing.SystemColors.Control
        Me._lblpath_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblpath_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblpath_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblpath_9.Location = New System.Drawing.Point(16, 104)
        Me._lblpath_9.Name = "_lblpath_9"
        Me._lblpath_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblpath_9.Size = New System.Drawing.Size(79, 17)
        Me._lblpath_9.TabIndex = 78
        Me._lblpath_9.Visible = False
        '
        '_Picture1_8
        '
        Me._Picture1_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Picture1_8.Controls.Add(Me.PictureBox9)
        Me._Picture1_8.Controls.Add(Me._lblInfo_8)
        Me._Picture1_8.Controls.Add(Me._lblpath_8)
        Me._Picture1_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture1_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Picture1_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Picture1_8.Location = New System.Drawing.Point(3, 177)
        Me._Picture1_8.Name = "_Picture1_8"
        Me._Picture1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture1_8.Size = New System.Drawing.Size(118, 157)
        Me._Picture1_8.TabIndex = 13
        Me._Picture1_8.TabStop = True
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.Color.Black
        Me.PictureBox9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox9.Location = New System.Drawing.Point(3, 2)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(111, 140)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox9.TabIndex = 86
        Me.PictureBox9.TabStop = False
        '
        '_lblInfo_8
        '
        Me._lblInfo_8.BackColor = System.Drawing.Color.White
        Me._lblInfo_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfo_8.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo_8.ForeColor = System.Drawing.Color.Black
        Me._lblInfo_8.Location = New System.Drawing.Point(2, 143)
        Me._lblInfo_8.Name = "_lblInfo_8"
        Me._lblInfo_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfo_8.Size = New System.Drawing.Size(113, 13)
        Me._lblInfo_8.TabIndex = 84
        Me._lblInfo_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblpath_8
        '
        Me._lblpath_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblpath_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblpath_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblpath_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblpath_8.Location = New System.Drawing.Point(16, 104)
        Me._lblpath_8.Name = "_lblpath_8"
        Me._lblpath_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblpath_8.Size = New System.Drawing.Size(79, 17)
        Me._lblpath_8.TabIndex = 78
        Me._lblpath_8.Visible = False
        '
        '_Picture1_6
        '
        Me._Picture1_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Picture1_6.Controls.Add(Me.PictureBox7)
        Me._Picture1_6.Controls.Add(Me._lblInfo_6)
        Me._Picture1_6.Controls.Add(Me._lblpath_6)
        Me._Picture1_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture1_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Picture1_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Picture1_6.Location = New System.Drawing.Point(731, 14)
        Me._Picture1_6.Name = "_Picture1_6"
        Me._Picture1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture1_6.Size = New System.Drawing.Size(118, 157)
        Me._Picture1_6.TabIndex = 11
        Me._Picture1_6.TabStop = True
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.Black
        Me.PictureBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox7.Location = New System.Drawing.Point(3, 2)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(111, 140)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox7.TabIndex = 86
        Me.PictureBox7.TabStop = False
        '
        '_lblInfo_6
        '
        Me._lblInfo_6.BackColor = System.Drawing.Color.White
        Me._lblInfo_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfo_6.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo_6.ForeColor = System.Drawing.Color.Black
        Me._lblInfo_6.Location = New System.Drawing.Point(2, 143)
        Me._lblInfo_6.Name = "_lblInfo_6"
        Me._lblInfo_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfo_6.Size = New System.Drawing.Size(113, 13)
        Me._lblInfo_6.TabIndex = 84
        Me._lblInfo_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblpath_6
        '
        Me._lblpath_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblpath_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblpath_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblpath_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblpath_6.Location = New System.Drawing.Point(16, 104)
        Me._lblpath_6.Name = "_lblpath_6"
        Me._lblpath_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblpath_6.Size = New System.Drawing.Size(79, 17)
        Me._lblpath_6.TabIndex = 78
        Me._lblpath_6.Visible = False
        '
        '_Picture1_5
        '
        Me._Picture1_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Picture1_5.Controls.Add(Me.PictureBox6)
        Me._Picture1_5.Controls.Add(Me._lblInfo_5)
        Me._Picture1_5.Controls.Add(Me._lblpath_5)
        Me._Picture1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture1_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Picture1_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Picture1_5.Location = New System.Drawing.Point(609, 14)
        Me._Picture1_5.Name = "_Picture1_5"
        Me._Picture1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture1_5.Size = New System.Drawing.Size(118, 157)
        Me._Picture1_5.TabIndex = 10
        Me._Picture1_5.TabStop = True
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.Black
        Me.PictureBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox6.Location = New System.Drawing.Point(3, 2)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(111, 140)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox6.TabIndex = 86
        Me.PictureBox6.TabStop = False
        '
        '_lblInfo_5
        '
        Me._lblInfo_5.BackColor = System.Drawing.Color.White
        Me._lblInfo_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfo_5.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo_5.ForeColor = System.Drawing.Color.Black
        Me._lblInfo_5.Location = New System.Drawing.Point(2, 143)
        Me._lblInfo_5.Name = "_lblInfo_5"
        Me._lblInfo_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfo_5.Size = New System.Drawing.Size(113, 13)
        Me._lblInfo_5.TabIndex = 84
        Me._lblInfo_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblpath_5
        '
        Me._lblpath_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblpath_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblpath_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblpath_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblpath_5.Location = New System.Drawing.Point(16, 104)
        Me._lblpath_5.Name = "_lblpath_5"
        Me._lblpath_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblpath_5.Size = New System.Drawing.Size(79, 17)
        Me._lblpath_5.TabIndex = 78
        Me._lblpath_5.Visible = False
        '
        '_Picture1_4
        '
        Me._Picture1_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Picture1_4.Controls.Add(Me.PictureBox5)
        Me._Picture1_4.Controls.Add(Me._lblInfo_4)
        Me._Picture1_4.Controls.Add(Me._lblpath_4)
        Me._Picture1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture1_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Picture1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Picture1_4.Location = New System.Drawing.Point(488, 14)
        Me._Picture1_4.Name = "_Picture1_4"
        Me._Picture1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture1_4.Size = New System.Drawing.Size(118, 157)
        Me._Picture1_4.TabIndex = 9
        Me._Picture1_4.TabStop = True
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Black
        Me.PictureBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox5.Location = New System.Drawing.Point(3, 2)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(111, 140)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox5.TabIndex = 86
        Me.PictureBox5.TabStop = False
        '
        '_lblInfo_4
        '
        Me._lblInfo_4.BackColor = System.Drawing.Color.White
        Me._lblInfo_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfo_4.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo_4.ForeColor = System.Drawing.Color.Black
        Me._lblInfo_4.Location = New System.Drawing.Point(2, 143)
        Me._lblInfo_4.Name = "_lblInfo_4"
        Me._lblInfo_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfo_4.Size = New System.Drawing.Size(113, 13)
        Me._lblInfo_4.TabIndex = 84
        Me._lblInfo_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblpath_4
        '
        Me._lblpath_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblpath_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblpath_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblpath_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblpath_4.Location = New System.Drawing.Point(16, 104)
        Me._lblpath_4.Name = "_lblpath_4"
        Me._lblpath_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblpath_4.Size = New System.Drawing.Size(79, 17)
        Me._lblpath_4.TabIndex = 78
        Me._lblpath_4.Visible = False
        '
        '_Picture1_3
        '
        Me._Picture1_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Picture1_3.Controls.Add(Me.PictureBox4)
        Me._Picture1_3.Controls.Add(Me._lblInfo_3)
        Me._Picture1_3.Controls.Add(Me._lblpath_3)
        Me._Picture1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture1_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Picture1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Picture1_3.Location = New System.Drawing.Point(367, 14)
        Me._Picture1_3.Name = "_Picture1_3"
        Me._Picture1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture1_3.Size = New System.Drawing.Size(118, 157)
        Me._Picture1_3.TabIndex = 8
        Me._Picture1_3.TabStop = True
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Black
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox4.Location = New System.Drawing.Point(3, 2)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(111, 140)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox4.TabIndex = 86
        Me.PictureBox4.TabStop = False
        '
        '_lblInfo_3
        '
        Me._lblInfo_3.BackColor = System.Drawing.Color.White
        Me._lblInfo_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfo_3.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo_3.ForeColor = System.Drawing.Color.Black
        Me._lblInfo_3.Location = New System.Drawing.Point(2, 143)
        Me._lblInfo_3.Name = "_lblInfo_3"
        Me._lblInfo_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfo_3.Size = New System.Drawing.Size(113, 13)
        Me._lblInfo_3.TabIndex = 84
        Me._lblInfo_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblpath_3
        '
        Me._lblpath_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblpath_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblpath_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblpath_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblpath_3.Location = New System.Drawing.Point(16, 104)
        Me._lblpath_3.Name = "_lblpath_3"
        Me._lblpath_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblpath_3.Size = New System.Drawing.Size(79, 17)
        Me._lblpath_3.TabIndex = 78
        Me._lblpath_3.Visible = False
        '
        '_Picture1_2
        '
        Me._Picture1_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Picture1_2.Controls.Add(Me.PictureBox3)
        Me._Picture1_2.Controls.Add(Me._lblInfo_2)
        Me._Picture1_2.Controls.Add(Me._lblpath_2)
        Me._Picture1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture1_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Picture1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Picture1_2.Location = New System.Drawing.Point(245, 14)
        Me._Picture1_2.Name = "_Picture1_2"
        Me._Picture1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture1_2.Size = New System.Drawing.Size(118, 157)
        Me._Picture1_2.TabIndex = 7
        Me._Picture1_2.TabStop = True
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Black
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox3.Location = New System.Drawing.Point(3, 2)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(111, 140)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 86
        Me.PictureBox3.TabStop = False
        '
        '_lblInfo_2
        '
        Me._lblInfo_2.BackColor = System.Drawing.Color.White
        Me._lblInfo_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfo_2.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo_2.ForeColor = System.Drawing.Color.Black
        Me._lblInfo_2.Location = New System.Drawing.Point(2, 143)
        Me._lblInfo_2.Name = "_lblInfo_2"
        Me._lblInfo_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfo_2.Size = New System.Drawing.Size(113, 13)
        Me._lblInfo_2.TabIndex = 84
        Me._lblInfo_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblpath_2
        '
        Me._lblpath_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblpath_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblpath_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblpath_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblpath_2.Location = New System.Drawing.Point(16, 104)
        Me._lblpath_2.Name = "_lblpath_2"
        Me._lblpath_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblpath_2.Size = New System.Drawing.Size(79, 17)
        Me._lblpath_2.TabIndex = 78
        Me._lblpath_2.Visible = False
        '
        '_Picture1_1
        '
        Me._Picture1_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Picture1_1.Controls.Add(Me.PictureBox2)
        Me._Picture1_1.Controls.Add(Me._lblInfo_1)
        Me._Picture1_1.Controls.Add(Me._lblpath_1)
        Me._Picture1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture1_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Picture1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Picture1_1.Location = New System.Drawing.Point(124, 14)
        Me._Picture1_1.Name = "_Picture1_1"
        Me._Picture1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture1_1.Size = New System.Drawing.Size(118, 157)
        Me._Picture1_1.TabIndex = 6
        Me._Picture1_1.TabStop = True
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Black
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox2.Location = New System.Drawing.Point(3, 2)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(111, 140)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 86
        Me.PictureBox2.TabStop = False
        '
        '_lblInfo_1
        '
        Me._lblInfo_1.BackColor = System.Drawing.Color.White
        Me._lblInfo_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfo_1.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo_1.ForeColor = System.Drawing.Color.Black
        Me._lblInfo_1.Location = New System.Drawing.Point(2, 143)
        Me._lblInfo_1.Name = "_lblInfo_1"
        Me._lblInfo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfo_1.Size = New System.Drawing.Size(113, 13)
        Me._lblInfo_1.TabIndex = 84
        Me._lblInfo_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblpath_1
        '
        Me._lblpath_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblpath_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblpath_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblpath_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblpath_1.Location = New System.Drawing.Point(16, 104)
        Me._lblpath_1.Name = "_lblpath_1"
        Me._lblpath_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblpath_1.Size = New System.Drawing.Size(79, 17)
        Me._lblpath_1.TabIndex = 78
        Me._lblpath_1.Visible = False
        '
        '_Picture1_0
        '
        Me._Picture1_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Picture1_0.Controls.Add(Me.PictureBox1)
        Me._Picture1_0.Controls.Add(Me._lblInfo_0)
        Me._Picture1_0.Controls.Add(Me._lblpath_0)
        Me._Picture1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture1_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Picture1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Picture1_0.Location = New System.Drawing.Point(3, 14)
        Me._Picture1_0.Name = "_Picture1_0"
        Me._Picture1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture1_0.Size = New System.Drawing.Size(118, 157)
        Me._Picture1_0.TabIndex = 5
        Me._Picture1_0.TabStop = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.Location = New System.Drawing.Point(3, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(111, 140)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 86
        Me.PictureBox1.TabStop = False
        '
        '_lblInfo_0
        '
        Me._lblInfo_0.BackColor = System.Drawing.Color.White
        Me._lblInfo_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfo_0.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo_0.ForeColor = System.Drawing.Color.Black
        Me._lblInfo_0.Location = New System.Drawing.Point(2, 143)
        Me._lblInfo_0.Name = "_lblInfo_0"
        Me._lblInfo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfo_0.Size = New System.Drawing.Size(113, 13)
        Me._lblInfo_0.TabIndex = 84
        Me._lblInfo_0.Text = "Page-1"
        Me._lblInfo_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblpath_0
        '
        Me._lblpath_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblpath_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblpath_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblpath_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblpath_0.Location = New System.Drawing.Point(16, 104)
        Me._lblpath_0.Name = "_lblpath_0"
        Me._lblpath_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblpath_0.Size = New System.Drawing.Size(79, 17)
        Me._lblpath_0.TabIndex = 78
        Me._lblpath_0.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Controls.Add(Me.PictureBox18)
        Me.Panel1.Controls.Add(Me.PictureBox17)
        Me.Panel1.Controls.Add(Me.btnlog)
        Me.Panel1.Controls.Add(Me.cmbpageno)
        Me.Panel1.Controls.Add(Me.cmbok)
        Me.Panel1.Controls.Add(Me.dtfrom)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.cmbeditions)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Cmb_center)
        Me.Panel1.Controls.Add(Me.lblcenter_preview)
        Me.Panel1.Location = New System.Drawing.Point(2, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(991, 28)
        Me.Panel1.TabIndex = 0
        '
        'PictureBox18
        '
        Me.PictureBox18.BackgroundImage = CType(resources.GetObject("PictureBox18.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox18.Image = CType(resources.GetObject("PictureBox18.Image"), System.Drawing.Image)
        Me.PictureBox18.Location = New System.Drawing.Point(846, 0)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(36, 30)
        Me.PictureBox18.TabIndex = 36
        Me.PictureBox18.TabStop = False
        '
        'PictureBox17
        '
        Me.PictureBox17.BackgroundImage = CType(resources.GetObject("PictureBox17.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox17.Image = CType(resources.GetObject("PictureBox17.Image"), System.Drawing.Image)
        Me.PictureBox17.Location = New System.Drawing.Point(808, 0)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(36, 30)
        Me.PictureBox17.TabIndex = 35
        Me.PictureBox17.TabStop = False
        '
        'btnlog
        '
        Me.btnlog.Location = New System.Drawing.Point(688, 1)
        Me.btnlog.Name = "btnlog"
        Me.btnlog.Size = New System.Drawing.Size(66, 27)
        Me.btnlog.TabIndex = 34
        Me.btnlog.Text = "Log"
        Me.btnlog.UseVisualStyleBackColor = True
        Me.btnlog.Visible = False
        '
        'cmbpageno
        '
        Me.cmbpageno.FormattingEnabled = True
        Me.cmbpageno.Location = New System.Drawing.Point(3, 4)
        Me.cmbpageno.Name = "cmbpageno"
        Me.cmbpageno.Size = New System.Drawing.Size(28, 21)
        Me.cmbpageno.TabIndex = 33
        Me.cmbpageno.Visible = False
        '
        'cmbok
        '
        Me.cmbok.Location = New System.Drawing.Point(601, 0)
        Me.cmbok.Name = "cmbok"
        Me.cmbok.Size = New System.Drawing.Size(66, 27)
        Me.cmbok.TabIndex = 32
        Me.cmbok.Text = "Ok"
        Me.cmbok.UseVisualStyleBackColor = True
        '
        'dtfrom
        '
        Me.dtfrom.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtfrom.CustomFormat = "dd/MM/yyyy"
        Me.dtfrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtfrom.Location = New System.Drawing.Point(453, 2)
        Me.dtfrom.Name = "dtfrom"
        Me.dtfrom.Size = New System.Drawing.Size(118, 22)
        Me.dtfrom.TabIndex = 31
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(422, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Date"
        '
        'cmbeditions
        '
        Me.cmbeditions.FormattingEnabled = True
        Me.cmbeditions.Location = New System.Drawing.Point(231, 3)
        Me.cmbeditions.Name = "cmbeditions"
        Me.cmbeditions.Size = New System.Drawing.Size(162, 21)
        Me.cmbeditions.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(188, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Edition"
        '
        'Cmb_center
        '
        Me.Cmb_center.FormattingEnabled = True
        Me.Cmb_center.Location = New System.Drawing.Point(50, 2)
        Me.Cmb_center.Name = "Cmb_center"
        Me.Cmb_center.Size = New System.Drawing.Size(108, 21)
        Me.Cmb_center.TabIndex = 1
        '
        'lblcenter_preview
        '
        Me.lblcenter_preview.AutoSize = True
        Me.lblcenter_preview.BackColor = System.Drawing.Color.Transparent
        Me.lblcenter_preview.ForeColor = System.Drawing.Color.White
        Me.lblcenter_preview.Location = New System.Drawing.Point(7, 6)
        Me.lblcenter_preview.Name = "lblcenter_preview"
        Me.lblcenter_preview.Size = New System.Drawing.Size(38, 13)
        Me.lblcenter_preview.TabIndex = 0
        Me.lblcenter_preview.Text = "Center"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(5, 341)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(231, 16)
        Me.ProgressBar1.TabIndex = 23
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me._Ad_Picture1_15)
        Me.GroupBox2.Controls.Add(Me._Ad_Picture1_14)
        Me.GroupBox2.Controls.Add(Me._Ad_Picture1_13)
        Me.GroupBox2.Controls.Add(Me._Ad_Picture1_12)
        Me.GroupBox2.Controls.Add(Me._Ad_Picture1_11)
        Me.GroupBox2.Controls.Add(Me._Ad_Picture1_10)
        Me.GroupBox2.Controls.Add(Me._Ad_Picture1_9)
        Me.GroupBox2.Controls.Add(Me._Ad_Picture1_8)
        Me.GroupBox2.Controls.Add(Me._Ad_Picture1_7)
        Me.GroupBox2.Controls.Add(Me._Ad_Picture1_6)
        Me.GroupBox2.Controls.Add(Me._Ad_Picture1_5)
        Me.GroupBox2.Controls.Add(Me._Ad_Picture1_4)
        Me.GroupBox2.Controls.Add(Me._Ad_Picture1_3)
        Me.GroupBox2.Controls.Add(Me._Ad_Picture1_2)
        Me.GroupBox2.Controls.Add(Me._Ad_Picture1_1)
        Me.GroupBox2.Controls.Add(Me._Ad_Picture1_0)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(971, 338)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Ad Preview"
        '
        '_Ad_Picture1_15
        '
        Me._Ad_Picture1_15.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Ad_Picture1_15.Controls.Add(Me.PicBox16)
        Me._Ad_Picture1_15.Controls.Add(Me._Ad_lblInfo_15)
        Me._Ad_Picture1_15.Controls.Add(Me._Ad_lblpath_15)
        Me._Ad_Picture1_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_Picture1_15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_Picture1_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_Picture1_15.Location = New System.Drawing.Point(849, 176)
        Me._Ad_Picture1_15.Name = "_Ad_Picture1_15"
        Me._Ad_Picture1_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_Picture1_15.Size = New System.Drawing.Size(118, 157)
        Me._Ad_Picture1_15.TabIndex = 21
        Me._Ad_Picture1_15.TabStop = True
        '
        'PicBox16
        '
        Me.PicBox16.BackColor = System.Drawing.Color.Black
        Me.PicBox16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PicBox16.Location = New System.Drawing.Point(3, -1)
        Me.PicBox16.Name = "PicBox16"
        Me.PicBox16.Size = New System.Drawing.Size(111, 143)
        Me.PicBox16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox16.TabIndex = 86
        Me.PicBox16.TabStop = False
        '
        '_Ad_lblInfo_15
        '
        Me._Ad_lblInfo_15.BackColor = System.Drawing.Color.White
        Me._Ad_lblInfo_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblInfo_15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblInfo_15.ForeColor = System.Drawing.Color.Black
        Me._Ad_lblInfo_15.Location = New System.Drawing.Point(2, 143)
        Me._Ad_lblInfo_15.Name = "_Ad_lblInfo_15"
        Me._Ad_lblInfo_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblInfo_15.Size = New System.Drawing.Size(113, 13)
        Me._Ad_lblInfo_15.TabIndex = 84
        Me._Ad_lblInfo_15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Ad_lblpath_15
        '
        Me._Ad_lblpath_15.BackColor = System.Drawing.SystemColors.Control
        Me._Ad_lblpath_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblpath_15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblpath_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_lblpath_15.Location = New System.Drawing.Point(16, 104)
        Me._Ad_lblpath_15.Name = "_Ad_lblpath_15"
        Me._Ad_lblpath_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblpath_15.Size = New System.Drawing.Size(79, 17)
        Me._Ad_lblpath_15.TabIndex = 78
        Me._Ad_lblpath_15.Visible = False
        '
        '_Ad_Picture1_14
        '
        Me._Ad_Picture1_14.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Ad_Picture1_14.Controls.Add(Me.PicBox15)
        Me._Ad_Picture1_14.Controls.Add(Me._Ad_lblInfo_14)
        Me._Ad_Picture1_14.Controls.Add(Me._Ad_lblpath_14)
        Me._Ad_Picture1_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_Picture1_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_Picture1_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_Picture1_14.Location = New System.Drawing.Point(728, 176)
        Me._Ad_Picture1_14.Name = "_Ad_Picture1_14"
        Me._Ad_Picture1_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_Picture1_14.Size = New System.Drawing.Size(118, 157)
        Me._Ad_Picture1_14.TabIndex = 20
        Me._Ad_Picture1_14.TabStop = True
        '
        'PicBox15
        '
        Me.PicBox15.BackColor = System.Drawing.Color.Black
        Me.PicBox15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PicBox15.Location = New System.Drawing.Point(3, 2)
        Me.PicBox15.Name = "PicBox15"
        Me.PicBox15.Size = New System.Drawing.Size(111, 140)
        Me.PicBox15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox15.TabIndex = 86
        Me.PicBox15.TabStop = False
        '
        '_Ad_lblInfo_14
        '
        Me._Ad_lblInfo_14.BackColor = System.Drawing.Color.White
        Me._Ad_lblInfo_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblInfo_14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblInfo_14.ForeColor = System.Drawing.Color.Black
        Me._Ad_lblInfo_14.Location = New System.Drawing.Point(2, 143)
        Me._Ad_lblInfo_14.Name = "_Ad_lblInfo_14"
        Me._Ad_lblInfo_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblInfo_14.Size = New System.Drawing.Size(113, 13)
        Me._Ad_lblInfo_14.TabIndex = 84
        Me._Ad_lblInfo_14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Ad_lblpath_14
        '
        Me._Ad_lblpath_14.BackColor = System.Drawing.SystemColors.Control
        Me._Ad_lblpath_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblpath_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblpath_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_lblpath_14.Location = New System.Drawing.Point(16, 104)
        Me._Ad_lblpath_14.Name = "_Ad_lblpath_14"
        Me._Ad_lblpath_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblpath_14.Size = New System.Drawing.Size(79, 17)
        Me._Ad_lblpath_14.TabIndex = 78
        Me._Ad_lblpath_14.Visible = False
        '
        '_Ad_Picture1_13
        '
        Me._Ad_Picture1_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Ad_Picture1_13.Controls.Add(Me.PicBox14)
        Me._Ad_Picture1_13.Controls.Add(Me._Ad_lblInfo_13)
        Me._Ad_Picture1_13.Controls.Add(Me._Ad_lblpath_13)
        Me._Ad_Picture1_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_Picture1_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_Picture1_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_Picture1_13.Location = New System.Drawing.Point(608, 176)
        Me._Ad_Picture1_13.Name = "_Ad_Picture1_13"
        Me._Ad_Picture1_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_Picture1_13.Size = New System.Drawing.Size(118, 157)
        Me._Ad_Picture1_13.TabIndex = 19
        Me._Ad_Picture1_13.TabStop = True
        '
        'PicBox14
        '
        Me.PicBox14.BackColor = System.Drawing.Color.Black
        Me.PicBox14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PicBox14.Location = New System.Drawing.Point(3, 2)
        Me.PicBox14.Name = "PicBox14"
        Me.PicBox14.Size = New System.Drawing.Size(111, 140)
        Me.PicBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox14.TabIndex = 86
        Me.PicBox14.TabStop = False
        '
        '_Ad_lblInfo_13
        '
        Me._Ad_lblInfo_13.BackColor = System.Drawing.Color.White
        Me._Ad_lblInfo_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblInfo_13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblInfo_13.ForeColor = System.Drawing.Color.Black
        Me._Ad_lblInfo_13.Location = New System.Drawing.Point(2, 143)
        Me._Ad_lblInfo_13.Name = "_Ad_lblInfo_13"
        Me._Ad_lblInfo_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblInfo_13.Size = New System.Drawing.Size(113, 13)
        Me._Ad_lblInfo_13.TabIndex = 84
        Me._Ad_lblInfo_13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Ad_lblpath_13
        '
        Me._Ad_lblpath_13.BackColor = System.Drawing.SystemColors.Control
        Me._Ad_lblpath_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblpath_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblpath_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_lblpath_13.Location = New System.Drawing.Point(16, 104)
        Me._Ad_lblpath_13.Name = "_Ad_lblpath_13"
        Me._Ad_lblpath_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblpath_13.Size = New System.Drawing.Size(79, 17)
        Me._Ad_lblpath_13.TabIndex = 78
        Me._Ad_lblpath_13.Visible = False
        '
        '_Ad_Picture1_12
        '
        Me._Ad_Picture1_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Ad_Picture1_12.Controls.Add(Me.PicBox13)
        Me._Ad_Picture1_12.Controls.Add(Me._Ad_lblInfo_12)
        Me._Ad_Picture1_12.Controls.Add(Me._Ad_lblpath_12)
        Me._Ad_Picture1_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_Picture1_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_Picture1_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_Picture1_12.Location = New System.Drawing.Point(486, 176)
        Me._Ad_Picture1_12.Name = "_Ad_Picture1_12"
        Me._Ad_Picture1_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_Picture1_12.Size = New System.Drawing.Size(118, 157)
        Me._Ad_Picture1_12.TabIndex = 18
        Me._Ad_Picture1_12.TabStop = True
        '
        'PicBox13
        '
        Me.PicBox13.BackColor = System.Drawing.Color.Black
        Me.PicBox13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PicBox13.Location = New System.Drawing.Point(3, 2)
        Me.PicBox13.Name = "PicBox13"
        Me.PicBox13.Size = New System.Drawing.Size(111, 140)
        Me.PicBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox13.TabIndex = 86
        Me.PicBox13.TabStop = False
        '
        '_Ad_lblInfo_12
        '
        Me._Ad_lblInfo_12.BackColor = System.Drawing.Color.White
        Me._Ad_lblInfo_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblInfo_12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblInfo_12.ForeColor = System.Drawing.Color.Black
        Me._Ad_lblInfo_12.Location = New System.Drawing.Point(2, 143)
        Me._Ad_lblInfo_12.Name = "_Ad_lblInfo_12"
        Me._Ad_lblInfo_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblInfo_12.Size = New System.Drawing.Size(113, 13)
        Me._Ad_lblInfo_12.TabIndex = 84
        Me._Ad_lblInfo_12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Ad_lblpath_12
        '
        Me._Ad_lblpath_12.BackColor = System.Drawing.SystemColors.Control
        Me._Ad_lblpath_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblpath_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblpath_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_lblpath_12.Location = New System.Drawing.Point(16, 104)
        Me._Ad_lblpath_12.Name = "_Ad_lblpath_12"
        Me._Ad_lblpath_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblpath_12.Size = New System.Drawing.Size(79, 17)
        Me._Ad_lblpath_12.TabIndex = 78
        Me._Ad_lblpath_12.Visible = False
        '
        '_Ad_Picture1_11
        '
        Me._Ad_Picture1_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Ad_Picture1_11.Controls.Add(Me.PicBox12)
        Me._Ad_Picture1_11.Controls.Add(Me._Ad_lblInfo_11)
        Me._Ad_Picture1_11.Controls.Add(Me._Ad_lblpath_11)
        Me._Ad_Picture1_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_Picture1_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_Picture1_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_Picture1_11.Location = New System.Drawing.Point(365, 176)
        Me._Ad_Picture1_11.Name = "_Ad_Picture1_11"
        Me._Ad_Picture1_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_Picture1_11.Size = New System.Drawing.Size(118, 157)
        Me._Ad_Picture1_11.TabIndex = 17
        Me._Ad_Picture1_11.TabStop = True
        '
        'PicBox12
        '
        Me.PicBox12.BackColor = System.Drawing.Color.Black
        Me.PicBox12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PicBox12.Location = New System.Drawing.Point(3, 2)
        Me.PicBox12.Name = "PicBox12"
        Me.PicBox12.Size = New System.Drawing.Size(111, 140)
        Me.PicBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox12.TabIndex = 86
        Me.PicBox12.TabStop = False
        '
        '_Ad_lblInfo_11
        '
        Me._Ad_lblInfo_11.BackColor = System.Drawing.Color.White
        Me._Ad_lblInfo_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblInfo_11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblInfo_11.ForeColor = System.Drawing.Color.Black
        Me._Ad_lblInfo_11.Location = New System.Drawing.Point(2, 143)
        Me._Ad_lblInfo_11.Name = "_Ad_lblInfo_11"
        Me._Ad_lblInfo_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblInfo_11.Size = New System.Drawing.Size(113, 13)
        Me._Ad_lblInfo_11.TabIndex = 84
        Me._Ad_lblInfo_11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Ad_lblpath_11
        '
        Me._Ad_lblpath_11.BackColor = System.Drawing.SystemColors.Control
        Me._Ad_lblpath_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblpath_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblpath_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_lblpath_11.Location = New System.Drawing.Point(16, 104)
        Me._Ad_lblpath_11.Name = "_Ad_lblpath_11"
        Me._Ad_lblpath_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblpath_11.Size = New System.Drawing.Size(79, 17)
        Me._Ad_lblpath_11.TabIndex = 78
        Me._Ad_lblpath_11.Visible = False
        '
        '_Ad_Picture1_10
        '
        Me._Ad_Picture1_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Ad_Picture1_10.Controls.Add(Me.PicBox11)
        Me._Ad_Picture1_10.Controls.Add(Me._Ad_lblInfo_10)
        Me._Ad_Picture1_10.Controls.Add(Me._Ad_lblpath_10)
        Me._Ad_Picture1_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_Picture1_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_Picture1_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_Picture1_10.Location = New System.Drawing.Point(244, 176)
        Me._Ad_Picture1_10.Name = "_Ad_Picture1_10"
        Me._Ad_Picture1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_Picture1_10.Size = New System.Drawing.Size(118, 157)
        Me._Ad_Picture1_10.TabIndex = 16
        Me._Ad_Picture1_10.TabStop = True
        '
        'PicBox11
        '
        Me.PicBox11.BackColor = System.Drawing.Color.Black
        Me.PicBox11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PicBox11.Location = New System.Drawing.Point(3, 2)
        Me.PicBox11.Name = "PicBox11"
        Me.PicBox11.Size = New System.Drawing.Size(111, 140)
        Me.PicBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox11.TabIndex = 86
        Me.PicBox11.TabStop = False
        '
        '_Ad_lblInfo_10
        '
        Me._Ad_lblInfo_10.BackColor = System.Drawing.Color.White
        Me._Ad_lblInfo_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblInfo_10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblInfo_10.ForeColor = System.Drawing.Color.Black
        Me._Ad_lblInfo_10.Location = New System.Drawing.Point(2, 143)
        Me._Ad_lblInfo_10.Name = "_Ad_lblInfo_10"
        Me._Ad_lblInfo_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblInfo_10.Size = New System.Drawing.Size(113, 13)
        Me._Ad_lblInfo_10.TabIndex = 84
        Me._Ad_lblInfo_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Ad_lblpath_10
        '
        Me._Ad_lblpath_10.BackColor = System.Drawing.SystemColors.Control
        Me._Ad_lblpath_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblpath_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblpath_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_lblpath_10.Location = New System.Drawing.Point(16, 104)
        Me._Ad_lblpath_10.Name = "_Ad_lblpath_10"
        Me._Ad_lblpath_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblpath_10.Size = New System.Drawing.Size(79, 17)
        Me._Ad_lblpath_10.TabIndex = 78
        Me._Ad_lblpath_10.Visible = False
        '
        '_Ad_Picture1_9
        '
        Me._Ad_Picture1_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Ad_Picture1_9.Controls.Add(Me.PicBox10)
        Me._Ad_Picture1_9.Controls.Add(Me._Ad_lblInfo_9)
        Me._Ad_Picture1_9.Controls.Add(Me._Ad_lblpath_9)
        Me._Ad_Picture1_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_Picture1_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_Picture1_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_Picture1_9.Location = New System.Drawing.Point(123, 176)
        Me._Ad_Picture1_9.Name = "_Ad_Picture1_9"
        Me._Ad_Picture1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_Picture1_9.Size = New System.Drawing.Size(118, 157)
        Me._Ad_Picture1_9.TabIndex = 15
        Me._Ad_Picture1_9.TabStop = True
        '
        'PicBox10
        '
        Me.PicBox10.BackColor = System.Drawing.Color.Black
        Me.PicBox10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PicBox10.Location = New System.Drawing.Point(3, 2)
        Me.PicBox10.Name = "PicBox10"
        Me.PicBox10.Size = New System.Drawing.Size(111, 140)
        Me.PicBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox10.TabIndex = 86
        Me.PicBox10.TabStop = False
        '
        '_Ad_lblInfo_9
        '
        Me._Ad_lblInfo_9.BackColor = System.Drawing.Color.White
        Me._Ad_lblInfo_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblInfo_9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblInfo_9.ForeColor = System.Drawing.Color.Black
        Me._Ad_lblInfo_9.Location = New System.Drawing.Point(2, 143)
        Me._Ad_lblInfo_9.Name = "_Ad_lblInfo_9"
        Me._Ad_lblInfo_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblInfo_9.Size = New System.Drawing.Size(113, 13)
        Me._Ad_lblInfo_9.TabIndex = 84
        Me._Ad_lblInfo_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Ad_lblpath_9
        '
        Me._Ad_lblpath_9.BackColor = System.Drawing.SystemColors.Control
        Me._Ad_lblpath_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblpath_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblpath_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_lblpath_9.Location = New System.Drawing.Point(16, 104)
        Me._Ad_lblpath_9.Name = "_Ad_lblpath_9"
        Me._Ad_lblpath_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblpath_9.Size = New System.Drawing.Size(79, 17)
        Me._Ad_lblpath_9.TabIndex = 78
        Me._Ad_lblpath_9.Visible = False
        '
        '_Ad_Picture1_8
        '
        Me._Ad_Picture1_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Ad_Picture1_8.Controls.Add(Me.PicBox9)
        Me._Ad_Picture1_8.Controls.Add(Me._Ad_lblInfo_8)
        Me._Ad_Picture1_8.Controls.Add(Me._Ad_lblpath_8)
        Me._Ad_Picture1_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_Picture1_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_Picture1_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_Picture1_8.Location = New System.Drawing.Point(2, 176)
        Me._Ad_Picture1_8.Name = "_Ad_Picture1_8"
        Me._Ad_Picture1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_Picture1_8.Size = New System.Drawing.Size(118, 157)
        Me._Ad_Picture1_8.TabIndex = 14
        Me._Ad_Picture1_8.TabStop = True
        '
        'PicBox9
        '
        Me.PicBox9.BackColor = System.Drawing.Color.Black
        Me.PicBox9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PicBox9.Location = New System.Drawing.Point(3, 2)
        Me.PicBox9.Name = "PicBox9"
        Me.PicBox9.Size = New System.Drawing.Size(111, 140)
        Me.PicBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox9.TabIndex = 86
        Me.PicBox9.TabStop = False
        '
        '_Ad_lblInfo_8
        '
        Me._Ad_lblInfo_8.BackColor = System.Drawing.Color.White
        Me._Ad_lblInfo_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblInfo_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblInfo_8.ForeColor = System.Drawing.Color.Black
        Me._Ad_lblInfo_8.Location = New System.Drawing.Point(2, 143)
        Me._Ad_lblInfo_8.Name = "_Ad_lblInfo_8"
        Me._Ad_lblInfo_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblInfo_8.Size = New System.Drawing.Size(113, 13)
        Me._Ad_lblInfo_8.TabIndex = 84
        Me._Ad_lblInfo_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Ad_lblpath_8
        '
        Me._Ad_lblpath_8.BackColor = System.Drawing.SystemColors.Control
        Me._Ad_lblpath_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblpath_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblpath_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_lblpath_8.Location = New System.Drawing.Point(16, 104)
        Me._Ad_lblpath_8.Name = "_Ad_lblpath_8"
        Me._Ad_lblpath_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblpath_8.Size = New System.Drawing.Size(79, 17)
        Me._Ad_lblpath_8.TabIndex = 78
        Me._Ad_lblpath_8.Visible = False
        '
        '_Ad_Picture1_7
        '
        Me._Ad_Picture1_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Ad_Picture1_7.Controls.Add(Me.PicBox8)
        Me._Ad_Picture1_7.Controls.Add(Me._Ad_lblInfo_7)
        Me._Ad_Picture1_7.Controls.Add(Me._Ad_lblpath_7)
        Me._Ad_Picture1_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_Picture1_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_Picture1_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_Picture1_7.Location = New System.Drawing.Point(849, 16)
        Me._Ad_Picture1_7.Name = "_Ad_Picture1_7"
        Me._Ad_Picture1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_Picture1_7.Size = New System.Drawing.Size(118, 157)
        Me._Ad_Picture1_7.TabIndex = 13
        Me._Ad_Picture1_7.TabStop = True
        '
        'PicBox8
        '
        Me.PicBox8.BackColor = System.Drawing.Color.Black
        Me.PicBox8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PicBox8.Location = New System.Drawing.Point(3, 2)
        Me.PicBox8.Name = "PicBox8"
        Me.PicBox8.Size = New System.Drawing.Size(111, 140)
        Me.PicBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox8.TabIndex = 86
        Me.PicBox8.TabStop = False
        '
        '_Ad_lblInfo_7
        '
        Me._Ad_lblInfo_7.BackColor = System.Drawing.Color.White
        Me._Ad_lblInfo_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblInfo_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblInfo_7.ForeColor = System.Drawing.Color.Black
        Me._Ad_lblInfo_7.Location = New System.Drawing.Point(2, 143)
        Me._Ad_lblInfo_7.Name = "_Ad_lblInfo_7"
        Me._Ad_lblInfo_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblInfo_7.Size = New System.Drawing.Size(113, 13)
        Me._Ad_lblInfo_7.TabIndex = 84
        Me._Ad_lblInfo_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Ad_lblpath_7
        '
        Me._Ad_lblpath_7.BackColor = System.Drawing.SystemColors.Control
        Me._Ad_lblpath_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblpath_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblpath_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_lblpath_7.Location = New System.Drawing.Point(16, 104)
        Me._Ad_lblpath_7.Name = "_Ad_lblpath_7"
        Me._Ad_lblpath_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblpath_7.Size = New System.Drawing.Size(79, 17)
        Me._Ad_lblpath_7.TabIndex = 78
        Me._Ad_lblpath_7.Visible = False
        '
        '_Ad_Picture1_6
        '
        Me._Ad_Picture1_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Ad_Picture1_6.Controls.Add(Me.PicBox7)
        Me._Ad_Picture1_6.Controls.Add(Me._Ad_lblInfo_6)
        Me._Ad_Picture1_6.Controls.Add(Me._Ad_lblpath_6)
        Me._Ad_Picture1_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_Picture1_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_Picture1_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_Picture1_6.Location = New System.Drawing.Point(728, 16)
        Me._Ad_Picture1_6.Name = "_Ad_Picture1_6"
        Me._Ad_Picture1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_Picture1_6.Size = New System.Drawing.Size(118, 157)
        Me._Ad_Picture1_6.TabIndex = 12
        Me._Ad_Picture1_6.TabStop = True
        '
        'PicBox7
        '
        Me.PicBox7.BackColor = System.Drawing.Color.Black
        Me.PicBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PicBox7.Location = New System.Drawing.Point(3, 2)
        Me.PicBox7.Name = "PicBox7"
        Me.PicBox7.Size = New System.Drawing.Size(111, 140)
        Me.PicBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox7.TabIndex = 86
        Me.PicBox7.TabStop = False
        '
        '_Ad_lblInfo_6
        '
        Me._Ad_lblInfo_6.BackColor = System.Drawing.Color.White
        Me._Ad_lblInfo_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblInfo_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblInfo_6.ForeColor = System.Drawing.Color.Black
        Me._Ad_lblInfo_6.Location = New System.Drawing.Point(2, 143)
        Me._Ad_lblInfo_6.Name = "_Ad_lblInfo_6"
        Me._Ad_lblInfo_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblInfo_6.Size = New System.Drawing.Size(113, 13)
        Me._Ad_lblInfo_6.TabIndex = 84
        Me._Ad_lblInfo_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Ad_lblpath_6
        '
        Me._Ad_lblpath_6.BackColor = System.Drawing.SystemColors.Control
        Me._Ad_lblpath_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblpath_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblpath_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_lblpath_6.Location = New System.Drawing.Point(16, 104)
        Me._Ad_lblpath_6.Name = "_Ad_lblpath_6"
        Me._Ad_lblpath_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblpath_6.Size = New System.Drawing.Size(79, 17)
        Me._Ad_lblpath_6.TabIndex = 78
        Me._Ad_lblpath_6.Visible = False
        '
        '_Ad_Picture1_5
        '
        Me._Ad_Picture1_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Ad_Picture1_5.Controls.Add(Me.PicBox6)
        Me._Ad_Picture1_5.Controls.Add(Me._Ad_lblInfo_5)
        Me._Ad_Picture1_5.Controls.Add(Me._Ad_lblpath_5)
        Me._Ad_Picture1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_Picture1_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_Picture1_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_Picture1_5.Location = New System.Drawing.Point(608, 16)
        Me._Ad_Picture1_5.Name = "_Ad_Picture1_5"
        Me._Ad_Picture1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_Picture1_5.Size = New System.Drawing.Size(118, 157)
        Me._Ad_Picture1_5.TabIndex = 11
        Me._Ad_Picture1_5.TabStop = True
        '
        'PicBox6
        '
        Me.PicBox6.BackColor = System.Drawing.Color.Black
        Me.PicBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PicBox6.Location = New System.Drawing.Point(3, 2)
        Me.PicBox6.Name = "PicBox6"
        Me.PicBox6.Size = New System.Drawing.Size(111, 140)
        Me.PicBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox6.TabIndex = 86
        Me.PicBox6.TabStop = False
        '
        '_Ad_lblInfo_5
        '
        Me._Ad_lblInfo_5.BackColor = System.Drawing.Color.White
        Me._Ad_lblInfo_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblInfo_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblInfo_5.ForeColor = System.Drawing.Color.Black
        Me._Ad_lblInfo_5.Location = New System.Drawing.Point(2, 143)
        Me._Ad_lblInfo_5.Name = "_Ad_lblInfo_5"
        Me._Ad_lblInfo_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblInfo_5.Size = New System.Drawing.Size(113, 13)
        Me._Ad_lblInfo_5.TabIndex = 84
        Me._Ad_lblInfo_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Ad_lblpath_5
        '
        Me._Ad_lblpath_5.BackColor = System.Drawing.SystemColors.Control
        Me._Ad_lblpath_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblpath_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblpath_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_lblpath_5.Location = New System.Drawing.Point(16, 104)
        Me._Ad_lblpath_5.Name = "_Ad_lblpath_5"
        Me._Ad_lblpath_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblpath_5.Size = New System.Drawing.Size(79, 17)
        Me._Ad_lblpath_5.TabIndex = 78
        Me._Ad_lblpath_5.Visible = False
        '
        '_Ad_Picture1_4
        '
        Me._Ad_Picture1_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Ad_Picture1_4.Controls.Add(Me.PicBox5)
        Me._Ad_Picture1_4.Controls.Add(Me._Ad_lblInfo_4)
        Me._Ad_Picture1_4.Controls.Add(Me._Ad_lblpath_4)
        Me._Ad_Picture1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_Picture1_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_Picture1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_Picture1_4.Location = New System.Drawing.Point(486, 16)
        Me._Ad_Picture1_4.Name = "_Ad_Picture1_4"
        Me._Ad_Picture1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_Picture1_4.Size = New System.Drawing.Size(118, 157)
        Me._Ad_Picture1_4.TabIndex = 10
        Me._Ad_Picture1_4.TabStop = True
        '
        'PicBox5
        '
        Me.PicBox5.BackColor = System.Drawing.Color.Black
        Me.PicBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PicBox5.Location = New System.Drawing.Point(3, 2)
        Me.PicBox5.Name = "PicBox5"
        Me.PicBox5.Size = New System.Drawing.Size(111, 140)
        Me.PicBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox5.TabIndex = 86
        Me.PicBox5.TabStop = False
        '
        '_Ad_lblInfo_4
        '
        Me._Ad_lblInfo_4.BackColor = System.Drawing.Color.White
        Me._Ad_lblInfo_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblInfo_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblInfo_4.ForeColor = System.Drawing.Color.Black
        Me._Ad_lblInfo_4.Location = New System.Drawing.Point(2, 143)
        Me._Ad_lblInfo_4.Name = "_Ad_lblInfo_4"
        Me._Ad_lblInfo_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblInfo_4.Size = New System.Drawing.Size(113, 13)
        Me._Ad_lblInfo_4.TabIndex = 84
        Me._Ad_lblInfo_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Ad_lblpath_4
        '
        Me._Ad_lblpath_4.BackColor = System.Drawing.SystemColors.Control
        Me._Ad_lblpath_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblpath_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblpath_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_lblpath_4.Location = New System.Drawing.Point(16, 104)
        Me._Ad_lblpath_4.Name = "_Ad_lblpath_4"
        Me._Ad_lblpath_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblpath_4.Size = New System.Drawing.Size(79, 17)
        Me._Ad_lblpath_4.TabIndex = 78
        Me._Ad_lblpath_4.Visible = False
        '
        '_Ad_Picture1_3
        '
        Me._Ad_Picture1_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Ad_Picture1_3.Controls.Add(Me.PicBox4)
        Me._Ad_Picture1_3.Controls.Add(Me._Ad_lblInfo_3)
        Me._Ad_Picture1_3.Controls.Add(Me._Ad_lblpath_3)
        Me._Ad_Picture1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_Picture1_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_Picture1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_Picture1_3.Location = New System.Drawing.Point(365, 16)
        Me._Ad_Picture1_3.Name = "_Ad_Picture1_3"
        Me._Ad_Picture1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_Picture1_3.Size = New System.Drawing.Size(118, 157)
        Me._Ad_Picture1_3.TabIndex = 9
        Me._Ad_Picture1_3.TabStop = True
        '
        'PicBox4
        '
        Me.PicBox4.BackColor = System.Drawing.Color.Black
        Me.PicBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PicBox4.Location = New System.Drawing.Point(3, 2)
        Me.PicBox4.Name = "PicBox4"
        Me.PicBox4.Size = New System.Drawing.Size(111, 140)
        Me.PicBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox4.TabIndex = 86
        Me.PicBox4.TabStop = False
        '
        '_Ad_lblInfo_3
        '
        Me._Ad_lblInfo_3.BackColor = System.Drawing.Color.White
        Me._Ad_lblInfo_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblInfo_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblInfo_3.ForeColor = System.Drawing.Color.Black
        Me._Ad_lblInfo_3.Location = New System.Drawing.Point(2, 143)
        Me._Ad_lblInfo_3.Name = "_Ad_lblInfo_3"
        Me._Ad_lblInfo_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblInfo_3.Size = New System.Drawing.Size(113, 13)
        Me._Ad_lblInfo_3.TabIndex = 84
        Me._Ad_lblInfo_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Ad_lblpath_3
        '
        Me._Ad_lblpath_3.BackColor = System.Drawing.SystemColors.Control
        Me._Ad_lblpath_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblpath_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblpath_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_lblpath_3.Location = New System.Drawing.Point(16, 104)
        Me._Ad_lblpath_3.Name = "_Ad_lblpath_3"
        Me._Ad_lblpath_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblpath_3.Size = New System.Drawing.Size(79, 17)
        Me._Ad_lblpath_3.TabIndex = 78
        Me._Ad_lblpath_3.Visible = False
        '
        '_Ad_Picture1_2
        '
        Me._Ad_Picture1_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Ad_Picture1_2.Controls.Add(Me.PicBox3)
        Me._Ad_Picture1_2.Controls.Add(Me._Ad_lblInfo_2)
        Me._Ad_Picture1_2.Controls.Add(Me._Ad_lblpath_2)
        Me._Ad_Picture1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_Picture1_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_Picture1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_Picture1_2.Location = New System.Drawing.Point(244, 16)
        Me._Ad_Picture1_2.Name = "_Ad_Picture1_2"
        Me._Ad_Picture1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_Picture1_2.Size = New System.Drawing.Size(118, 157)
        Me._Ad_Picture1_2.TabIndex = 8
        Me._Ad_Picture1_2.TabStop = True
        '
        'PicBox3
        '
        Me.PicBox3.BackColor = System.Drawing.Color.Black
        Me.PicBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PicBox3.Location = New System.Drawing.Point(3, 2)
        Me.PicBox3.Name = "PicBox3"
        Me.PicBox3.Size = New System.Drawing.Size(111, 140)
        Me.PicBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox3.TabIndex = 86
        Me.PicBox3.TabStop = False
        '
        '_Ad_lblInfo_2
        '
        Me._Ad_lblInfo_2.BackColor = System.Drawing.Color.White
        Me._Ad_lblInfo_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblInfo_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblInfo_2.ForeColor = System.Drawing.Color.Black
        Me._Ad_lblInfo_2.Location = New System.Drawing.Point(2, 143)
        Me._Ad_lblInfo_2.Name = "_Ad_lblInfo_2"
        Me._Ad_lblInfo_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblInfo_2.Size = New System.Drawing.Size(113, 13)
        Me._Ad_lblInfo_2.TabIndex = 84
        Me._Ad_lblInfo_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Ad_lblpath_2
        '
        Me._Ad_lblpath_2.BackColor = System.Drawing.SystemColors.Control
        Me._Ad_lblpath_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblpath_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblpath_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_lblpath_2.Location = New System.Drawing.Point(16, 104)
        Me._Ad_lblpath_2.Name = "_Ad_lblpath_2"
        Me._Ad_lblpath_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblpath_2.Size = New System.Drawing.Size(79, 17)
        Me._Ad_lblpath_2.TabIndex = 78
        Me._Ad_lblpath_2.Visible = False
        '
        '_Ad_Picture1_1
        '
        Me._Ad_Picture1_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Ad_Picture1_1.Controls.Add(Me.PicBox2)
        Me._Ad_Picture1_1.Controls.Add(Me._Ad_lblInfo_1)
        Me._Ad_Picture1_1.Controls.Add(Me._Ad_lblpath_1)
        Me._Ad_Picture1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_Picture1_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_Picture1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_Picture1_1.Location = New System.Drawing.Point(123, 16)
        Me._Ad_Picture1_1.Name = "_Ad_Picture1_1"
        Me._Ad_Picture1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_Picture1_1.Size = New System.Drawing.Size(118, 157)
        Me._Ad_Picture1_1.TabIndex = 7
        Me._Ad_Picture1_1.TabStop = True
        '
        'PicBox2
        '
        Me.PicBox2.BackColor = System.Drawing.Color.Black
        Me.PicBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PicBox2.Location = New System.Drawing.Point(3, 2)
        Me.PicBox2.Name = "PicBox2"
        Me.PicBox2.Size = New System.Drawing.Size(111, 140)
        Me.PicBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox2.TabIndex = 86
        Me.PicBox2.TabStop = False
        '
        '_Ad_lblInfo_1
        '
        Me._Ad_lblInfo_1.BackColor = System.Drawing.Color.White
        Me._Ad_lblInfo_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblInfo_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblInfo_1.ForeColor = System.Drawing.Color.Black
        Me._Ad_lblInfo_1.Location = New System.Drawing.Point(2, 143)
        Me._Ad_lblInfo_1.Name = "_Ad_lblInfo_1"
        Me._Ad_lblInfo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblInfo_1.Size = New System.Drawing.Size(113, 13)
        Me._Ad_lblInfo_1.TabIndex = 84
        Me._Ad_lblInfo_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Ad_lblpath_1
        '
        Me._Ad_lblpath_1.BackColor = System.Drawing.SystemColors.Control
        Me._Ad_lblpath_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblpath_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblpath_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_lblpath_1.Location = New System.Drawing.Point(16, 104)
        Me._Ad_lblpath_1.Name = "_Ad_lblpath_1"
        Me._Ad_lblpath_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblpath_1.Size = New System.Drawing.Size(79, 17)
        Me._Ad_lblpath_1.TabIndex = 78
        Me._Ad_lblpath_1.Visible = False
        '
        '_Ad_Picture1_0
        '
        Me._Ad_Picture1_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Ad_Picture1_0.Controls.Add(Me.PicBox1)
        Me._Ad_Picture1_0.Controls.Add(Me._Ad_lblInfo_0)
        Me._Ad_Picture1_0.Controls.Add(Me._Ad_lblpath_0)
        Me._Ad_Picture1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_Picture1_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_Picture1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_Picture1_0.Location = New System.Drawing.Point(2, 16)
        Me._Ad_Picture1_0.Name = "_Ad_Picture1_0"
        Me._Ad_Picture1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_Picture1_0.Size = New System.Drawing.Size(118, 157)
        Me._Ad_Picture1_0.TabIndex = 6
        Me._Ad_Picture1_0.TabStop = True
        '
        'PicBox1
        '
        Me.PicBox1.BackColor = System.Drawing.Color.Black
        Me.PicBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PicBox1.Location = New System.Drawing.Point(3, 2)
        Me.PicBox1.Name = "PicBox1"
        Me.PicBox1.Size = New System.Drawing.Size(111, 140)
        Me.PicBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox1.TabIndex = 86
        Me.PicBox1.TabStop = False
        '
        '_Ad_lblInfo_0
        '
        Me._Ad_lblInfo_0.BackColor = System.Drawing.Color.White
        Me._Ad_lblInfo_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblInfo_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblInfo_0.ForeColor = System.Drawing.Color.Black
        Me._Ad_lblInfo_0.Location = New System.Drawing.Point(2, 143)
        Me._Ad_lblInfo_0.Name = "_Ad_lblInfo_0"
        Me._Ad_lblInfo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblInfo_0.Size = New System.Drawing.Size(113, 13)
        Me._Ad_lblInfo_0.TabIndex = 84
        Me._Ad_lblInfo_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Ad_lblpath_0
        '
        Me._Ad_lblpath_0.BackColor = System.Drawing.SystemColors.Control
        Me._Ad_lblpath_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Ad_lblpath_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Ad_lblpath_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Ad_lblpath_0.Location = New System.Drawing.Point(16, 104)
        Me._Ad_lblpath_0.Name = "_Ad_lblpath_0"
        Me._Ad_lblpath_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Ad_lblpath_0.Size = New System.Drawing.Size(79, 17)
        Me._Ad_lblpath_0.TabIndex = 78
        Me._Ad_lblpath_0.Visible = False
        '
        'DGV_ADVT
        '
        Me.DGV_ADVT.AllowUserToAddRows = False
        Me.DGV_ADVT.AllowUserToDeleteRows = False
        Me.DGV_ADVT.AllowUserToOrderColumns = True
        Me.DGV_ADVT.AllowUserToResizeRows = False
        Me.DGV_ADVT.BackgroundColor = System.Drawing.Color.White
        Me.DGV_ADVT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_ADVT.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_ADVT.Location = New System.Drawing.Point(4, 515)
        Me.DGV_ADVT.MultiSelect = False
        Me.DGV_ADVT.Name = "DGV_ADVT"
        Me.DGV_ADVT.RowHeadersVisible = False
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV_ADVT.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV_ADVT.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGV_ADVT.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_ADVT.ShowCellToolTips = False
        Me.DGV_ADVT.Size = New System.Drawing.Size(367, 229)
        Me.DGV_ADVT.TabIndex = 21
        '
        'Panel4
        '
        Me.Panel4.BackgroundImage = CType(resources.GetObject("Panel4.BackgroundImage"), System.Drawing.Image)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Location = New System.Drawing.Point(4, 489)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(367, 25)
        Me.Panel4.TabIndex = 20
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(103, 2)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(141, 19)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Advertisement Stack"
        '
        'DGVUnderProc
        '
        Me.DGVUnderProc.AllowUserToAddRows = False
        Me.DGVUnderProc.AllowUserToDeleteRows = False
        Me.DGVUnderProc.AllowUserToOrderColumns = True
        Me.DGVUnderProc.AllowUserToResizeRows = False
        Me.DGVUnderProc.BackgroundColor = System.Drawing.Color.White
        Me.DGVUnderProc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVUnderProc.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGVUnderProc.Location = New System.Drawing.Point(4, 280)
        Me.DGVUnderProc.MultiSelect = False
        Me.DGVUnderProc.Name = "DGVUnderProc"
        Me.DGVUnderProc.RowHeadersVisible = False
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGVUnderProc.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DGVUnderProc.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGVUnderProc.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVUnderProc.ShowCellToolTips = False
        Me.DGVUnderProc.Size = New System.Drawing.Size(367, 207)
        Me.DGVUnderProc.TabIndex = 19
        '
        'Panel3
        '
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.Controls.Add(Me.lblunderprocesspage)
        Me.Panel3.Location = New System.Drawing.Point(4, 254)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(367, 25)
        Me.Panel3.TabIndex = 18
        '
        'lblunderprocesspage
        '
        Me.lblunderprocesspage.BackColor = System.Drawing.Color.Transparent
        Me.lblunderprocesspage.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblunderprocesspage.ForeColor = System.Drawing.Color.White
        Me.lblunderprocesspage.Location = New System.Drawing.Point(4, 0)
        Me.lblunderprocesspage.Name = "lblunderprocesspage"
        Me.lblunderprocesspage.Size = New System.Drawing.Size(360, 19)
        Me.lblunderprocesspage.TabIndex = 3
        Me.lblunderprocesspage.Text = "Under Process Pages"
        Me.lblunderprocesspage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DGVCompleted
        '
        Me.DGVCompleted.AllowUserToAddRows = False
        Me.DGVCompleted.AllowUserToDeleteRows = False
        Me.DGVCompleted.AllowUserToOrderColumns = True
        Me.DGVCompleted.AllowUserToResizeRows = False
        Me.DGVCompleted.BackgroundColor = System.Drawing.Color.White
        Me.DGVCompleted.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVCompleted.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGVCompleted.Location = New System.Drawing.Point(4, 29)
        Me.DGVCompleted.MultiSelect = False
        Me.DGVCompleted.Name = "DGVCompleted"
        Me.DGVCompleted.RowHeadersVisible = False
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGVCompleted.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DGVCompleted.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGVCompleted.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVCompleted.Size = New System.Drawing.Size(367, 223)
        Me.DGVCompleted.TabIndex = 17
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.Controls.Add(Me.lblpagecomplite)
        Me.Panel2.Location = New System.Drawing.Point(4, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(367, 25)
        Me.Panel2.TabIndex = 0
        '
        'lblpagecomplite
        '
        Me.lblpagecomplite.AutoSize = True
        Me.lblpagecomplite.BackColor = System.Drawing.Color.Transparent
        Me.lblpagecomplite.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpagecomplite.ForeColor = System.Drawing.Color.White
        Me.lblpagecomplite.Location = New System.Drawing.Point(102, 3)
        Me.lblpagecomplite.Name = "lblpagecomplite"
        Me.lblpagecomplite.Size = New System.Drawing.Size(158, 19)
        Me.lblpagecomplite.TabIndex = 3
        Me.lblpagecomplite.Text = "Total Completed Pages"
        '
        'frmpagemanager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1354, 733)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmpagemanager"
        Me.Text = "Page Manager"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me._Picture1_15.ResumeLayout(False)
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Picture1_14.ResumeLayout(False)
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Picture1_13.ResumeLayout(False)
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Picture1_12.ResumeLayout(False)
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Picture1_11.ResumeLayout(False)
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Picture1_7.ResumeLayout(False)
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Picture1_10.ResumeLayout(False)
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Picture1_9.ResumeLayout(False)
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Picture1_8.ResumeLayout(False)
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Picture1_6.ResumeLayout(False)
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Picture1_5.ResumeLayout(False)
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Picture1_4.ResumeLayout(False)
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Picture1_3.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Picture1_2.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Picture1_1.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Picture1_0.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me._Ad_Picture1_15.ResumeLayout(False)
        CType(Me.PicBox16, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Ad_Picture1_14.ResumeLayout(False)
        CType(Me.PicBox15, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Ad_Picture1_13.ResumeLayout(False)
        CType(Me.PicBox14, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Ad_Picture1_12.ResumeLayout(False)
        CType(Me.PicBox13, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Ad_Picture1_11.ResumeLayout(False)
        CType(Me.PicBox12, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Ad_Picture1_10.ResumeLayout(False)
        CType(Me.PicBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Ad_Picture1_9.ResumeLayout(False)
        CType(Me.PicBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Ad_Picture1_8.ResumeLayout(False)
        CType(Me.PicBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Ad_Picture1_7.ResumeLayout(False)
        CType(Me.PicBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Ad_Picture1_6.ResumeLayout(False)
        CType(Me.PicBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Ad_Picture1_5.ResumeLayout(False)
        CType(Me.PicBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Ad_Picture1_4.ResumeLayout(False)
        CType(Me.PicBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Ad_Picture1_3.ResumeLayout(False)
        CType(Me.PicBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Ad_Picture1_2.ResumeLayout(False)
        CType(Me.PicBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Ad_Picture1_1.ResumeLayout(False)
        CType(Me.PicBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Ad_Picture1_0.ResumeLayout(False)
        CType(Me.PicBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV_ADVT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.DGVUnderProc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.DGVCompleted, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
