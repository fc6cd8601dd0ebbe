Partial Class frmImage
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImage))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Pending = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Del = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Assign = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SelfassignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PicturesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VideosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VersionDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CommentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StoryEditorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StoryLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecoverRejectedStoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MerageAssignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AssignmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.assigncheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Assigncol = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.vedio = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.BottomToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.TopToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.RightToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.LeftToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.ContentPanel = New System.Windows.Forms.ToolStripContentPanel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.headerlbl = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton15 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton16 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton17 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton18 = New System.Windows.Forms.ToolStripButton()
        Me.Panelbottombar = New System.Windows.Forms.Panel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Splitertoobar = New System.Windows.Forms.SplitContainer()
        Me.Spliterpicturestools = New System.Windows.Forms.SplitContainer()
        Me.DTPpicturetodate = New System.Windows.Forms.DateTimePicker()
        Me.DTPpicturefromdate = New System.Windows.Forms.DateTimePicker()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.txtdate = New System.Windows.Forms.ToolStripTextBox()
        Me.txttodate = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.Refresh = New System.Windows.Forms.ToolStripButton()
        Me.Browse1 = New System.Windows.Forms.ToolStripButton()
        Me.lblcolumn = New System.Windows.Forms.ToolStripLabel()
        Me.comcolunm = New System.Windows.Forms.ToolStripComboBox()
        Me.Scaner = New System.Windows.Forms.ToolStripButton()
        Me.PullBack = New System.Windows.Forms.ToolStripButton()
        Me.PageAssign = New System.Windows.Forms.ToolStripButton()
        Me.Transfer = New System.Windows.Forms.ToolStripButton()
        Me.tooldelete = New System.Windows.Forms.ToolStripButton()
        Me.today = New System.Windows.Forms.ToolStripButton()
        Me.Release = New System.Windows.Forms.ToolStripButton()
        Me.Save = New System.Windows.Forms.ToolStripButton()
        Me.Report = New System.Windows.Forms.ToolStripButton()
        Me.Browes = New System.Windows.Forms.ToolStripButton()
        Me.txtsearch = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cmddesk = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.cmdcenter = New System.Windows.Forms.ToolStripComboBox()
        Me.cmbsubsource = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.cmdadvsorting = New System.Windows.Forms.ToolStripComboBox()
        Me.Searchpic = New System.Windows.Forms.ToolStripButton()
        Me.btnclearsearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.Splittreeview = New System.Windows.Forms.SplitContainer()
        Me.lefttreeview = New System.Windows.Forms.TreeView()
        Me.SplitPicture = New System.Windows.Forms.SplitContainer()
        Me.DataGridViewPicture = New System.Windows.Forms.DataGridView()
        Me.colassign = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Pictures = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TrackBar2 = New System.Windows.Forms.TrackBar()
        Me.splitPicview = New System.Windows.Forms.SplitContainer()
        Me.Pnl_capchange = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.comfontchange = New System.Windows.Forms.ComboBox()
        Me.Btn_cap_save = New System.Windows.Forms.Button()
        Me.Btn_Ccaption = New System.Windows.Forms.Button()
        Me.btn_history = New System.Windows.Forms.Button()
        Me.txtchangecaption = New System.Windows.Forms.RichTextBox()
        Me.txtpage = New System.Windows.Forms.TextBox()
        Me.lblpage = New System.Windows.Forms.Label()
        Me.txtedition = New System.Windows.Forms.TextBox()
        Me.lbledition = New System.Windows.Forms.Label()
        Me.txtsource1 = New System.Windows.Forms.TextBox()
        Me.lblsource1 = New System.Windows.Forms.Label()
        Me.txtfilesize = New System.Windows.Forms.TextBox()
        Me.lblfilesize = New System.Windows.Forms.Label()
        Me.txtfilename = New System.Windows.Forms.TextBox()
        Me.lblfilename = New System.Windows.Forms.Label()
        Me.txtcountry = New System.Windows.Forms.TextBox()
        Me.txtcaption = New System.Windows.Forms.RichTextBox()
        Me.lblcaption = New System.Windows.Forms.Label()
        Me.txtcity = New System.Windows.Forms.TextBox()
        Me.txtcopyright = New System.Windows.Forms.TextBox()
        Me.txtpublishdate = New System.Windows.Forms.TextBox()
        Me.txtphotographer = New System.Windows.Forms.TextBox()
        Me.txtpersonality = New System.Windows.Forms.TextBox()
        Me.lblcountry = New System.Windows.Forms.Label()
        Me.lblcity = New System.Windows.Forms.Label()
        Me.lblcopyright = New System.Windows.Forms.Label()
        Me.lblpublishdate = New System.Windows.Forms.Label()
        Me.lblphotographer = New System.Windows.Forms.Label()
        Me.lblpersonality = New System.Windows.Forms.Label()
        Me.pbxPreview = New System.Windows.Forms.PictureBox()
        Me.mnuStrip_SGridHeader = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PicturePullbackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMenuPicPullCDNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMenuPullCDOrignal = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMenuPullCDModify = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMenuPhLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecoverRejectStoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMenuworkflow = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menunewfile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SendToOtherCenterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrfocus = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Cut = New System.Windows.Forms.ToolStripMenuItem()
        Me.Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.Paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.Print = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panelbottombar.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Splitertoobar.Panel1.SuspendLayout()
        Me.Splitertoobar.Panel2.SuspendLayout()
        Me.Splitertoobar.SuspendLayout()
        Me.Spliterpicturestools.Panel1.SuspendLayout()
        Me.Spliterpicturestools.Panel2.SuspendLayout()
        Me.Spliterpicturestools.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.Splittreeview.Panel1.SuspendLayout()
        Me.Splittreeview.Panel2.SuspendLayout()
        Me.Splittreeview.SuspendLayout()
        Me.SplitPicture.Panel1.SuspendLayout()
        Me.SplitPicture.Panel2.SuspendLayout()
        Me.SplitPicture.SuspendLayout()
        CType(Me.DataGridViewPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitPicview.Panel1.SuspendLayout()
        Me.splitPicview.Panel2.SuspendLayout()
        Me.splitPicview.SuspendLayout()
        Me.Pnl_capchange.SuspendLayout()
        CType(Me.pbxPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pending
        '
        Me.Pending.HeaderText = "Pending"
        Me.Pending.Name = "Pending"
        Me.Pending.ReadOnly = True
        Me.Pending.Width = 50
        '
        'Del
        '
        Me.Del.HeaderText = "Delete"
        Me.Del.Name = "Del"
        Me.Del.ReadOnly = True
        Me.Del.Width = 50
        '
        'Assign
        '
        Me.Assign.HeaderText = "Assign"
        Me.Assign.Name = "Assign"
        Me.Assign.Width = 50
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelfassignToolStripMenuItem, Me.PicturesToolStripMenuItem, Me.VideosToolStripMenuItem, Me.VersionDetailsToolStripMenuItem, Me.CommentsToolStripMenuItem, Me.StoryEditorToolStripMenuItem, Me.StoryLogToolStripMenuItem, Me.RecoverRejectedStoryToolStripMenuItem, Me.MerageAssignToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(195, 202)
        '
        'SelfassignToolStripMenuItem
        '
        Me.SelfassignToolStripMenuItem.Image = CType(resources.GetObject("SelfassignToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SelfassignToolStripMenuItem.Name = "SelfassignToolStripMenuItem"
        Me.SelfassignToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.SelfassignToolStripMenuItem.Text = "Selfassign"
        '
        'PicturesToolStripMenuItem
        '
        Me.PicturesToolStripMenuItem.Image = CType(resources.GetObject("PicturesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PicturesToolStripMenuItem.Name = "PicturesToolStripMenuItem"
        Me.PicturesToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.PicturesToolStripMenuItem.Text = "Pictures"
        '
        'VideosToolStripMenuItem
        '
        Me.VideosToolStripMenuItem.Image = CType(resources.GetObject("VideosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VideosToolStripMenuItem.Name = "VideosToolStripMenuItem"
        Me.VideosToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.VideosToolStripMenuItem.Text = "Audio/Video"
        '
        'VersionDetailsToolStripMenuItem
        '
        Me.VersionDetailsToolStripMenuItem.Image = CType(resources.GetObject("VersionDetailsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VersionDetailsToolStripMenuItem.Name = "VersionDetailsToolStripMenuItem"
        Me.VersionDetailsToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.VersionDetailsToolStripMenuItem.Text = "Version Details"
        '
        'CommentsToolStripMenuItem
        '
        Me.CommentsToolStripMenuItem.Image = CType(resources.GetObject("CommentsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CommentsToolStripMenuItem.Name = "CommentsToolStripMenuItem"
        Me.CommentsToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.CommentsToolStripMenuItem.Text = "Comments"
        '
        'StoryEditorToolStripMenuItem
        '
        Me.StoryEditorToolStripMenuItem.Image = CType(resources.GetObject("StoryEditorToolStripMenuItem.Image"), System.Drawing.Image)
        Me.StoryEditorToolStripMenuItem.Name = "StoryEditorToolStripMenuItem"
        Me.StoryEditorToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.StoryEditorToolStripMenuItem.Text = "Story Editor"
        '
        'StoryLogToolStripMenuItem
        '
        Me.StoryLogToolStripMenuItem.Name = "StoryLogToolStripMenuItem"
        Me.StoryLogToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.StoryLogToolStripMenuItem.Text = "Story Log"
        '
        'RecoverRejectedStoryToolStripMenuItem
        '
        Me.RecoverRejectedStoryToolStripMenuItem.Name = "RecoverRejectedStoryToolStripMenuItem"
        Me.RecoverRejectedStoryToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.RecoverRejectedStoryToolStripMenuItem.Text = "Recover Rejected Story"
        '
        'MerageAssignToolStripMenuItem
        '
        Me.MerageAssignToolStripMenuItem.Name = "MerageAssignToolStripMenuItem"
        Me.MerageAssignToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.MerageAssignToolStripMenuItem.Text = "Merge Assign"
        '
        'AssignmentToolStripMenuItem
        '
        Me.AssignmentToolStripMenuItem.Name = "AssignmentToolStripMenuItem"
        Me.AssignmentToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AssignmentToolStripMenuItem.Text = "assignment"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 10
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "User's Tip"
        '
        'assigncheck
        '
        Me.assigncheck.HeaderText = "A"
        Me.assigncheck.Name = "assigncheck"
        Me.assigncheck.ReadOnly = True
        Me.assigncheck.Resizable = System.Windows.Forms.DataGridViewTriState.True
        Me.assigncheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.assigncheck.Width = 60
        '
        'Assigncol
        '
        Me.Assigncol.HeaderText = "A"
        Me.Assigncol.Name = "Assigncol"
        Me.Assigncol.ReadOnly = True
        Me.Assigncol.Resizable = System.Windows.Forms.DataGridViewTriState.True
        Me.Assigncol.TrueValue = "Y"
        Me.Assigncol.Width = 20
        '
        'vedio
        '
        Me.vedio.HeaderText = "Media"
        Me.vedio.Name = "vedio"
        Me.vedio.ReadOnly = True
        Me.vedio.Width = 50
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = "Media"
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Width = 50
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(86, 86)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(65, 21)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Assign All"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(15, 86)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(65, 21)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = "Marge All"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'DataGridViewImageColumn2
        '
        Me.DataGridViewImageColumn2.HeaderText = "Media"
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.ReadOnly = True
        Me.DataGridViewImageColumn2.Width = 50
        '
        'BottomToolStripPanel
        '
        Me.BottomToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.BottomToolStripPanel.Name = "BottomToolStripPanel"
        Me.BottomToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.BottomToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.BottomToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'TopToolStripPanel
        '
        Me.TopToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.TopToolStripPanel.Name = "TopToolStripPanel"
        Me.TopToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.TopToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.TopToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'RightToolStripPanel
        '
        Me.RightToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.RightToolStripPanel.Name = "RightToolStripPanel"
        Me.RightToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RightToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.RightToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'LeftToolStripPanel
        '
        Me.LeftToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.LeftToolStripPanel.Name = "LeftToolStripPanel"
        Me.LeftToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.LeftToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.LeftToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'ContentPanel
        '
        Me.ContentPanel.AutoScroll = True
        Me.ContentPanel.Size = New System.Drawing.Size(1294, 722)
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.headerlbl, Me.ToolStripButton9, Me.ToolStripButton10, Me.ToolStripButton11, Me.ToolStripButton12, Me.ToolStripButton13, Me.ToolStripButton15, Me.ToolStripButton16, Me.ToolStripButton17, Me.ToolStripButton18})
        Me.ToolStrip2.Location = New System.Drawing.Point(12, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(1170, 25)
        Me.ToolStrip2.TabIndex = 11
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'headerlbl
        '
        Me.headerlbl.Name = "headerlbl"
        Me.headerlbl.Size = New System.Drawing.Size(0, 22)
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(52, 22)
        Me.ToolStripButton9.Text = "Print"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.Image = CType(resources.GetObject("ToolStripButton10.Image"), System.Drawing.Image)
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(82, 22)
        Me.ToolStripButton10.Text = "Local Save"
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.Image = CType(resources.GetObject("ToolStripButton11.Image"), System.Drawing.Image)
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(66, 22)
        Me.ToolStripButton11.Text = "Backup"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.Image = CType(resources.GetObject("ToolStripButton12.Image"), System.Drawing.Image)
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(71, 22)
        Me.ToolStripButton12.Text = "Newslist"
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.Image = CType(resources.GetObject("ToolStripButton13.Image"), System.Drawing.Image)
        Me.ToolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(89, 22)
        Me.ToolStripButton13.Text = "Send 2 Web"
        '
        'ToolStripButton15
        '
        Me.ToolStripButton15.Image = CType(resources.GetObject("ToolStripButton15.Image"), System.Drawing.Image)
        Me.ToolStripButton15.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton15.Name = "ToolStripButton15"
        Me.ToolStripButton15.Size = New System.Drawing.Size(79, 22)
        Me.ToolStripButton15.Text = "Send 2 TV"
        '
        'ToolStripButton16
        '
        Me.ToolStripButton16.Image = CType(resources.GetObject("ToolStripButton16.Image"), System.Drawing.Image)
        Me.ToolStripButton16.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton16.Name = "ToolStripButton16"
        Me.ToolStripButton16.Size = New System.Drawing.Size(88, 22)
        Me.ToolStripButton16.Text = "Preferences"
        '
        'ToolStripButton17
        '
        Me.ToolStripButton17.Image = CType(resources.GetObject("ToolStripButton17.Image"), System.Drawing.Image)
        Me.ToolStripButton17.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton17.Name = "ToolStripButton17"
        Me.ToolStripButton17.Size = New System.Drawing.Size(92, 22)
        Me.ToolStripButton17.Text = "MIS/Reports"
        '
        'ToolStripButton18
        '
        Me.ToolStripButton18.Image = CType(resources.GetObject("ToolStripButton18.Image"), System.Drawing.Image)
        Me.ToolStripButton18.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton18.Name = "ToolStripButton18"
        Me.ToolStripButton18.Size = New System.Drawing.Size(61, 22)
        Me.ToolStripButton18.Text = "Events"
        '
        'Panelbottombar
        '
        Me.Panelbottombar.BackColor = System.Drawing.Color.White
        Me.Panelbottombar.BackgroundImage = My.Resources.Resources.blue_bg1
        Me.Panelbottombar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panelbottombar.Controls.Add(Me.ProgressBar1)
        Me.Panelbottombar.Controls.Add(Me.PictureBox1)
        Me.Panelbottombar.Controls.Add(Me.Label2)
        Me.Panelbottombar.Controls.Add(Me.Label1)
        Me.Panelbottombar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panelbottombar.Location = New System.Drawing.Point(0, 612)
        Me.Panelbottombar.Name = "Panelbottombar"
        Me.Panelbottombar.Size = New System.Drawing.Size(1269, 34)
        Me.Panelbottombar.TabIndex = 39
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ForeColor = System.Drawing.Color.FromArgb(0, 192, 0)
        Me.ProgressBar1.Location = New System.Drawing.Point(7, 4)
        Me.ProgressBar1.Minimum = 10
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(744, 23)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 3
        Me.ProgressBar1.Value = 50
        Me.ProgressBar1.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources._4clogo
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.Location = New System.Drawing.Point(930, 41)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(90, 20)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        Me.PictureBox1.WaitOnLoad = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(851, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Powered By :-"
        Me.Label2.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(21, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(218, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "® Copyright 2013. welroBex All Right Reserved"
        Me.Label1.Visible = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "index.jpeg")
        Me.ImageList1.Images.SetKeyName(1, "index1.jpeg")
        Me.ImageList1.Images.SetKeyName(2, "story.jpg")
        Me.ImageList1.Images.SetKeyName(3, "camra.jpg")
        Me.ImageList1.Images.SetKeyName(4, "page.jpg")
        Me.ImageList1.Images.SetKeyName(5, "audio.jpg")
        Me.ImageList1.Images.SetKeyName(6, "video.jpg")
        '
        'Splitertoobar
        '
        Me.Splitertoobar.BackColor = System.Drawing.Color.Transparent
        Me.Splitertoobar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Splitertoobar.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.Splitertoobar.Location = New System.Drawing.Point(0, 0)
        Me.Splitertoobar.Margin = New System.Windows.Forms.Padding(0)
        Me.Splitertoobar.MinimumSize = New System.Drawing.Size(0, 30)
        Me.Splitertoobar.Name = "Splitertoobar"
        Me.Splitertoobar.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'Splitertoobar.Panel1
        '
        Me.Splitertoobar.Panel1.Controls.Add(Me.Spliterpicturestools)
        Me.Splitertoobar.Panel1MinSize = 30
        '
        'Splitertoobar.Panel2
        '
        Me.Splitertoobar.Panel2.Controls.Add(Me.Splittreeview)
        Me.Splitertoobar.Size = New System.Drawing.Size(1269, 612)
        Me.Splitertoobar.SplitterDistance = 30
        Me.Splitertoobar.TabIndex = 42
        '
        'Spliterpicturestools
        '
        Me.Spliterpicturestools.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Spliterpicturestools.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Spliterpicturestools.Location = New System.Drawing.Point(0, 0)
        Me.Spliterpicturestools.Name = "Spliterpicturestools"
        '
        'Spliterpicturestools.Panel1
        '
        Me.Spliterpicturestools.Panel1.Controls.Add(Me.DTPpicturetodate)
        Me.Spliterpicturestools.Panel1.Controls.Add(Me.DTPpicturefromdate)
        Me.Spliterpicturestools.Panel1.Controls.Add(Me.ToolStrip1)
        '
        'Spliterpicturestools.Panel2
        '
        Me.Spliterpicturestools.Panel2.Controls.Add(Me.ToolStrip3)
        Me.Spliterpicturestools.Panel2MinSize = 0
        Me.Spliterpicturestools.Size = New System.Drawing.Size(1269, 30)
        Me.Spliterpicturestools.SplitterDistance = 700
        Me.Spliterpicturestools.TabIndex = 11
        '
        'DTPpicturetodate
        '
        Me.DTPpicturetodate.CustomFormat = "yyyy/MM/dd"
        Me.DTPpicturetodate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPpicturetodate.Location = New System.Drawing.Point(95, 3)
        Me.DTPpicturetodate.Name = "DTPpicturetodate"
        Me.DTPpicturetodate.Size = New System.Drawing.Size(80, 20)
        Me.DTPpicturetodate.TabIndex = 21
        '
        'DTPpicturefromdate
        '
        Me.DTPpicturefromdate.CustomFormat = "yyyy/MM/dd"
        Me.DTPpicturefromdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPpicturefromdate.Location = New System.Drawing.Point(11, 3)
        Me.DTPpicturefromdate.Name = "DTPpicturefromdate"
        Me.DTPpicturefromdate.Size = New System.Drawing.Size(80, 20)
        Me.DTPpicturefromdate.TabIndex = 20
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.top_icon_bg
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtdate, Me.txttodate, Me.ToolStripSeparator19, Me.Refresh, Me.Browse1, Me.lblcolumn, Me.comcolunm, Me.Scaner, Me.PullBack, Me.PageAssign, Me.Transfer, Me.tooldelete, Me.today, Me.Release, Me.Save, Me.Report, Me.Browes, Me.txtsearch})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(698, 31)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "Toolpictures"
        '
        'txtdate
        '
        Me.txtdate.Enabled = False
        Me.txtdate.Name = "txtdate"
        Me.txtdate.Size = New System.Drawing.Size(82, 31)
        '
        'txttodate
        '
        Me.txttodate.Enabled = False
        Me.txttodate.Name = "txttodate"
        Me.txttodate.Size = New System.Drawing.Size(82, 31)
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 31)
        '
        'Refresh
        '
        Me.Refresh.BackColor = System.Drawing.Color.Transparent
        Me.Refresh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Refresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Refresh.Image = CType(resources.GetObject("Refresh.Image"), System.Drawing.Image)
        Me.Refresh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Refresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Refresh.Margin = New System.Windows.Forms.Padding(6, 1, 2, 2)
        Me.Refresh.Name = "Refresh"
        Me.Refresh.Size = New System.Drawing.Size(23, 28)
        Me.Refresh.ToolTipText = "Refresh"
        '
        'Browse1
        '
        Me.Browse1.BackColor = System.Drawing.Color.Transparent
        Me.Browse1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Browse1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Browse1.Image = CType(resources.GetObject("Browse1.Image"), System.Drawing.Image)
        Me.Browse1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Browse1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Browse1.Margin = New System.Windows.Forms.Padding(3, 1, 2, 2)
        Me.Browse1.Name = "Browse1"
        Me.Browse1.Size = New System.Drawing.Size(28, 28)
        Me.Browse1.ToolTipText = "Browse Pictures"
        '
        'lblcolumn
        '
        Me.lblcolumn.ActiveLinkColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.lblcolumn.BackColor = System.Drawing.Color.Transparent
        Me.lblcolumn.Name = "lblcolumn"
        Me.lblcolumn.Size = New System.Drawing.Size(30, 28)
        Me.lblcolumn.Text = " Size"
        '
        'comcolunm
        '
        Me.comcolunm.BackColor = System.Drawing.SystemColors.Window
        Me.comcolunm.DropDownWidth = 75
        Me.comcolunm.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.comcolunm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.comcolunm.Items.AddRange(New Object() {"1.0", "1.5", "2.0", "2.5", "3.0", "3.5", "4.0", "4.5", "5.0", "5.5", "6.0", "6.5", "7.0", "7.5", "8.0"})
        Me.comcolunm.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.comcolunm.Name = "comcolunm"
        Me.comcolunm.Size = New System.Drawing.Size(75, 29)
        '
        'Scaner
        '
        Me.Scaner.BackColor = System.Drawing.Color.Transparent
        Me.Scaner.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Scaner.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Scaner.Image = CType(resources.GetObject("Scaner.Image"), System.Drawing.Image)
        Me.Scaner.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Scaner.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Scaner.Margin = New System.Windows.Forms.Padding(3, 1, 2, 2)
        Me.Scaner.Name = "Scaner"
        Me.Scaner.Size = New System.Drawing.Size(28, 28)
        Me.Scaner.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Scaner.ToolTipText = "To Scanner"
        '
        'PullBack
        '
        Me.PullBack.BackColor = System.Drawing.Color.Transparent
        Me.PullBack.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PullBack.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PullBack.Image = CType(resources.GetObject("PullBack.Image"), System.Drawing.Image)
        Me.PullBack.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PullBack.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PullBack.Margin = New System.Windows.Forms.Padding(3, 1, 2, 2)
        Me.PullBack.Name = "PullBack"
        Me.PullBack.Size = New System.Drawing.Size(28, 28)
        Me.PullBack.ToolTipText = "Pull Back Picture"
        '
        'PageAssign
        '
        Me.PageAssign.BackColor = System.Drawing.Color.Transparent
        Me.PageAssign.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PageAssign.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PageAssign.Image = CType(resources.GetObject("PageAssign.Image"), System.Drawing.Image)
        Me.PageAssign.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PageAssign.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PageAssign.Margin = New System.Windows.Forms.Padding(3, 1, 2, 2)
        Me.PageAssign.Name = "PageAssign"
        Me.PageAssign.Size = New System.Drawing.Size(28, 28)
        Me.PageAssign.ToolTipText = "Page Assignment"
        '
        'Transfer
        '
        Me.Transfer.BackColor = System.Drawing.Color.Transparent
        Me.Transfer.BackgroundImage = CType(resources.GetObject("Transfer.BackgroundImage"), System.Drawing.Image)
        Me.Transfer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Transfer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Transfer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Transfer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Transfer.Margin = New System.Windows.Forms.Padding(3, 1, 2, 2)
        Me.Transfer.Name = "Transfer"
        Me.Transfer.Size = New System.Drawing.Size(23, 28)
        Me.Transfer.ToolTipText = "Transfer Picture"
        '
        'tooldelete
        '
        Me.tooldelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tooldelete.Image = CType(resources.GetObject("tooldelete.Image"), System.Drawing.Image)
        Me.tooldelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tooldelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tooldelete.Name = "tooldelete"
        Me.tooldelete.Size = New System.Drawing.Size(26, 28)
        Me.tooldelete.Text = "Delete Photo"
        '
        'today
        '
        Me.today.BackColor = System.Drawing.Color.Transparent
        Me.today.BackgroundImage = CType(resources.GetObject("today.BackgroundImage"), System.Drawing.Image)
        Me.today.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.today.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.today.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.today.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.today.Margin = New System.Windows.Forms.Padding(3, 1, 2, 2)
        Me.today.Name = "today"
        Me.today.Size = New System.Drawing.Size(23, 28)
        Me.today.ToolTipText = "Pull Current Date"
        Me.today.Visible = False
        '
        'Release
        '
        Me.Release.BackColor = System.Drawing.Color.Transparent
        Me.Release.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Release.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Release.Image = CType(resources.GetObject("Release.Image"), System.Drawing.Image)
        Me.Release.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Release.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Release.Margin = New System.Windows.Forms.Padding(3, 1, 2, 2)
        Me.Release.Name = "Release"
        Me.Release.Size = New System.Drawing.Size(28, 28)
        Me.Release.ToolTipText = "Revoke Picture"
        '
        'Save
        '
        Me.Save.BackColor = System.Drawing.Color.Transparent
        Me.Save.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Save.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Save.Image = CType(resources.GetObject("Save.Image"), System.Drawing.Image)
        Me.Save.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Save.Margin = New System.Windows.Forms.Padding(3, 1, 2, 2)
        Me.Save.Name = "Save"
        Me.Save.Size = New System.Drawing.Size(28, 28)
        Me.Save.ToolTipText = "Save "
        '
        'Report
        '
        Me.Report.BackColor = System.Drawing.Color.Transparent
        Me.Report.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Report.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Report.Image = CType(resources.GetObject("Report.Image"), System.Drawing.Image)
        Me.Report.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Report.Margin = New System.Windows.Forms.Padding(3, 1, 2, 2)
        Me.Report.Name = "Report"
        Me.Report.Size = New System.Drawing.Size(23, 28)
        Me.Report.ToolTipText = "Report"
        Me.Report.Visible = False
        '
        'Browes
        '
        Me.Browes.BackColor = System.Drawing.Color.Transparent
        Me.Browes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Browes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Browes.Image = CType(resources.GetObject("Browes.Image"), System.Drawing.Image)
        Me.Browes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Browes.Margin = New System.Windows.Forms.Padding(3, 1, 2, 2)
        Me.Browes.Name = "Browes"
        Me.Browes.Size = New System.Drawing.Size(23, 28)
        Me.Browes.ToolTipText = "Browes"
        Me.Browes.Visible = False
        '
        'txtsearch
        '
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(100, 31)
        Me.txtsearch.Text = "Text Search"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip3.BackgroundImage = My.Resources.Resources.top_icon_bg
        Me.ToolStrip3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.cmddesk, Me.ToolStripLabel2, Me.cmdcenter, Me.cmbsubsource, Me.ToolStripLabel3, Me.cmdadvsorting, Me.Searchpic, Me.btnclearsearch, Me.ToolStripSeparator1, Me.ToolStripButton1})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(563, 31)
        Me.ToolStrip3.TabIndex = 0
        Me.ToolStrip3.Text = "toolspicturesearch"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(37, 28)
        Me.ToolStripLabel1.Text = "Desks"
        '
        'cmddesk
        '
        Me.cmddesk.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.cmddesk.Name = "cmddesk"
        Me.cmddesk.Size = New System.Drawing.Size(75, 31)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(47, 28)
        Me.ToolStripLabel2.Text = "Centers"
        '
        'cmdcenter
        '
        Me.cmdcenter.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.cmdcenter.Items.AddRange(New Object() {"Center", "Agency"})
        Me.cmdcenter.Name = "cmdcenter"
        Me.cmdcenter.Size = New System.Drawing.Size(75, 31)
        '
        'cmbsubsource
        '
        Me.cmbsubsource.DropDownWidth = 75
        Me.cmbsubsource.Name = "cmbsubsource"
        Me.cmbsubsource.Size = New System.Drawing.Size(100, 31)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(45, 28)
        Me.ToolStripLabel3.Text = "Sorting"
        '
        'cmdadvsorting
        '
        Me.cmdadvsorting.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.cmdadvsorting.Name = "cmdadvsorting"
        Me.cmdadvsorting.Size = New System.Drawing.Size(75, 31)
        '
        'Searchpic
        '
        Me.Searchpic.BackColor = System.Drawing.Color.Transparent
        Me.Searchpic.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Searchpic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Searchpic.Image = CType(resources.GetObject("Searchpic.Image"), System.Drawing.Image)
        Me.Searchpic.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Searchpic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Searchpic.Margin = New System.Windows.Forms.Padding(3, 1, 5, 2)
        Me.Searchpic.Name = "Searchpic"
        Me.Searchpic.Size = New System.Drawing.Size(28, 28)
        Me.Searchpic.ToolTipText = "Search"
        '
        'btnclearsearch
        '
        Me.btnclearsearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnclearsearch.Image = CType(resources.GetObject("btnclearsearch.Image"), System.Drawing.Image)
        Me.btnclearsearch.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnclearsearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnclearsearch.Name = "btnclearsearch"
        Me.btnclearsearch.Size = New System.Drawing.Size(28, 28)
        Me.btnclearsearch.Text = "Clear Search"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton1.Text = "Import Bellevan Picture"
        Me.ToolStripButton1.Visible = False
        '
        'Splittreeview
        '
        Me.Splittreeview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Splittreeview.Location = New System.Drawing.Point(0, 0)
        Me.Splittreeview.Margin = New System.Windows.Forms.Padding(0)
        Me.Splittreeview.Name = "Splittreeview"
        '
        'Splittreeview.Panel1
        '
        Me.Splittreeview.Panel1.Controls.Add(Me.lefttreeview)
        Me.Splittreeview.Panel1MinSize = 0
        '
        'Splittreeview.Panel2
        '
        Me.Splittreeview.Panel2.Controls.Add(Me.SplitPicture)
        Me.Splittreeview.Size = New System.Drawing.Size(1269, 578)
        Me.Splittreeview.SplitterDistance = 2
        Me.Splittreeview.TabIndex = 0
        '
        'lefttreeview
        '
        Me.lefttreeview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lefttreeview.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lefttreeview.HotTracking = True
        Me.lefttreeview.LineColor = System.Drawing.Color.White
        Me.lefttreeview.Location = New System.Drawing.Point(0, 0)
        Me.lefttreeview.Name = "lefttreeview"
        Me.lefttreeview.ShowPlusMinus = False
        Me.lefttreeview.ShowRootLines = False
        Me.lefttreeview.Size = New System.Drawing.Size(2, 578)
        Me.lefttreeview.TabIndex = 10
        '
        'SplitPicture
        '
        Me.SplitPicture.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitPicture.Location = New System.Drawing.Point(0, 0)
        Me.SplitPicture.Name = "SplitPicture"
        '
        'SplitPicture.Panel1
        '
        Me.SplitPicture.Panel1.Controls.Add(Me.DataGridViewPicture)
        Me.SplitPicture.Panel1.Controls.Add(Me.Panel2)
        '
        'SplitPicture.Panel2
        '
        Me.SplitPicture.Panel2.Controls.Add(Me.splitPicview)
        Me.SplitPicture.Size = New System.Drawing.Size(1263, 578)
        Me.SplitPicture.SplitterDistance = 740
        Me.SplitPicture.TabIndex = 2
        '
        'DataGridViewPicture
        '
        Me.DataGridViewPicture.AllowUserToAddRows = False
        Me.DataGridViewPicture.BackgroundColor = System.Drawing.Color.SkyBlue
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.True
        Me.DataGridViewPicture.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewPicture.ColumnHeadersHeight = 30
        Me.DataGridViewPicture.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colassign, Me.Pictures})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewPicture.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewPicture.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewPicture.GridColor = System.Drawing.SystemColors.ActiveBorder
        Me.DataGridViewPicture.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewPicture.Name = "DataGridViewPicture"
        Me.DataGridViewPicture.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.True
        Me.DataGridViewPicture.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewPicture.RowHeadersWidth = 4
        Me.DataGridViewPicture.Size = New System.Drawing.Size(740, 548)
        Me.DataGridViewPicture.TabIndex = 3
        '
        'colassign
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.NullValue = False
        Me.colassign.DefaultCellStyle = DataGridViewCellStyle4
        Me.colassign.HeaderText = "A"
        Me.colassign.Name = "colassign"
        Me.colassign.ReadOnly = True
        Me.colassign.Resizable = System.Windows.Forms.DataGridViewTriState.True
        Me.colassign.TrueValue = "True"
        Me.colassign.Width = 21
        '
        'Pictures
        '
        Me.Pictures.HeaderText = "Column1"
        Me.Pictures.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.Pictures.Name = "Pictures"
        Me.Pictures.ReadOnly = True
        Me.Pictures.Resizable = System.Windows.Forms.DataGridViewTriState.True
        Me.Pictures.Width = 50
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.TrackBar2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 548)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(740, 30)
        Me.Panel2.TabIndex = 2
        '
        'TrackBar2
        '
        Me.TrackBar2.BackColor = System.Drawing.Color.CadetBlue
        Me.TrackBar2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TrackBar2.LargeChange = 10
        Me.TrackBar2.Location = New System.Drawing.Point(0, 0)
        Me.TrackBar2.Maximum = 200
        Me.TrackBar2.Minimum = 50
        Me.TrackBar2.Name = "TrackBar2"
        Me.TrackBar2.Size = New System.Drawing.Size(736, 26)
        Me.TrackBar2.TabIndex = 0
        Me.TrackBar2.Value = 50
        '
        'splitPicview
        '
        Me.splitPicview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.splitPicview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitPicview.Location = New System.Drawing.Point(0, 0)
        Me.splitPicview.Name = "splitPicview"
        Me.splitPicview.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitPicview.Panel1
        '
        Me.splitPicview.Panel1.Controls.Add(Me.Pnl_capchange)
        Me.splitPicview.Panel1.Controls.Add(Me.txtchangecaption)
        Me.splitPicview.Panel1.Controls.Add(Me.txtpage)
        Me.splitPicview.Panel1.Controls.Add(Me.lblpage)
        Me.splitPicview.Panel1.Controls.Add(Me.txtedition)
        Me.splitPicview.Panel1.Controls.Add(Me.lbledition)
        Me.splitPicview.Panel1.Controls.Add(Me.txtsource1)
        Me.splitPicview.Panel1.Controls.Add(Me.lblsource1)
        Me.splitPicview.Panel1.Controls.Add(Me.txtfilesize)
        Me.splitPicview.Panel1.Controls.Add(Me.lblfilesize)
        Me.splitPicview.Panel1.Controls.Add(Me.txtfilename)
        Me.splitPicview.Panel1.Controls.Add(Me.lblfilename)
        Me.splitPicview.Panel1.Controls.Add(Me.txtcountry)
        Me.splitPicview.Panel1.Controls.Add(Me.txtcaption)
        Me.splitPicview.Panel1.Controls.Add(Me.lblcaption)
        Me.splitPicview.Panel1.Controls.Add(Me.txtcity)
        Me.splitPicview.Panel1.Controls.Add(Me.txtcopyright)
        Me.splitPicview.Panel1.Controls.Add(Me.txtpublishdate)
        Me.splitPicview.Panel1.Controls.Add(Me.txtphotographer)
        Me.splitPicview.Panel1.Controls.Add(Me.txtpersonality)
        Me.splitPicview.Panel1.Controls.Add(Me.lblcountry)
        Me.splitPicview.Panel1.Controls.Add(Me.lblcity)
        Me.splitPicview.Panel1.Controls.Add(Me.lblcopyright)
        Me.splitPicview.Panel1.Controls.Add(Me.lblpublishdate)
        Me.splitPicview.Panel1.Controls.Add(Me.lblphotographer)
        Me.splitPicview.Panel1.Controls.Add(Me.lblpersonality)
        '
        'splitPicview.Panel2
        '
        Me.splitPicview.Panel2.Controls.Add(Me.pbxPreview)
        Me.splitPicview.Size = New System.Drawing.Size(519, 578)
        Me.splitPicview.SplitterDistance = 303
        Me.splitPicview.TabIndex = 1
        '
        'Pnl_capchange
        '
        Me.Pnl_capchange.BackColor = System.Drawing.Color.DodgerBlue
        Me.Pnl_capchange.Controls.Add(Me.Button1)
        Me.Pnl_capchange.Controls.Add(Me.btncancel)
        Me.Pnl_capchange.Controls.Add(Me.comfontchange)
        Me.Pnl_capchange.Controls.Add(Me.Btn_cap_save)
        Me.Pnl_capchange.Controls.Add(Me.Btn_Ccaption)
        Me.Pnl_capchange.Controls.Add(Me.btn_history)
        Me.Pnl_capchange.Location = New System.Drawing.Point(7, 294)
        Me.Pnl_capchange.Name = "Pnl_capchange"
        Me.Pnl_capchange.Size = New System.Drawing.Size(417, 23)
        Me.Pnl_capchange.TabIndex = 50
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button1.Location = New System.Drawing.Point(235, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(43, 23)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Print"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'btncancel
        '
        Me.btncancel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btncancel.Location = New System.Drawing.Point(350, 1)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(60, 23)
        Me.btncancel.TabIndex = 4
        Me.btncancel.Text = "Cancel"
        Me.btncancel.UseVisualStyleBackColor = False
        Me.btncancel.Visible = False
        '
        'comfontchange
        '
        Me.comfontchange.FormattingEnabled = True
        Me.comfontchange.Items.AddRange(New Object() {"English", "Hindi"})
        Me.comfontchange.Location = New System.Drawing.Point(11, 4)
        Me.comfontchange.Name = "comfontchange"
        Me.comfontchange.Size = New System.Drawing.Size(40, 21)
        Me.comfontchange.TabIndex = 3
        Me.comfontchange.Visible = False
        '
        'Btn_cap_save
        '
        Me.Btn_cap_save.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Btn_cap_save.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_cap_save.Location = New System.Drawing.Point(284, 0)
        Me.Btn_cap_save.Name = "Btn_cap_save"
        Me.Btn_cap_save.Size = New System.Drawing.Size(60, 23)
        Me.Btn_cap_save.TabIndex = 2
        Me.Btn_cap_save.Text = "Save"
        Me.Btn_cap_save.UseVisualStyleBackColor = False
        Me.Btn_cap_save.Visible = False
        '
        'Btn_Ccaption
        '
        Me.Btn_Ccaption.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Btn_Ccaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Ccaption.Location = New System.Drawing.Point(58, 1)
        Me.Btn_Ccaption.Name = "Btn_Ccaption"
        Me.Btn_Ccaption.Size = New System.Drawing.Size(107, 23)
        Me.Btn_Ccaption.TabIndex = 1
        Me.Btn_Ccaption.Text = "Change Caption"
        Me.Btn_Ccaption.UseVisualStyleBackColor = False
        '
        'btn_history
        '
        Me.btn_history.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_history.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_history.Location = New System.Drawing.Point(171, 0)
        Me.btn_history.Name = "btn_history"
        Me.btn_history.Size = New System.Drawing.Size(61, 23)
        Me.btn_history.TabIndex = 0
        Me.btn_history.Text = "History"
        Me.btn_history.UseVisualStyleBackColor = False
        '
        'txtchangecaption
        '
        Me.txtchangecaption.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtchangecaption.Location = New System.Drawing.Point(2, 72)
        Me.txtchangecaption.Name = "txtchangecaption"
        Me.txtchangecaption.ReadOnly = True
        Me.txtchangecaption.Size = New System.Drawing.Size(392, 88)
        Me.txtchangecaption.TabIndex = 49
        Me.txtchangecaption.Text = ""
        Me.txtchangecaption.Visible = False
        '
        'txtpage
        '
        Me.txtpage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtpage.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpage.Location = New System.Drawing.Point(372, 99)
        Me.txtpage.Name = "txtpage"
        Me.txtpage.Size = New System.Drawing.Size(24, 20)
        Me.txtpage.TabIndex = 48
        '
        'lblpage
        '
        Me.lblpage.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblpage.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpage.ForeColor = System.Drawing.SystemColors.Window
        Me.lblpage.Location = New System.Drawing.Point(269, 92)
        Me.lblpage.Name = "lblpage"
        Me.lblpage.Size = New System.Drawing.Size(96, 19)
        Me.lblpage.TabIndex = 47
        Me.lblpage.Text = "Page"
        '
        'txtedition
        '
        Me.txtedition.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtedition.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtedition.Location = New System.Drawing.Point(104, 109)
        Me.txtedition.Name = "txtedition"
        Me.txtedition.Size = New System.Drawing.Size(154, 20)
        Me.txtedition.TabIndex = 46
        '
        'lbledition
        '
        Me.lbledition.BackColor = System.Drawing.Color.DodgerBlue
        Me.lbledition.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbledition.ForeColor = System.Drawing.SystemColors.Window
        Me.lbledition.Location = New System.Drawing.Point(3, 98)
        Me.lbledition.Name = "lbledition"
        Me.lbledition.Size = New System.Drawing.Size(96, 19)
        Me.lbledition.TabIndex = 45
        Me.lbledition.Text = "Edition"
        '
        'txtsource1
        '
        Me.txtsource1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtsource1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsource1.Location = New System.Drawing.Point(369, 78)
        Me.txtsource1.Name = "txtsource1"
        Me.txtsource1.Size = New System.Drawing.Size(29, 20)
        Me.txtsource1.TabIndex = 44
        '
        'lblsource1
        '
        Me.lblsource1.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblsource1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsource1.ForeColor = System.Drawing.SystemColors.Window
        Me.lblsource1.Location = New System.Drawing.Point(269, 73)
        Me.lblsource1.Name = "lblsource1"
        Me.lblsource1.Size = New System.Drawing.Size(96, 19)
        Me.lblsource1.TabIndex = 43
        Me.lblsource1.Text = "Source"
        '
        'txtfilesize
        '
        Me.txtfilesize.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtfilesize.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfilesize.Location = New System.Drawing.Point(104, 78)
        Me.txtfilesize.Name = "txtfilesize"
        Me.txtfilesize.Size = New System.Drawing.Size(156, 20)
        Me.txtfilesize.TabIndex = 42
        '
        'lblfilesize
        '
        Me.lblfilesize.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblfilesize.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfilesize.ForeColor = System.Drawing.SystemColors.Window
        Me.lblfilesize.Location = New System.Drawing.Point(3, 73)
        Me.lblfilesize.Name = "lblfilesize"
        Me.lblfilesize.Size = New System.Drawing.Size(96, 19)
        Me.lblfilesize.TabIndex = 41
        Me.lblfilesize.Text = "File Size"
        '
        'txtfilename
        '
        Me.txtfilename.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtfilename.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfilename.Location = New System.Drawing.Point(6, 142)
        Me.txtfilename.Multiline = True
        Me.txtfilename.Name = "txtfilename"
        Me.txtfilename.Size = New System.Drawing.Size(100, 20)
        Me.txtfilename.TabIndex = 40
        '
        'lblfilename
        '
        Me.lblfilename.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblfilename.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfilename.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lblfilename.Location = New System.Drawing.Point(3, 119)
        Me.lblfilename.Name = "lblfilename"
        Me.lblfilename.Size = New System.Drawing.Size(95, 19)
        Me.lblfilename.TabIndex = 39
        Me.lblfilename.Text = "File Name"
        '
        'txtcountry
        '
        Me.txtcountry.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtcountry.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcountry.Location = New System.Drawing.Point(371, 61)
        Me.txtcountry.Name = "txtcountry"
        Me.txtcountry.ReadOnly = True
        Me.txtcountry.Size = New System.Drawing.Size(62, 20)
        Me.txtcountry.TabIndex = 36
        '
        'txtcaption
        '
        Me.txtcaption.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtcaption.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcaption.Location = New System.Drawing.Point(-42, 187)
        Me.txtcaption.Name = "txtcaption"
        Me.txtcaption.ReadOnly = True
        Me.txtcaption.Size = New System.Drawing.Size(479, 130)
        Me.txtcaption.TabIndex = 38
        Me.txtcaption.Text = ""
        '
        'lblcaption
        '
        Me.lblcaption.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblcaption.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcaption.ForeColor = System.Drawing.SystemColors.Window
        Me.lblcaption.Location = New System.Drawing.Point(-3, 165)
        Me.lblcaption.Name = "lblcaption"
        Me.lblcaption.Size = New System.Drawing.Size(479, 19)
        Me.lblcaption.TabIndex = 37
        Me.lblcaption.Text = "Caption"
        '
        'txtcity
        '
        Me.txtcity.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtcity.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcity.Location = New System.Drawing.Point(104, 53)
        Me.txtcity.Name = "txtcity"
        Me.txtcity.ReadOnly = True
        Me.txtcity.Size = New System.Drawing.Size(158, 20)
        Me.txtcity.TabIndex = 35
        '
        'txtcopyright
        '
        Me.txtcopyright.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtcopyright.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcopyright.Location = New System.Drawing.Point(366, 35)
        Me.txtcopyright.Name = "txtcopyright"
        Me.txtcopyright.ReadOnly = True
        Me.txtcopyright.Size = New System.Drawing.Size(71, 20)
        Me.txtcopyright.TabIndex = 34
        '
        'txtpublishdate
        '
        Me.txtpublishdate.BackColor = System.Drawing.SystemColors.Control
        Me.txtpublishdate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtpublishdate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpublishdate.Location = New System.Drawing.Point(104, 30)
        Me.txtpublishdate.Name = "txtpublishdate"
        Me.txtpublishdate.Size = New System.Drawing.Size(159, 20)
        Me.txtpublishdate.TabIndex = 33
        '
        'txtphotographer
        '
        Me.txtphotographer.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtphotographer.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtphotographer.Location = New System.Drawing.Point(366, 7)
        Me.txtphotographer.Name = "txtphotographer"
        Me.txtphotographer.Size = New System.Drawing.Size(52, 20)
        Me.txtphotographer.TabIndex = 32
        '
        'txtpersonality
        '
        Me.txtpersonality.BackColor = System.Drawing.SystemColors.Control
        Me.txtpersonality.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtpersonality.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpersonality.Location = New System.Drawing.Point(104, 6)
        Me.txtpersonality.Name = "txtpersonality"
        Me.txtpersonality.Size = New System.Drawing.Size(159, 20)
        Me.txtpersonality.TabIndex = 31
        '
        'lblcountry
        '
        Me.lblcountry.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblcountry.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcountry.ForeColor = System.Drawing.SystemColors.Window
        Me.lblcountry.Location = New System.Drawing.Point(269, 54)
        Me.lblcountry.Name = "lblcountry"
        Me.lblcountry.Size = New System.Drawing.Size(96, 19)
        Me.lblcountry.TabIndex = 30
        Me.lblcountry.Text = "Country"
        '
        'lblcity
        '
        Me.lblcity.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblcity.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcity.ForeColor = System.Drawing.SystemColors.Window
        Me.lblcity.Location = New System.Drawing.Point(3, 54)
        Me.lblcity.Name = "lblcity"
        Me.lblcity.Size = New System.Drawing.Size(96, 19)
        Me.lblcity.TabIndex = 29
        Me.lblcity.Text = "City"
        '
        'lblcopyright
        '
        Me.lblcopyright.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblcopyright.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcopyright.ForeColor = System.Drawing.SystemColors.Window
        Me.lblcopyright.Location = New System.Drawing.Point(269, 30)
        Me.lblcopyright.Name = "lblcopyright"
        Me.lblcopyright.Size = New System.Drawing.Size(96, 19)
        Me.lblcopyright.TabIndex = 28
        Me.lblcopyright.Text = "Copyright"
        '
        'lblpublishdate
        '
        Me.lblpublishdate.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblpublishdate.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpublishdate.ForeColor = System.Drawing.SystemColors.Window
        Me.lblpublishdate.Location = New System.Drawing.Point(3, 31)
        Me.lblpublishdate.Name = "lblpublishdate"
        Me.lblpublishdate.Size = New System.Drawing.Size(96, 19)
        Me.lblpublishdate.TabIndex = 27
        Me.lblpublishdate.Text = "Publish Date"
        '
        'lblphotographer
        '
        Me.lblphotographer.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblphotographer.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblphotographer.ForeColor = System.Drawing.SystemColors.Window
        Me.lblphotographer.Location = New System.Drawing.Point(269, 6)
        Me.lblphotographer.Name = "lblphotographer"
        Me.lblphotographer.Size = New System.Drawing.Size(96, 19)
        Me.lblphotographer.TabIndex = 26
        Me.lblphotographer.Text = "Photographer"
        '
        'lblpersonality
        '
        Me.lblpersonality.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblpersonality.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpersonality.ForeColor = System.Drawing.SystemColors.Window
        Me.lblpersonality.Location = New System.Drawing.Point(3, 7)
        Me.lblpersonality.Name = "lblpersonality"
        Me.lblpersonality.Size = New System.Drawing.Size(96, 19)
        Me.lblpersonality.TabIndex = 25
        Me.lblpersonality.Text = "Personality"
        '
        'pbxPreview
        '
        Me.pbxPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbxPreview.Location = New System.Drawing.Point(0, 0)
        Me.pbxPreview.Name = "pbxPreview"
        Me.pbxPreview.Size = New System.Drawing.Size(517, 269)
        Me.pbxPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxPreview.TabIndex = 0
        Me.pbxPreview.TabStop = False
        '
        'mnuStrip_SGridHeader
        '
        Me.mnuStrip_SGridHeader.Name = "mnuStrip_SGridHeader"
        Me.mnuStrip_SGridHeader.Size = New System.Drawing.Size(61, 4)
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PicturePullbackToolStripMenuItem, Me.TSMenuPicPullCDNew, Me.TSMenuPullCDOrignal, Me.TSMenuPullCDModify, Me.TSMenuPhLog, Me.RecoverRejectStoryToolStripMenuItem, Me.TSMenuworkflow, Me.Menunewfile, Me.ToolStripMenuItem1, Me.SendToOtherCenterToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(189, 208)
        '
        'PicturePullbackToolStripMenuItem
        '
        Me.PicturePullbackToolStripMenuItem.Name = "PicturePullbackToolStripMenuItem"
        Me.PicturePullbackToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.PicturePullbackToolStripMenuItem.Text = "Picture Pullback"
        '
        'TSMenuPicPullCDNew
        '
        Me.TSMenuPicPullCDNew.Name = "TSMenuPicPullCDNew"
        Me.TSMenuPicPullCDNew.Size = New System.Drawing.Size(188, 22)
        Me.TSMenuPicPullCDNew.Text = "Pull in Current Date"
        '
        'TSMenuPullCDOrignal
        '
        Me.TSMenuPullCDOrignal.Name = "TSMenuPullCDOrignal"
        Me.TSMenuPullCDOrignal.Size = New System.Drawing.Size(188, 22)
        Me.TSMenuPullCDOrignal.Text = "Pull Orignal Picture"
        '
        'TSMenuPullCDModify
        '
        Me.TSMenuPullCDModify.Name = "TSMenuPullCDModify"
        Me.TSMenuPullCDModify.Size = New System.Drawing.Size(188, 22)
        Me.TSMenuPullCDModify.Text = "Pull Modify Picture"
        '
        'TSMenuPhLog
        '
        Me.TSMenuPhLog.Name = "TSMenuPhLog"
        Me.TSMenuPhLog.Size = New System.Drawing.Size(188, 22)
        Me.TSMenuPhLog.Text = "Photo Log"
        '
        'RecoverRejectStoryToolStripMenuItem
        '
        Me.RecoverRejectStoryToolStripMenuItem.Name = "RecoverRejectStoryToolStripMenuItem"
        Me.RecoverRejectStoryToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.RecoverRejectStoryToolStripMenuItem.Text = "Recover Reject Story"
        Me.RecoverRejectStoryToolStripMenuItem.Visible = False
        '
        'TSMenuworkflow
        '
        Me.TSMenuworkflow.Name = "TSMenuworkflow"
        Me.TSMenuworkflow.Size = New System.Drawing.Size(188, 22)
        Me.TSMenuworkflow.Text = "Send To Workflow"
        '
        'Menunewfile
        '
        Me.Menunewfile.Name = "Menunewfile"
        Me.Menunewfile.Size = New System.Drawing.Size(188, 22)
        Me.Menunewfile.Text = "New Filename"
        Me.Menunewfile.Visible = False
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(185, 6)
        '
        'SendToOtherCenterToolStripMenuItem
        '
        Me.SendToOtherCenterToolStripMenuItem.Name = "SendToOtherCenterToolStripMenuItem"
        Me.SendToOtherCenterToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.SendToOtherCenterToolStripMenuItem.Text = "Send To Other Center"
        '
        'tmrfocus
        '
        Me.tmrfocus.Interval = 8
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Cut, Me.Copy, Me.Paste, Me.Print})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(103, 92)
        '
        'Cut
        '
        Me.Cut.Name = "Cut"
        Me.Cut.Size = New System.Drawing.Size(102, 22)
        Me.Cut.Text = "Cut"
        '
        'Copy
        '
        Me.Copy.Name = "Copy"
        Me.Copy.Size = New System.Drawing.Size(102, 22)
        Me.Copy.Text = "Copy"
        '
        'Paste
        '
        Me.Paste.Name = "Paste"
        Me.Paste.Size = New System.Drawing.Size(102, 22)
        Me.Paste.Text = "Paste"
        '
        'Print
        '
        Me.Print.Name = "Print"
        Me.Print.Size = New System.Drawing.Size(102, 22)
        Me.Print.Text = "Print"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'frmImage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.BackgroundImage = My.Resources.Resources.blue_bg2
        Me.ClientSize = New System.Drawing.Size(1269, 646)
        Me.Controls.Add(Me.Splitertoobar)
        Me.Controls.Add(Me.Panelbottombar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmImage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Image"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panelbottombar.ResumeLayout(False)
        Me.Panelbottombar.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Splitertoobar.Panel1.ResumeLayout(False)
        Me.Splitertoobar.Panel2.ResumeLayout(False)
        Me.Splitertoobar.ResumeLayout(False)
        Me.Spliterpicturestools.Panel1.ResumeLayout(False)
        Me.Spliterpicturestools.Panel1.PerformLayout()
        Me.Spliterpicturestools.Panel2.ResumeLayout(False)
        Me.Spliterpicturestools.Panel2.PerformLayout()
        Me.Spliterpicturestools.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.Splittreeview.Panel1.ResumeLayout(False)
        Me.Splittreeview.Panel2.ResumeLayout(False)
        Me.Splittreeview.ResumeLayout(False)
        Me.SplitPicture.Panel1.ResumeLayout(False)
        Me.SplitPicture.Panel2.ResumeLayout(False)
        Me.SplitPicture.ResumeLayout(False)
        CType(Me.DataGridViewPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitPicview.Panel1.ResumeLayout(False)
        Me.splitPicview.Panel1.PerformLayout()
        Me.splitPicview.Panel2.ResumeLayout(False)
        Me.splitPicview.ResumeLayout(False)
        Me.Pnl_capchange.ResumeLayout(False)
        CType(Me.pbxPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Pending As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Del As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Assign As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SelfassignToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PicturesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VideosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VersionDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StoryEditorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StoryLogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents RecoverRejectedStoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents assigncheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents MerageAssignToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AssignmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Assigncol As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents vedio As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn

    Friend WithEvents BottomToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents TopToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents RightToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents LeftToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents ContentPanel As System.Windows.Forms.ToolStripContentPanel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents headerlbl As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton13 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton15 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton16 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton17 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton18 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panelbottombar As System.Windows.Forms.Panel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Splitertoobar As System.Windows.Forms.SplitContainer
    Friend WithEvents Spliterpicturestools As System.Windows.Forms.SplitContainer
    Friend WithEvents DTPpicturetodate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTPpicturefromdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents txtdate As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents txttodate As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Refresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents Browse1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblcolumn As System.Windows.Forms.ToolStripLabel
    Friend WithEvents comcolunm As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Scaner As System.Windows.Forms.ToolStripButton
    Friend WithEvents PullBack As System.Windows.Forms.ToolStripButton
    Friend WithEvents PageAssign As System.Windows.Forms.ToolStripButton
    Friend WithEvents Transfer As System.Windows.Forms.ToolStripButton
    Friend WithEvents tooldelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents today As System.Windows.Forms.ToolStripButton
    Friend WithEvents Release As System.Windows.Forms.ToolStripButton
    Friend WithEvents Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents Report As System.Windows.Forms.ToolStripButton
    Friend WithEvents Browes As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtsearch As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmddesk As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmdcenter As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents cmbsubsource As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmdadvsorting As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Searchpic As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnclearsearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Splittreeview As System.Windows.Forms.SplitContainer
    Friend WithEvents lefttreeview As System.Windows.Forms.TreeView
    Friend WithEvents SplitPicture As System.Windows.Forms.SplitContainer
    Friend WithEvents DataGridViewPicture As System.Windows.Forms.DataGridView
    Friend WithEvents colassign As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Pictures As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TrackBar2 As System.Windows.Forms.TrackBar
    Friend WithEvents splitPicview As System.Windows.Forms.SplitContainer
    Friend WithEvents Pnl_capchange As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
    Friend WithEvents comfontchange As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_cap_save As System.Windows.Forms.Button
    Friend WithEvents Btn_Ccaption As System.Windows.Forms.Button
    Friend WithEvents btn_history As System.Windows.Forms.Button
    Friend WithEvents txtchangecaption As System.Windows.Forms.RichTextBox
    Friend WithEvents txtpage As System.Windows.Forms.TextBox
    Friend WithEvents lblpage As System.Windows.Forms.Label
    Friend WithEvents txtedition As System.Windows.Forms.TextBox
    Friend WithEvents lbledition As System.Windows.Forms.Label
    Friend WithEvents txtsource1 As System.Windows.Forms.TextBox
    Friend WithEvents lblsource1 As System.Windows.Forms.Label
    Friend WithEvents txtfilesize As System.Windows.Forms.TextBox
    Friend WithEvents lblfilesize As System.Windows.Forms.Label
    Friend WithEvents txtfilename As System.Windows.Forms.TextBox
    Friend WithEvents lblfilename As System.Windows.Forms.Label
    Friend WithEvents txtcountry As System.Windows.Forms.TextBox
    Friend WithEvents txtcaption As System.Windows.Forms.RichTextBox
    Friend WithEvents lblcaption As System.Windows.Forms.Label
    Friend WithEvents txtcity As System.Windows.Forms.TextBox
    Friend WithEvents txtcopyright As System.Windows.Forms.TextBox
    Friend WithEvents txtpublishdate As System.Windows.Forms.TextBox
    Friend WithEvents txtphotographer As System.Windows.Forms.TextBox
    Friend WithEvents txtpersonality As System.Windows.Forms.TextBox
    Friend WithEvents lblcountry As System.Windows.Forms.Label
    Friend WithEvents lblcity As System.Windows.Forms.Label
    Friend WithEvents lblcopyright As System.Windows.Forms.Label
    Friend WithEvents lblpublishdate As System.Windows.Forms.Label
    Friend WithEvents lblphotographer As System.Windows.Forms.Label
    Friend WithEvents lblpersonality As System.Windows.Forms.Label
    Friend WithEvents pbxPreview As System.Windows.Forms.PictureBox
    Friend WithEvents mnuStrip_SGridHeader As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PicturePullbackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuPicPullCDNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuPullCDOrignal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuPullCDModify As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuPhLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecoverRejectStoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuworkflow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menunewfile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SendToOtherCenterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrfocus As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Cut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Paste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Print As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Public WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
End Class
