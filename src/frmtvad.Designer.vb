<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmtvad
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmtvad))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Rundowns")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Channel")
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AlignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RightTool = New System.Windows.Forms.ToolStripMenuItem
        Me.BottomTool = New System.Windows.Forms.ToolStripMenuItem
        Me.StyleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DefaltTool = New System.Windows.Forms.ToolStripMenuItem
        Me.FlatTool = New System.Windows.Forms.ToolStripMenuItem
        Me.SetFontToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.RunOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateRunOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveRunOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.WindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RefreshToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.btrefresh = New System.Windows.Forms.ToolStripButton
        Me.mainspliter = New System.Windows.Forms.SplitContainer
        Me.leftspilter = New System.Windows.Forms.SplitContainer
        Me.lststlot = New System.Windows.Forms.TreeView
        Me.Desktrview = New System.Windows.Forms.TreeView
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbstatus = New System.Windows.Forms.ComboBox
        Me.slotspiter = New System.Windows.Forms.SplitContainer
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.slotpanel = New System.Windows.Forms.Panel
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.slotpanel2 = New System.Windows.Forms.Panel
        Me.Textviewer = New System.Windows.Forms.RichTextBox
        Me.player = New AxWMPLib.AxWindowsMediaPlayer
        Me.toolpanel = New System.Windows.Forms.Panel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblcurrentout = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblcurrent = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblrodown = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblroup = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblstdown = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblstup = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.btnremove = New VistaButtonTest.VistaButton
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox
        Me.btnstart = New VistaButtonTest.VistaButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.btnRefreshstory = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtpto = New System.Windows.Forms.DateTimePicker
        Me.dtpfrom = New System.Windows.Forms.DateTimePicker
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnRefreshRunorder = New System.Windows.Forms.Button
        Me.dtpRunTo = New System.Windows.Forms.DateTimePicker
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpRunFrom = New System.Windows.Forms.DateTimePicker
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.lbldurationcount = New System.Windows.Forms.ToolStripStatusLabel
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.mainspliter.Panel1.SuspendLayout()
        Me.mainspliter.Panel2.SuspendLayout()
        Me.mainspliter.SuspendLayout()
        Me.leftspilter.Panel1.SuspendLayout()
        Me.leftspilter.Panel2.SuspendLayout()
        Me.leftspilter.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.slotspiter.Panel1.SuspendLayout()
        Me.slotspiter.Panel2.SuspendLayout()
        Me.slotspiter.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.slotpanel.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.player, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.toolpanel.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ViewToolStripMenuItem, Me.ToolStripMenuItem1, Me.RunOrderToolStripMenuItem, Me.WindowToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1028, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.NewToolStripMenuItem.Text = "New"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlignToolStripMenuItem, Me.StyleToolStripMenuItem, Me.SetFontToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.ViewToolStripMenuItem.Text = "&View"
        '
        'AlignToolStripMenuItem
        '
        Me.AlignToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RightTool, Me.BottomTool})
        Me.AlignToolStripMenuItem.Name = "AlignToolStripMenuItem"
        Me.AlignToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.AlignToolStripMenuItem.Text = "Align"
        '
        'RightTool
        '
        Me.RightTool.Name = "RightTool"
        Me.RightTool.Size = New System.Drawing.Size(108, 22)
        Me.RightTool.Text = "Right"
        '
        'BottomTool
        '
        Me.BottomTool.Name = "BottomTool"
        Me.BottomTool.Size = New System.Drawing.Size(108, 22)
        Me.BottomTool.Text = "Bottom"
        '
        'StyleToolStripMenuItem
        '
        Me.StyleToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefaltTool, Me.FlatTool})
        Me.StyleToolStripMenuItem.Name = "StyleToolStripMenuItem"
        Me.StyleToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.StyleToolStripMenuItem.Text = "Style"
        '
        'DefaltTool
        '
        Me.DefaltTool.Name = "DefaltTool"
        Me.DefaltTool.Size = New System.Drawing.Size(103, 22)
        Me.DefaltTool.Text = "Defalt"
        '
        'FlatTool
        '
        Me.FlatTool.Name = "FlatTool"
        Me.FlatTool.Size = New System.Drawing.Size(103, 22)
        Me.FlatTool.Text = "Flat"
        '
        'SetFontToolStripMenuItem
        '
        Me.SetFontToolStripMenuItem.Name = "SetFontToolStripMenuItem"
        Me.SetFontToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.SetFontToolStripMenuItem.Text = "Set Font"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(91, 20)
        Me.ToolStripMenuItem1.Text = "&Communication"
        '
        'RunOrderToolStripMenuItem
        '
        Me.RunOrderToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateRunOrderToolStripMenuItem, Me.RemoveRunOrderToolStripMenuItem, Me.ToolStripMenuItem2})
        Me.RunOrderToolStripMenuItem.Name = "RunOrderToolStripMenuItem"
        Me.RunOrderToolStripMenuItem.Size = New System.Drawing.Size(69, 20)
        Me.RunOrderToolStripMenuItem.Text = "Run Order"
        '
        'CreateRunOrderToolStripMenuItem
        '
        Me.CreateRunOrderToolStripMenuItem.Name = "CreateRunOrderToolStripMenuItem"
        Me.CreateRunOrderToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.CreateRunOrderToolStripMenuItem.Text = "Create Run Order"
        '
        'RemoveRunOrderToolStripMenuItem
        '
        Me.RemoveRunOrderToolStripMenuItem.Name = "RemoveRunOrderToolStripMenuItem"
        Me.RemoveRunOrderToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.RemoveRunOrderToolStripMenuItem.Text = "Remove Run Order"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(166, 22)
        Me.ToolStripMenuItem2.Text = "Import Run Order"
        '
        'WindowToolStripMenuItem
        '
        Me.WindowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RefreshToolStripMenuItem})
        Me.WindowToolStripMenuItem.Name = "WindowToolStripMenuItem"
        Me.WindowToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.WindowToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.WindowToolStripMenuItem.Text = "&Window"
        '
        'RefreshToolStripMenuItem
        '
        Me.RefreshToolStripMenuItem.Name = "RefreshToolStripMenuItem"
        Me.RefreshToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.RefreshToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.RefreshToolStripMenuItem.Text = "Refresh"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripButton2, Me.ToolStripSeparator2, Me.ToolStripButton3, Me.ToolStripSeparator3, Me.ToolStripButton4, Me.ToolStripSeparator4, Me.btrefresh})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1028, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        Me.ToolStrip1.Visible = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Text = "ToolStripButton2"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.Text = "ToolStripButton3"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton4.Text = "ToolStripButton4"
        Me.ToolStripButton4.ToolTipText = "Search"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'btrefresh
        '
        Me.btrefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btrefresh.Image = CType(resources.GetObject("btrefresh.Image"), System.Drawing.Image)
        Me.btrefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btrefresh.Name = "btrefresh"
        Me.btrefresh.Size = New System.Drawing.Size(23, 22)
        Me.btrefresh.Text = "ToolStripButton5"
        Me.btrefresh.ToolTipText = "Refresh"
        '
        'mainspliter
        '
        Me.mainspliter.BackColor = System.Drawing.Color.Transparent
        Me.mainspliter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mainspliter.Location = New System.Drawing.Point(0, 24)
        Me.mainspliter.Name = "mainspliter"
        '
        'mainspliter.Panel1
        '
        Me.mainspliter.Panel1.Controls.Add(Me.leftspilter)
        '
        'mainspliter.Panel2
        '
        Me.mainspliter.Panel2.Controls.Add(Me.slotspiter)
        Me.mainspliter.Size = New System.Drawing.Size(1028, 548)
        Me.mainspliter.SplitterDistance = 162
        Me.mainspliter.TabIndex = 2
        '
        'leftspilter
        '
        Me.leftspilter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.leftspilter.Location = New System.Drawing.Point(0, 0)
        Me.leftspilter.Name = "leftspilter"
        Me.leftspilter.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'leftspilter.Panel1
        '
        Me.leftspilter.Panel1.Controls.Add(Me.lststlot)
        '
        'leftspilter.Panel2
        '
        Me.leftspilter.Panel2.Controls.Add(Me.Desktrview)
        Me.leftspilter.Panel2.Controls.Add(Me.Panel1)
        Me.leftspilter.Size = New System.Drawing.Size(162, 548)
        Me.leftspilter.SplitterDistance = 283
        Me.leftspilter.TabIndex = 0
        '
        'lststlot
        '
        Me.lststlot.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.lststlot.CheckBoxes = True
        Me.lststlot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lststlot.Font = New System.Drawing.Font("Segoe Condensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lststlot.Location = New System.Drawing.Point(0, 0)
        Me.lststlot.Name = "lststlot"
        TreeNode1.Name = "Node0"
        TreeNode1.Text = "Rundowns"
        Me.lststlot.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1})
        Me.lststlot.Size = New System.Drawing.Size(162, 283)
        Me.lststlot.TabIndex = 0
        '
        'Desktrview
        '
        Me.Desktrview.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Desktrview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Desktrview.Font = New System.Drawing.Font("Segoe Condensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Desktrview.Location = New System.Drawing.Point(0, 29)
        Me.Desktrview.Name = "Desktrview"
        TreeNode2.Name = "publication"
        TreeNode2.Text = "Channel"
        Me.Desktrview.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode2})
        Me.Desktrview.Size = New System.Drawing.Size(162, 232)
        Me.Desktrview.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.cmbstatus)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(162, 29)
        Me.Panel1.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe Condensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 15)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Select Status"
        '
        'cmbstatus
        '
        Me.cmbstatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbstatus.Font = New System.Drawing.Font("Segoe Condensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbstatus.FormattingEnabled = True
        Me.cmbstatus.Items.AddRange(New Object() {"All", "Approved", "Hold", "For Approval"})
        Me.cmbstatus.Location = New System.Drawing.Point(77, 2)
        Me.cmbstatus.Name = "cmbstatus"
        Me.cmbstatus.Size = New System.Drawing.Size(99, 23)
        Me.cmbstatus.TabIndex = 0
        '
        'slotspiter
        '
        Me.slotspiter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.slotspiter.Location = New System.Drawing.Point(0, 0)
        Me.slotspiter.Name = "slotspiter"
        Me.slotspiter.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'slotspiter.Panel1
        '
        Me.slotspiter.Panel1.Controls.Add(Me.SplitContainer1)
        Me.slotspiter.Panel1MinSize = 30
        '
        'slotspiter.Panel2
        '
        Me.slotspiter.Panel2.Controls.Add(Me.StatusStrip1)
        Me.slotspiter.Size = New System.Drawing.Size(862, 548)
        Me.slotspiter.SplitterDistance = 517
        Me.slotspiter.TabIndex = 0
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.slotpanel)
        Me.SplitContainer1.Panel1.Controls.Add(Me.toolpanel)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel2)
        Me.SplitContainer1.Panel2MinSize = 0
        Me.SplitContainer1.Size = New System.Drawing.Size(862, 517)
        Me.SplitContainer1.SplitterDistance = 857
        Me.SplitContainer1.TabIndex = 0
        '
        'slotpanel
        '
        Me.slotpanel.BackColor = System.Drawing.SystemColors.Control
        Me.slotpanel.Controls.Add(Me.SplitContainer2)
        Me.slotpanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.slotpanel.Location = New System.Drawing.Point(0, 85)
        Me.slotpanel.Name = "slotpanel"
        Me.slotpanel.Size = New System.Drawing.Size(857, 432)
        Me.slotpanel.TabIndex = 1
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.slotpanel2)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.Textviewer)
        Me.SplitContainer2.Panel2.Controls.Add(Me.player)
        Me.SplitContainer2.Panel2MinSize = 5
        Me.SplitContainer2.Size = New System.Drawing.Size(857, 432)
        Me.SplitContainer2.SplitterDistance = 613
        Me.SplitContainer2.TabIndex = 0
        '
        'slotpanel2
        '
        Me.slotpanel2.AutoScroll = True
        Me.slotpanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.slotpanel2.Location = New System.Drawing.Point(0, 0)
        Me.slotpanel2.Name = "slotpanel2"
        Me.slotpanel2.Size = New System.Drawing.Size(613, 432)
        Me.slotpanel2.TabIndex = 0
        '
        'Textviewer
        '
        Me.Textviewer.BackColor = System.Drawing.SystemColors.Window
        Me.Textviewer.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Textviewer.EnableAutoDragDrop = True
        Me.Textviewer.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Textviewer.Location = New System.Drawing.Point(0, 243)
        Me.Textviewer.Name = "Textviewer"
        Me.Textviewer.Size = New System.Drawing.Size(240, 189)
        Me.Textviewer.TabIndex = 1
        Me.Textviewer.Text = ""
        '
        'player
        '
        Me.player.Dock = System.Windows.Forms.DockStyle.Top
        Me.player.Enabled = True
        Me.player.Location = New System.Drawing.Point(0, 0)
        Me.player.Name = "player"
        Me.player.OcxState = CType(resources.GetObject("player.OcxState"), System.Windows.Forms.AxHost.State)
        Me.player.Size = New System.Drawing.Size(240, 236)
        Me.player.TabIndex = 0
        '
        'toolpanel
        '
        Me.toolpanel.BackgroundImage = CType(resources.GetObject("toolpanel.BackgroundImage"), System.Drawing.Image)
        Me.toolpanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.toolpanel.Controls.Add(Me.GroupBox3)
        Me.toolpanel.Controls.Add(Me.GroupBox2)
        Me.toolpanel.Controls.Add(Me.GroupBox1)
        Me.toolpanel.Controls.Add(Me.Panel3)
        Me.toolpanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.toolpanel.Location = New System.Drawing.Point(0, 0)
        Me.toolpanel.Name = "toolpanel"
        Me.toolpanel.Size = New System.Drawing.Size(857, 85)
        Me.toolpanel.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.BackgroundImage = CType(resources.GetObject("GroupBox3.BackgroundImage"), System.Drawing.Image)
        Me.GroupBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox3.Controls.Add(Me.lblcurrentout)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.lblcurrent)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox3.Location = New System.Drawing.Point(507, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(112, 85)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        '
        'lblcurrentout
        '
        Me.lblcurrentout.AutoSize = True
        Me.lblcurrentout.BackColor = System.Drawing.Color.Transparent
        Me.lblcurrentout.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcurrentout.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblcurrentout.Location = New System.Drawing.Point(49, 50)
        Me.lblcurrentout.Name = "lblcurrentout"
        Me.lblcurrentout.Size = New System.Drawing.Size(49, 15)
        Me.lblcurrentout.TabIndex = 3
        Me.lblcurrentout.Text = "00:00:00"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(5, 53)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 15)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Out By"
        '
        'lblcurrent
        '
        Me.lblcurrent.AutoSize = True
        Me.lblcurrent.BackColor = System.Drawing.Color.Transparent
        Me.lblcurrent.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcurrent.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblcurrent.Location = New System.Drawing.Point(49, 21)
        Me.lblcurrent.Name = "lblcurrent"
        Me.lblcurrent.Size = New System.Drawing.Size(49, 15)
        Me.lblcurrent.TabIndex = 1
        Me.lblcurrent.Text = "00:00:00"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(5, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 15)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Current"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.BackgroundImage = CType(resources.GetObject("GroupBox2.BackgroundImage"), System.Drawing.Image)
        Me.GroupBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox2.Controls.Add(Me.lblrodown)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.lblroup)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox2.Location = New System.Drawing.Point(619, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(115, 85)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        '
        'lblrodown
        '
        Me.lblrodown.AutoSize = True
        Me.lblrodown.BackColor = System.Drawing.Color.Transparent
        Me.lblrodown.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrodown.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblrodown.Location = New System.Drawing.Point(61, 50)
        Me.lblrodown.Name = "lblrodown"
        Me.lblrodown.Size = New System.Drawing.Size(49, 15)
        Me.lblrodown.TabIndex = 7
        Me.lblrodown.Text = "00:00:00"
        Me.lblrodown.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(3, 53)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 15)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "RO Down"
        '
        'lblroup
        '
        Me.lblroup.AutoSize = True
        Me.lblroup.BackColor = System.Drawing.Color.Transparent
        Me.lblroup.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblroup.Location = New System.Drawing.Point(61, 21)
        Me.lblroup.Name = "lblroup"
        Me.lblroup.Size = New System.Drawing.Size(49, 15)
        Me.lblroup.TabIndex = 5
        Me.lblroup.Text = "00:00:00"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(4, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 15)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "RO Up"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.BackgroundImage = CType(resources.GetObject("GroupBox1.BackgroundImage"), System.Drawing.Image)
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox1.Controls.Add(Me.lblstdown)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.lblstup)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox1.Location = New System.Drawing.Point(734, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(123, 85)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'lblstdown
        '
        Me.lblstdown.AutoSize = True
        Me.lblstdown.BackColor = System.Drawing.Color.Transparent
        Me.lblstdown.Enabled = False
        Me.lblstdown.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstdown.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblstdown.Location = New System.Drawing.Point(72, 51)
        Me.lblstdown.Name = "lblstdown"
        Me.lblstdown.Size = New System.Drawing.Size(49, 15)
        Me.lblstdown.TabIndex = 7
        Me.lblstdown.Text = "00:00:00"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(2, 51)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(71, 15)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Story Down"
        '
        'lblstup
        '
        Me.lblstup.AutoSize = True
        Me.lblstup.BackColor = System.Drawing.Color.Transparent
        Me.lblstup.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblstup.Location = New System.Drawing.Point(71, 23)
        Me.lblstup.Name = "lblstup"
        Me.lblstup.Size = New System.Drawing.Size(49, 15)
        Me.lblstup.TabIndex = 5
        Me.lblstup.Text = "00:00:00"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(2, 23)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(55, 15)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Story Up"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.GroupBox7)
        Me.Panel3.Controls.Add(Me.GroupBox5)
        Me.Panel3.Controls.Add(Me.GroupBox4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(508, 85)
        Me.Panel3.TabIndex = 3
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.btnremove)
        Me.GroupBox7.Controls.Add(Me.MaskedTextBox1)
        Me.GroupBox7.Controls.Add(Me.btnstart)
        Me.GroupBox7.Controls.Add(Me.Label3)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox7.Location = New System.Drawing.Point(326, 0)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(181, 85)
        Me.GroupBox7.TabIndex = 11
        Me.GroupBox7.TabStop = False
        '
        'btnremove
        '
        Me.btnremove.BackColor = System.Drawing.Color.Transparent
        Me.btnremove.BaseColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.btnremove.ButtonColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.btnremove.ButtonText = "Pause Running Order"
        Me.btnremove.CornerRadius = 2
        Me.btnremove.Font = New System.Drawing.Font("Segoe Condensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnremove.ForeColor = System.Drawing.Color.Black
        Me.btnremove.GlowColor = System.Drawing.SystemColors.ActiveCaption
        Me.btnremove.Location = New System.Drawing.Point(123, 10)
        Me.btnremove.Name = "btnremove"
        Me.btnremove.Size = New System.Drawing.Size(50, 42)
        Me.btnremove.TabIndex = 1
        Me.btnremove.Visible = False
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaskedTextBox1.Location = New System.Drawing.Point(98, 59)
        Me.MaskedTextBox1.Mask = "90:00:00"
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.Size = New System.Drawing.Size(58, 21)
        Me.MaskedTextBox1.TabIndex = 7
        Me.MaskedTextBox1.Visible = False
        '
        'btnstart
        '
        Me.btnstart.BackColor = System.Drawing.Color.Transparent
        Me.btnstart.BaseColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.btnstart.ButtonColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.btnstart.ButtonText = "Ready to Air"
        Me.btnstart.CornerRadius = 2
        Me.btnstart.Font = New System.Drawing.Font("Segoe Condensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnstart.ForeColor = System.Drawing.Color.Black
        Me.btnstart.GlowColor = System.Drawing.SystemColors.ActiveCaption
        Me.btnstart.Location = New System.Drawing.Point(33, 10)
        Me.btnstart.Name = "btnstart"
        Me.btnstart.Size = New System.Drawing.Size(82, 41)
        Me.btnstart.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe Condensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 15)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Plan Duration"
        Me.Label3.Visible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btnRefreshstory)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.dtpto)
        Me.GroupBox5.Controls.Add(Me.dtpfrom)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox5.Location = New System.Drawing.Point(163, 0)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(163, 85)
        Me.GroupBox5.TabIndex = 9
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Story"
        '
        'btnRefreshstory
        '
        Me.btnRefreshstory.Image = CType(resources.GetObject("btnRefreshstory.Image"), System.Drawing.Image)
        Me.btnRefreshstory.Location = New System.Drawing.Point(132, 60)
        Me.btnRefreshstory.Name = "btnRefreshstory"
        Me.btnRefreshstory.Size = New System.Drawing.Size(24, 24)
        Me.btnRefreshstory.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.btnRefreshstory, "Refresh Story")
        Me.btnRefreshstory.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe Condensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(2, 42)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 15)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "To  Date"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe Condensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(2, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 15)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "From Date"
        '
        'dtpto
        '
        Me.dtpto.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.dtpto.CustomFormat = ""
        Me.dtpto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpto.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpto.Location = New System.Drawing.Point(56, 38)
        Me.dtpto.Name = "dtpto"
        Me.dtpto.Size = New System.Drawing.Size(100, 21)
        Me.dtpto.TabIndex = 5
        '
        'dtpfrom
        '
        Me.dtpfrom.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.dtpfrom.CustomFormat = ""
        Me.dtpfrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpfrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpfrom.Location = New System.Drawing.Point(56, 13)
        Me.dtpfrom.Name = "dtpfrom"
        Me.dtpfrom.Size = New System.Drawing.Size(100, 21)
        Me.dtpfrom.TabIndex = 5
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnRefreshRunorder)
        Me.GroupBox4.Controls.Add(Me.dtpRunTo)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.ComboBox1)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.dtpRunFrom)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox4.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(163, 85)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "RunDown"
        '
        'btnRefreshRunorder
        '
        Me.btnRefreshRunorder.Image = CType(resources.GetObject("btnRefreshRunorder.Image"), System.Drawing.Image)
        Me.btnRefreshRunorder.Location = New System.Drawing.Point(133, 60)
        Me.btnRefreshRunorder.Name = "btnRefreshRunorder"
        Me.btnRefreshRunorder.Size = New System.Drawing.Size(24, 24)
        Me.btnRefreshRunorder.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.btnRefreshRunorder, "Refresh Rundown")
        Me.btnRefreshRunorder.UseVisualStyleBackColor = True
        '
        'dtpRunTo
        '
        Me.dtpRunTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpRunTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpRunTo.Location = New System.Drawing.Point(66, 38)
        Me.dtpRunTo.Name = "dtpRunTo"
        Me.dtpRunTo.Size = New System.Drawing.Size(91, 21)
        Me.dtpRunTo.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe Condensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(4, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 15)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "To Date"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe Condensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Source"
        Me.Label1.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"All", "Agency", "Center"})
        Me.ComboBox1.Location = New System.Drawing.Point(54, 0)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(47, 23)
        Me.ComboBox1.TabIndex = 2
        Me.ComboBox1.Text = "All"
        Me.ComboBox1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe Condensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "From Date"
        '
        'dtpRunFrom
        '
        Me.dtpRunFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpRunFrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpRunFrom.Location = New System.Drawing.Point(66, 14)
        Me.dtpRunFrom.Name = "dtpRunFrom"
        Me.dtpRunFrom.Size = New System.Drawing.Size(91, 21)
        Me.dtpRunFrom.TabIndex = 4
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1, 517)
        Me.Panel2.TabIndex = 0
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbldurationcount})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 5)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(862, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lbldurationcount
        '
        Me.lbldurationcount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldurationcount.Name = "lbldurationcount"
        Me.lbldurationcount.Size = New System.Drawing.Size(90, 17)
        Me.lbldurationcount.Text = "Total Duration :"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 600
        '
        'frmtvad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1028, 572)
        Me.Controls.Add(Me.mainspliter)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmtvad"
        Me.Text = "News|Wrap :Run:"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.mainspliter.Panel1.ResumeLayout(False)
        Me.mainspliter.Panel2.ResumeLayout(False)
        Me.mainspliter.ResumeLayout(False)
        Me.leftspilter.Panel1.ResumeLayout(False)
        Me.leftspilter.Panel2.ResumeLayout(False)
        Me.leftspilter.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.slotspiter.Panel1.ResumeLayout(False)
        Me.slotspiter.Panel2.ResumeLayout(False)
        Me.slotspiter.Panel2.PerformLayout()
        Me.slotspiter.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.slotpanel.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.player, System.ComponentModel.ISupportInitialize).EndInit()
        Me.toolpanel.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents mainspliter As System.Windows.Forms.SplitContainer
    Friend WithEvents leftspilter As System.Windows.Forms.SplitContainer
    Friend WithEvents slotspiter As System.Windows.Forms.SplitContainer
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents toolpanel As System.Windows.Forms.Panel
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents slotpanel As System.Windows.Forms.Panel
    Friend WithEvents btrefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpfrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpRunFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents MaskedTextBox1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblcurrentout As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblcurrent As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblrodown As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblroup As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblstdown As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblstup As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lststlot As System.Windows.Forms.TreeView
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents slotpanel2 As System.Windows.Forms.Panel
    Friend WithEvents AlignToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RightTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BottomTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents btnremove As VistaButtonTest.VistaButton
    Friend WithEvents btnstart As VistaButtonTest.VistaButton
    Friend WithEvents StyleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefaltTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FlatTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Textviewer As System.Windows.Forms.RichTextBox
    Friend WithEvents player As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Desktrview As System.Windows.Forms.TreeView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbstatus As System.Windows.Forms.ComboBox
    Friend WithEvents SetFontToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dtpto As System.Windows.Forms.DateTimePicker
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lbldurationcount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunOrderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateRunOrderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveRunOrderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dtpRunTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnRefreshRunorder As System.Windows.Forms.Button
    Friend WithEvents btnRefreshstory As System.Windows.Forms.Button
End Class
