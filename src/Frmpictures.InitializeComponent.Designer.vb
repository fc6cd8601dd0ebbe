Partial Class Frmpictures
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frmpictures))
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.Pic = New System.Windows.Forms.ToolStripButton
        Me.lblcolumn = New System.Windows.Forms.ToolStripLabel
        Me.comcolunm = New System.Windows.Forms.ToolStripComboBox
        Me.Scaner = New System.Windows.Forms.ToolStripButton
        Me.PullBack = New System.Windows.Forms.ToolStripButton
        Me.PageAssign = New System.Windows.Forms.ToolStripButton
        Me.Crop = New System.Windows.Forms.ToolStripButton
        Me.Transfer = New System.Windows.Forms.ToolStripButton
        Me.today = New System.Windows.Forms.ToolStripButton
        Me.Relese = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.Search = New System.Windows.Forms.ToolStripButton
        Me.txtsearch = New System.Windows.Forms.ToolStripComboBox
        Me.Refresh = New System.Windows.Forms.ToolStripButton
        Me.Save = New System.Windows.Forms.ToolStripButton
        Me.Browes = New System.Windows.Forms.ToolStripButton
        Me.Report = New System.Windows.Forms.ToolStripButton
        Me.Close = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.cmddesk = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.cmdcenter = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel
        Me.cmdsorting = New System.Windows.Forms.ToolStripComboBox
        Me.SplitPicture = New System.Windows.Forms.SplitContainer
        Me.DataGridViewPicture = New System.Windows.Forms.DataGridView
        Me.colassign = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Pictures = New System.Windows.Forms.DataGridViewImageColumn
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TrackBar1 = New System.Windows.Forms.TrackBar
        Me.splitPicview = New System.Windows.Forms.SplitContainer
        Me.Grppicpreview = New System.Windows.Forms.GroupBox
        Me.pbxPreview = New System.Windows.Forms.PictureBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.txtcountry = New System.Windows.Forms.TextBox
        Me.txtcity = New System.Windows.Forms.TextBox
        Me.txtcopyright = New System.Windows.Forms.TextBox
        Me.txtpublishdate = New System.Windows.Forms.TextBox
        Me.txtphotographer = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtpersonality = New System.Windows.Forms.TextBox
        Me.cmdversionhistory = New System.Windows.Forms.Button
        Me.Cmdsavecaption = New System.Windows.Forms.Button
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtcaption = New System.Windows.Forms.RichTextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.cmdadvclose = New System.Windows.Forms.Button
        Me.cmdadvreport = New System.Windows.Forms.Button
        Me.Cmdadvsearch = New System.Windows.Forms.Button
        Me.cmdadvrefresh = New System.Windows.Forms.Button
        Me.cmdsave = New System.Windows.Forms.Button
        Me.cmdadvbrowse = New System.Windows.Forms.Button
        Me.cmdadvcenter = New System.Windows.Forms.ComboBox
        Me.DTPfromdate = New System.Windows.Forms.DateTimePicker
        Me.DTPtodate = New System.Windows.Forms.DateTimePicker
        Me.DTPtotime = New System.Windows.Forms.DateTimePicker
        Me.DTPfromtime = New System.Windows.Forms.DateTimePicker
        Me.txtadvsearch = New System.Windows.Forms.RichTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdadvsource = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmdadvsorting = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmdadvdesk = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Grpbox1 = New System.Windows.Forms.GroupBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SplitPicture.Panel1.SuspendLayout()
        Me.SplitPicture.Panel2.SuspendLayout()
        Me.SplitPicture.SuspendLayout()
        CType(Me.DataGridViewPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitPicview.Panel1.SuspendLayout()
        Me.splitPicview.Panel2.SuspendLayout()
        Me.splitPicview.SuspendLayout()
        Me.Grppicpreview.SuspendLayout()
        CType(Me.pbxPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Grpbox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 16)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer5)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitPicture)
        Me.SplitContainer1.Size = New System.Drawing.Size(1010, 707)
        Me.SplitContainer1.SplitterDistance = 30
        Me.SplitContainer1.TabIndex = 0
        '
        'SplitContainer5
        '
        Me.SplitContainer5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer5.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer5.Name = "SplitContainer5"
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.ToolStrip2)
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.ToolStrip1)
        Me.SplitContainer5.Size = New System.Drawing.Size(1010, 30)
        Me.SplitContainer5.SplitterDistance = 570
        Me.SplitContainer5.TabIndex = 5
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip2.BackgroundImage = My.Resources.Resources.top_icon_bg
        Me.ToolStrip2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Pic, Me.lblcolumn, Me.comcolunm, Me.Scaner, Me.PullBack, Me.PageAssign, Me.Crop, Me.Transfer, Me.today, Me.Relese, Me.ToolStripSeparator1, Me.Search, Me.txtsearch, Me.Refresh, Me.Save, Me.Browes, Me.Report, Me.Close})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(568, 28)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip1"
        '
        'Pic
        '
        Me.Pic.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Pic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Pic.Image = CType(resources.GetObject("Pic.Image"), System.Drawing.Image)
        Me.Pic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Pic.Name = "Pic"
        Me.Pic.Size = New System.Drawing.Size(23, 25)
        Me.Pic.Text = "ToolStripButton1"
        '
        'lblcolumn
        '
        Me.lblcolumn.ActiveLinkColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.lblcolumn.BackColor = System.Drawing.Color.Transparent
        Me.lblcolumn.Name = "lblcolumn"
        Me.lblcolumn.Size = New System.Drawing.Size(73, 25)
        Me.lblcolumn.Text = "Colunm Size"
        '
        'comcolunm
        '
        Me.comcolunm.BackColor = System.Drawing.SystemColors.Window
        Me.comcolunm.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.comcolunm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.comcolunm.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.comcolunm.Name = "comcolunm"
        Me.comcolunm.Size = New System.Drawing.Size(121, 26)
        '
        'Scaner
        '
        Me.Scaner.BackColor = System.Drawing.Color.Transparent
        Me.Scaner.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Scaner.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Scaner.Image = CType(resources.GetObject("Scaner.Image"), System.Drawing.Image)
        Me.Scaner.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Scaner.Margin = New System.Windows.Forms.Padding(3, 1, 2, 2)
        Me.Scaner.Name = "Scaner"
        Me.Scaner.Size = New System.Drawing.Size(23, 25)
        Me.Scaner.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Scaner.ToolTipText = "To Scanner"
        '
        'PullBack
        '
        Me.PullBack.BackColor = System.Drawing.Color.Transparent
        Me.PullBack.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PullBack.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PullBack.Image = CType(resources.GetObject("PullBack.Image"), System.Drawing.Image)
        Me.PullBack.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PullBack.Margin = New System.Windows.Forms.Padding(3, 1, 2, 2)
        Me.PullBack.Name = "PullBack"
        Me.PullBack.Size = New System.Drawing.Size(23, 25)
        Me.PullBack.ToolTipText = "Pictures Pull Back"
        '
        'PageAssign
        '
        Me.PageAssign.BackColor = System.Drawing.Color.Transparent
        Me.PageAssign.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PageAssign.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PageAssign.Image = CType(resources.GetObject("PageAssign.Image"), System.Drawing.Image)
        Me.PageAssign.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PageAssign.Margin = New System.Windows.Forms.Padding(3, 1, 2, 2)
        Me.PageAssign.Name = "PageAssign"
        Me.PageAssign.Size = New System.Drawing.Size(23, 25)
        Me.PageAssign.ToolTipText = "Page Assignment"
        '
        'Crop
        '
        Me.Crop.BackColor = System.Drawing.Color.Transparent
        Me.Crop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Crop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Crop.Image = CType(resources.GetObject("Crop.Image"), System.Drawing.Image)
        Me.Crop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Crop.Margin = New System.Windows.Forms.Padding(3, 1, 2, 2)
        Me.Crop.Name = "Crop"
        Me.Crop.Size = New System.Drawing.Size(23, 25)
        Me.Crop.ToolTipText = "Crop Pictures"
        '
        'Transfer
        '
        Me.Transfer.BackColor = System.Drawing.Color.Transparent
        Me.Transfer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Transfer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Transfer.Image = CType(resources.GetObject("Transfer.Image"), System.Drawing.Image)
        Me.Transfer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Transfer.Margin = New System.Windows.Forms.Padding(3, 1, 2, 2)
        Me.Transfer.Name = "Transfer"
        Me.Transfer.Size = New System.Drawing.Size(23, 25)
        Me.Transfer.ToolTipText = "Transfer Pictures"
        '
        'today
        '
        Me.today.BackColor = System.Drawing.Color.Transparent
        Me.today.BackgroundImage = CType(resources.GetObject("today.BackgroundImage"), System.Drawing.Image)
        Me.today.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.today.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.today.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.today.Margin = New System.Windows.Forms.Padding(3, 1, 2, 2)
        Me.today.Name = "today"
        Me.today.Size = New System.Drawing.Size(23, 25)
        Me.today.Text = "13"
        Me.today.ToolTipText = "Pull Current Date"
        '
        'Relese
        '
        Me.Relese.BackColor = System.Drawing.Color.Transparent
        Me.Relese.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Relese.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Relese.Image = CType(resources.GetObject("Relese.Image"), System.Drawing.Image)
        Me.Relese.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Relese.Margin = New System.Windows.Forms.Padding(3, 1, 2, 2)
        Me.Relese.Name = "Relese"
        Me.Relese.Size = New System.Drawing.Size(23, 25)
        Me.Relese.ToolTipText = "Release Pictures"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 28)
        '
        'Search
        '
        Me.Search.BackColor = System.Drawing.Color.Transparent
        Me.Search.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Search.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Search.Image = CType(resources.GetObject("Search.Image"), System.Drawing.Image)
        Me.Search.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Search.Margin = New System.Windows.Forms.Padding(3, 1, 5, 2)
        Me.Search.Name = "Search"
        Me.Search.Size = New System.Drawing.Size(23, 25)
        Me.Search.ToolTipText = "Search"
        '
        'txtsearch
        '
        Me.txtsearch.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.txtsearch.Margin = New System.Windows.Forms.Padding(0, 1, 2, 1)
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(100, 23)
        '
        'Refresh
        '
        Me.Refresh.BackColor = System.Drawing.Color.Transparent
        Me.Refresh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Refresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Refresh.Image = CType(resources.GetObject("Refresh.Image"), System.Drawing.Image)
        Me.Refresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Refresh.Margin = New System.Windows.Forms.Padding(6, 1, 2, 2)
        Me.Refresh.Name = "Refresh"
        Me.Refresh.Size = New System.Drawing.Size(23, 20)
        Me.Refresh.ToolTipText = "Refresh"
        '
        'Save
        '
        Me.Save.BackColor = System.Drawing.Color.Transparent
        Me.Save.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Save.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Save.Image = CType(resources.GetObject("Save.Image"), System.Drawing.Image)
        Me.Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Save.Margin = New System.Windows.Forms.Padding(3, 1, 2, 2)
        Me.Save.Name = "Save"
        Me.Save.Size = New System.Drawing.Size(23, 20)
        Me.Save.ToolTipText = "save "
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
        Me.Browes.Size = New System.Drawing.Size(23, 20)
        Me.Browes.ToolTipText = "Browes"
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
        Me.Report.Size = New System.Drawing.Size(23, 20)
        Me.Report.ToolTipText = "Report"
        '
        'Close
        '
        Me.Close.BackColor = System.Drawing.Color.Transparent
        Me.Close.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Close.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Close.Image = CType(resources.GetObject("Close.Image"), System.Drawing.Image)
        Me.Close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Close.Margin = New System.Windows.Forms.Padding(3, 1, 2, 2)
        Me.Close.Name = "Close"
        Me.Close.Size = New System.Drawing.Size(23, 20)
        Me.Close.ToolTipText = "Close"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.top_icon_bg
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.cmddesk, Me.ToolStripLabel2, Me.cmdcenter, Me.ToolStripLabel3, Me.cmdsorting})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(434, 28)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(37, 25)
        Me.ToolStripLabel1.Text = "Desks"
        '
        'cmddesk
        '
        Me.cmddesk.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.cmddesk.Name = "cmddesk"
        Me.cmddesk.Size = New System.Drawing.Size(90, 28)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(47, 25)
        Me.ToolStripLabel2.Text = "Centers"
        '
        'cmdcenter
        '
        Me.cmdcenter.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.cmdcenter.Name = "cmdcenter"
        Me.cmdcenter.Size = New System.Drawing.Size(90, 28)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(45, 25)
        Me.ToolStripLabel3.Text = "Sorting"
        '
        'cmdsorting
        '
        Me.cmdsorting.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.cmdsorting.Name = "cmdsorting"
        Me.cmdsorting.Size = New System.Drawing.Size(90, 28)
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
        Me.SplitPicture.Panel1.Controls.Add(Me.Panel1)
        '
        'SplitPicture.Panel2
        '
        Me.SplitPicture.Panel2.Controls.Add(Me.splitPicview)
        Me.SplitPicture.Size = New System.Drawing.Size(1010, 673)
        Me.SplitPicture.SplitterDistance = 542
        Me.SplitPicture.TabIndex = 0
        '
        'DataGridViewPicture
        '
        Me.DataGridViewPicture.AllowUserToAddRows = False
        Me.DataGridViewPicture.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridViewPicture.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewPicture.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewPicture.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewPicture.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colassign, Me.Pictures})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewPicture.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewPicture.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewPicture.GridColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.DataGridViewPicture.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewPicture.Name = "DataGridViewPicture"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewPicture.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewPicture.Size = New System.Drawing.Size(542, 643)
        Me.DataGridViewPicture.TabIndex = 3
        '
        'colassign
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.NullValue = False
        Me.colassign.DefaultCellStyle = DataGridViewCellStyle16
        Me.colassign.HeaderText = "A"
        Me.colassign.Name = "colassign"
        Me.colassign.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colassign.TrueValue = "Y"
        Me.colassign.Width = 21
        '
        'Pictures
        '
        Me.Pictures.HeaderText = "Column1"
        Me.Pictures.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.Pictures.Name = "Pictures"
        Me.Pictures.ReadOnly = True
        Me.Pictures.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Pictures.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Pictures.Width = 50
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.TrackBar1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 643)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(542, 30)
        Me.Panel1.TabIndex = 2
        '
        'TrackBar1
        '
        Me.TrackBar1.BackColor = System.Drawing.Color.CadetBlue
        Me.TrackBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TrackBar1.LargeChange = 10
        Me.TrackBar1.Location = New System.Drawing.Point(0, 0)
        Me.TrackBar1.Maximum = 200
        Me.TrackBar1.Minimum = 50
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(538, 26)
        Me.TrackBar1.TabIndex = 0
        Me.TrackBar1.Value = 50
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
        Me.splitPicview.Panel1.Controls.Add(Me.Grppicpreview)
        '
        'splitPicview.Panel2
        '
        Me.splitPicview.Panel2.Controls.Add(Me.GroupBox4)
        Me.splitPicview.Size = New System.Drawing.Size(464, 673)
        Me.splitPicview.SplitterDistance = 393
        Me.splitPicview.TabIndex = 1
        '
        'Grppicpreview
        '
        Me.Grppicpreview.Controls.Add(Me.pbxPreview)
        Me.Grppicpreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grppicpreview.Location = New System.Drawing.Point(0, 0)
        Me.Grppicpreview.Name = "Grppicpreview"
        Me.Grppicpreview.Size = New System.Drawing.Size(462, 391)
        Me.Grppicpreview.TabIndex = 0
        Me.Grppicpreview.TabStop = False
        Me.Grppicpreview.Text = "Picture Preview"
        '
        'pbxPreview
        '
        Me.pbxPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbxPreview.Location = New System.Drawing.Point(3, 16)
        Me.pbxPreview.Name = "pbxPreview"
        Me.pbxPreview.Size = New System.Drawing.Size(456, 372)
        Me.pbxPreview.TabIndex = 0
        Me.pbxPreview.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TabControl1)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(462, 274)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 16)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(456, 255)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(448, 229)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Picture Details"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox6.Controls.Add(Me.txtcountry)
        Me.GroupBox6.Controls.Add(Me.txtcity)
        Me.GroupBox6.Controls.Add(Me.txtcopyright)
        Me.GroupBox6.Controls.Add(Me.txtpublishdate)
        Me.GroupBox6.Controls.Add(Me.txtphotographer)
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Controls.Add(Me.Label14)
        Me.GroupBox6.Controls.Add(Me.Label17)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.Label19)
        Me.GroupBox6.Controls.Add(Me.txtpersonality)
        Me.GroupBox6.Controls.Add(Me.cmdversionhistory)
        Me.GroupBox6.Controls.Add(Me.Cmdsavecaption)
        Me.GroupBox6.Controls.Add(Me.Label20)
        Me.GroupBox6.Controls.Add(Me.txtcaption)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox6.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(442, 223)
        Me.GroupBox6.TabIndex = 7
        Me.GroupBox6.TabStop = False
        '
        'txtcountry
        '
        Me.txtcountry.Location = New System.Drawing.Point(303, 166)
        Me.txtcountry.Name = "txtcountry"
        Me.txtcountry.Size = New System.Drawing.Size(96, 20)
        Me.txtcountry.TabIndex = 8
        '
        'txtcity
        '
        Me.txtcity.Location = New System.Drawing.Point(303, 139)
        Me.txtcity.Name = "txtcity"
        Me.txtcity.Size = New System.Drawing.Size(96, 20)
        Me.txtcity.TabIndex = 7
        '
        'txtcopyright
        '
        Me.txtcopyright.Location = New System.Drawing.Point(303, 113)
        Me.txtcopyright.Name = "txtcopyright"
        Me.txtcopyright.Size = New System.Drawing.Size(96, 20)
        Me.txtcopyright.TabIndex = 6
        '
        'txtpublishdate
        '
        Me.txtpublishdate.Location = New System.Drawing.Point(303, 87)
        Me.txtpublishdate.Name = "txtpublishdate"
        Me.txtpublishdate.Size = New System.Drawing.Size(96, 20)
        Me.txtpublishdate.TabIndex = 5
        '
        'txtphotographer
        '
        Me.txtphotographer.Location = New System.Drawing.Point(303, 61)
        Me.txtphotographer.Name = "txtphotographer"
        Me.txtphotographer.Size = New System.Drawing.Size(96, 20)
        Me.txtphotographer.TabIndex = 4
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(214, 169)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(50, 13)
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "Country"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(214, 142)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(28, 13)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "City"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(214, 116)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(60, 13)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "Copyright"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(214, 90)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(75, 13)
        Me.Label17.TabIndex = 7
        Me.Label17.Text = "PublishDate"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(214, 64)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(83, 13)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "Photographer"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(214, 38)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(69, 13)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "Personality"
        '
        'txtpersonality
        '
        Me.txtpersonality.Location = New System.Drawing.Point(303, 37)
        Me.txtpersonality.Name = "txtpersonality"
        Me.txtpersonality.Size = New System.Drawing.Size(96, 20)
        Me.txtpersonality.TabIndex = 3
        '
        'cmdversionhistory
        '
        Me.cmdversionhistory.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdversionhistory.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmdversionhistory.Location = New System.Drawing.Point(108, 185)
        Me.cmdversionhistory.Name = "cmdversionhistory"
        Me.cmdversionhistory.Size = New System.Drawing.Size(96, 24)
        Me.cmdversionhistory.TabIndex = 2
        Me.cmdversionhistory.Text = "Version History"
        Me.cmdversionhistory.UseVisualStyleBackColor = True
        '
        'Cmdsavecaption
        '
        Me.Cmdsavecaption.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cmdsavecaption.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Cmdsavecaption.Location = New System.Drawing.Point(6, 185)
        Me.Cmdsavecaption.Name = "Cmdsavecaption"
        Me.Cmdsavecaption.Size = New System.Drawing.Size(96, 24)
        Me.Cmdsavecaption.TabIndex = 1
        Me.Cmdsavecaption.Text = "Save Caption"
        Me.Cmdsavecaption.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(6, 19)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(50, 13)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "Caption"
        '
        'txtcaption
        '
        Me.txtcaption.Location = New System.Drawing.Point(6, 35)
        Me.txtcaption.Name = "txtcaption"
        Me.txtcaption.Size = New System.Drawing.Size(198, 147)
        Me.txtcaption.TabIndex = 0
        Me.txtcaption.Text = ""
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(420, 229)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Search Parameters"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox5.Controls.Add(Me.cmdadvclose)
        Me.GroupBox5.Controls.Add(Me.cmdadvreport)
        Me.GroupBox5.Controls.Add(Me.Cmdadvsearch)
        Me.GroupBox5.Controls.Add(Me.cmdadvrefresh)
        Me.GroupBox5.Controls.Add(Me.cmdsave)
        Me.GroupBox5.Controls.Add(Me.cmdadvbrowse)
        Me.GroupBox5.Controls.Add(Me.cmdadvcenter)
        Me.GroupBox5.Controls.Add(Me.DTPfromdate)
        Me.GroupBox5.Controls.Add(Me.DTPtodate)
        Me.GroupBox5.Controls.Add(Me.DTPtotime)
        Me.GroupBox5.Controls.Add(Me.DTPfromtime)
        Me.GroupBox5.Controls.Add(Me.txtadvsearch)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.cmdadvsource)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.cmdadvsorting)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.cmdadvdesk)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox5.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(414, 223)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        '
        'cmdadvclose
        '
        Me.cmdadvclose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdadvclose.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmdadvclose.Location = New System.Drawing.Point(342, 187)
        Me.cmdadvclose.Name = "cmdadvclose"
        Me.cmdadvclose.Size = New System.Drawing.Size(60, 22)
        Me.cmdadvclose.TabIndex = 26
        Me.cmdadvclose.Text = "Close"
        Me.cmdadvclose.UseVisualStyleBackColor = True
        '
        'cmdadvreport
        '
        Me.cmdadvreport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdadvreport.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmdadvreport.Location = New System.Drawing.Point(276, 187)
        Me.cmdadvreport.Name = "cmdadvreport"
        Me.cmdadvreport.Size = New System.Drawing.Size(60, 22)
        Me.cmdadvreport.TabIndex = 25
        Me.cmdadvreport.Text = "Report"
        Me.cmdadvreport.UseVisualStyleBackColor = True
        '
        'Cmdadvsearch
        '
        Me.Cmdadvsearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cmdadvsearch.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Cmdadvsearch.Location = New System.Drawing.Point(10, 187)
        Me.Cmdadvsearch.Name = "Cmdadvsearch"
        Me.Cmdadvsearch.Size = New System.Drawing.Size(60, 22)
        Me.Cmdadvsearch.TabIndex = 21
        Me.Cmdadvsearch.Text = "Search"
        Me.Cmdadvsearch.UseVisualStyleBackColor = True
        '
        'cmdadvrefresh
        '
        Me.cmdadvrefresh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdadvrefresh.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmdadvrefresh.Location = New System.Drawing.Point(79, 187)
        Me.cmdadvrefresh.Name = "cmdadvrefresh"
        Me.cmdadvrefresh.Size = New System.Drawing.Size(60, 22)
        Me.cmdadvrefresh.TabIndex = 22
        Me.cmdadvrefresh.Text = "Refresh"
        Me.cmdadvrefresh.UseVisualStyleBackColor = True
        '
        'cmdsave
        '
        Me.cmdsave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdsave.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmdsave.Location = New System.Drawing.Point(144, 187)
        Me.cmdsave.Name = "cmdsave"
        Me.cmdsave.Size = New System.Drawing.Size(60, 22)
        Me.cmdsave.TabIndex = 23
        Me.cmdsave.Text = "Save"
        Me.cmdsave.UseVisualStyleBackColor = True
        '
        'cmdadvbrowse
        '
        Me.cmdadvbrowse.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdadvbrowse.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmdadvbrowse.Location = New System.Drawing.Point(212, 187)
        Me.cmdadvbrowse.Name = "cmdadvbrowse"
        Me.cmdadvbrowse.Size = New System.Drawing.Size(60, 22)
        Me.cmdadvbrowse.TabIndex = 24
        Me.cmdadvbrowse.Text = "Browse"
        Me.cmdadvbrowse.UseVisualStyleBackColor = True
        '
        'cmdadvcenter
        '
        Me.cmdadvcenter.FormattingEnabled = True
        Me.cmdadvcenter.Location = New System.Drawing.Point(275, 17)
        Me.cmdadvcenter.Name = "cmdadvcenter"
        Me.cmdadvcenter.Size = New System.Drawing.Size(118, 21)
        Me.cmdadvcenter.TabIndex = 13
        '
        'DTPfromdate
        '
        Me.DTPfromdate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTPfromdate.Location = New System.Drawing.Point(89, 77)
        Me.DTPfromdate.Name = "DTPfromdate"
        Me.DTPfromdate.Size = New System.Drawing.Size(120, 20)
        Me.DTPfromdate.TabIndex = 16
        '
        'DTPtodate
        '
        Me.DTPtodate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTPtodate.Location = New System.Drawing.Point(275, 77)
        Me.DTPtodate.Name = "DTPtodate"
        Me.DTPtodate.Size = New System.Drawing.Size(118, 20)
        Me.DTPtodate.TabIndex = 17
        '
        'DTPtotime
        '
        Me.DTPtotime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTPtotime.Location = New System.Drawing.Point(275, 103)
        Me.DTPtotime.Name = "DTPtotime"
        Me.DTPtotime.ShowUpDown = True
        Me.DTPtotime.Size = New System.Drawing.Size(118, 20)
        Me.DTPtotime.TabIndex = 19
        Me.DTPtotime.Value = New Date(2009, 11, 10, 4, 0, 0, 0)
        '
        'DTPfromtime
        '
        Me.DTPfromtime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTPfromtime.Location = New System.Drawing.Point(89, 103)
        Me.DTPfromtime.Name = "DTPfromtime"
        Me.DTPfromtime.ShowUpDown = True
        Me.DTPfromtime.Size = New System.Drawing.Size(120, 20)
        Me.DTPfromtime.TabIndex = 18
        Me.DTPfromtime.Value = New Date(2009, 11, 15, 4, 0, 0, 0)
        '
        'txtadvsearch
        '
        Me.txtadvsearch.Location = New System.Drawing.Point(10, 147)
        Me.txtadvsearch.Name = "txtadvsearch"
        Me.txtadvsearch.Size = New System.Drawing.Size(383, 34)
        Me.txtadvsearch.TabIndex = 20
        Me.txtadvsearch.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 131)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Search:-"
        '
        'cmdadvsource
        '
        Me.cmdadvsource.FormattingEnabled = True
        Me.cmdadvsource.Location = New System.Drawing.Point(275, 48)
        Me.cmdadvsource.Name = "cmdadvsource"
        Me.cmdadvsource.Size = New System.Drawing.Size(118, 21)
        Me.cmdadvsource.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(219, 51)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Source"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(219, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Centers"
        '
        'cmdadvsorting
        '
        Me.cmdadvsorting.FormattingEnabled = True
        Me.cmdadvsorting.Location = New System.Drawing.Point(89, 50)
        Me.cmdadvsorting.Name = "cmdadvsorting"
        Me.cmdadvsorting.Size = New System.Drawing.Size(120, 21)
        Me.cmdadvsorting.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Sorting"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(20, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Desks"
        '
        'cmdadvdesk
        '
        Me.cmdadvdesk.FormattingEnabled = True
        Me.cmdadvdesk.Location = New System.Drawing.Point(89, 19)
        Me.cmdadvdesk.Name = "cmdadvdesk"
        Me.cmdadvdesk.Size = New System.Drawing.Size(120, 21)
        Me.cmdadvdesk.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(219, 81)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "To Date"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(20, 81)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "From Date"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(219, 106)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 13)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "To Time"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(20, 106)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(69, 13)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "From Time "
        '
        'Grpbox1
        '
        Me.Grpbox1.Controls.Add(Me.SplitContainer1)
        Me.Grpbox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grpbox1.Location = New System.Drawing.Point(0, 0)
        Me.Grpbox1.Name = "Grpbox1"
        Me.Grpbox1.Size = New System.Drawing.Size(1016, 726)
        Me.Grpbox1.TabIndex = 0
        Me.Grpbox1.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Frmpictures
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1016, 726)
        Me.Controls.Add(Me.Grpbox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Frmpictures"
        Me.Text = "Photo Manager"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel1.PerformLayout()
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        Me.SplitContainer5.Panel2.PerformLayout()
        Me.SplitContainer5.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.SplitPicture.Panel1.ResumeLayout(False)
        Me.SplitPicture.Panel2.ResumeLayout(False)
        Me.SplitPicture.ResumeLayout(False)
        CType(Me.DataGridViewPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitPicview.Panel1.ResumeLayout(False)
        Me.splitPicview.Panel2.ResumeLayout(False)
        Me.splitPicview.ResumeLayout(False)
        Me.Grppicpreview.ResumeLayout(False)
        CType(Me.pbxPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.Grpbox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
