Partial Class editortv
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator()
        Me.sf = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.FindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReplaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.DateTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WordWrapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSDropCap = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusBarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpTopicsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutEditorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdsave = New System.Windows.Forms.ToolStripButton()
        Me.cmdsubmit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Bold = New System.Windows.Forms.ToolStripButton()
        Me.Itelic = New System.Windows.Forms.ToolStripButton()
        Me.Underline = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripSplitButton()
        Me.RightAllignmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CenterAllignmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LeftAllignmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripComboBox1 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.HindiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnglishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HindiUniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSCmbFntSize = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripComboBox2 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.comcolumnsize = New System.Windows.Forms.ToolStripComboBox()
        Me.lbldepth = New System.Windows.Forms.ToolStripLabel()
        Me.txtdepth = New System.Windows.Forms.ToolStripTextBox()
        Me.txtversion = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.btnexpend = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSspellCheck = New System.Windows.Forms.ToolStripButton()
        Me.TSBtnBackup = New System.Windows.Forms.ToolStripButton()
        Me.localSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripbtnRoman = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.Fnd = New System.Windows.Forms.FontDialog()
        Me.sfd = New System.Windows.Forms.SaveFileDialog()
        Me.ofd = New System.Windows.Forms.OpenFileDialog()
        Me.cd = New System.Windows.Forms.ColorDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.tmr_refresh = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.UndoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Cut = New System.Windows.Forms.ToolStripMenuItem()
        Me.Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.Paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgencyEditorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightAlignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LeftAlignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.lblhead = New System.Windows.Forms.Label()
        Me.txttopheading = New System.Windows.Forms.TextBox()
        Me.splitStoryBothLang = New System.Windows.Forms.SplitContainer()
        Me.txtRomanStory = New System.Windows.Forms.RichTextBox()
        Me.txtstory = New System.Windows.Forms.RichTextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.linestool = New System.Windows.Forms.Label()
        Me.wordtool = New System.Windows.Forms.Label()
        Me.chartool = New System.Windows.Forms.Label()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lblexit = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblfind = New System.Windows.Forms.Label()
        Me.txtfind = New System.Windows.Forms.TextBox()
        Me.btfind = New System.Windows.Forms.Button()
        Me.Checkword = New System.Windows.Forms.CheckBox()
        Me.Checkmatch = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lvlfind = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.lblreplace = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnhide = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.RichTextBoxPrintCtrl1 = New RichTextBoxPrintCtrl2.RichTextBoxPrintCtrl.RichTextBoxPrintCtrl()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.InsertCGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateCGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.InsertVideoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteVideoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ColorLegendToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lbl_plandur = New System.Windows.Forms.Label()
        Me.lblhdduration = New System.Windows.Forms.Label()
        Me.lblstduration = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.splitStoryBothLang.Panel1.SuspendLayout()
        Me.splitStoryBothLang.Panel2.SuspendLayout()
        Me.splitStoryBothLang.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.FontToolStripMenuItem, Me.ViewToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1016, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem1, Me.SaveToolStripMenuItem, Me.sf, Me.SaveAsToolStripMenuItem1, Me.ToolStripSeparator3, Me.ExitToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Text = "&File"
        '
        'OpenToolStripMenuItem1
        '
        Me.OpenToolStripMenuItem1.Name = "OpenToolStripMenuItem1"
        Me.OpenToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem1.Text = "&Open..."
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        '
        'sf
        '
        Me.sf.Name = "sf"
        Me.sf.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.sf.Text = "&Save"
        '
        'SaveAsToolStripMenuItem1
        '
        Me.SaveAsToolStripMenuItem1.Name = "SaveAsToolStripMenuItem1"
        Me.SaveAsToolStripMenuItem1.Text = "Save &As..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.ToolStripSeparator4, Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ClearToolStripMenuItem, Me.ToolStripSeparator5, Me.FindToolStripMenuItem, Me.ReplaceToolStripMenuItem, Me.ToolStripSeparator6, Me.SelectAllToolStripMenuItem, Me.DateTimeToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Text = "&Edit"
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.UndoToolStripMenuItem.Text = "&Undo"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Enabled = False
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.Text = "Cu&t"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Enabled = False
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Text = "&Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Text = "&Paste"
        '
        'ClearToolStripMenuItem
        '
        Me.ClearToolStripMenuItem.Name = "ClearToolStripMenuItem"
        Me.ClearToolStripMenuItem.Text = "C&lear"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'FindToolStripMenuItem
        '
        Me.FindToolStripMenuItem.Name = "FindToolStripMenuItem"
        Me.FindToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FindToolStripMenuItem.Text = "&Find..."
        '
        'ReplaceToolStripMenuItem
        '
        Me.ReplaceToolStripMenuItem.Name = "ReplaceToolStripMenuItem"
        Me.ReplaceToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.ReplaceToolStripMenuItem.Text = "&Replace..."
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SelectAllToolStripMenuItem.Text = "Select &All"
        '
        'DateTimeToolStripMenuItem
        '
        Me.DateTimeToolStripMenuItem.Name = "DateTimeToolStripMenuItem"
        Me.DateTimeToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.DateTimeToolStripMenuItem.Text = "Time/&Date"
        '
        'FontToolStripMenuItem
        '
        Me.FontToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WordWrapToolStripMenuItem, Me.FontToolStripMenuItem1, Me.TSDropCap})
        Me.FontToolStripMenuItem.Name = "FontToolStripMenuItem"
        Me.FontToolStripMenuItem.Text = "F&ormat"
        '
        'WordWrapToolStripMenuItem
        '
        Me.WordWrapToolStripMenuItem.Checked = True
        Me.WordWrapToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.WordWrapToolStripMenuItem.Name = "WordWrapToolStripMenuItem"
        Me.WordWrapToolStripMenuItem.Text = "&Word Wrap"
        '
        'FontToolStripMenuItem1
        '
        Me.FontToolStripMenuItem1.Name = "FontToolStripMenuItem1"
        Me.FontToolStripMenuItem1.Text = "&Font..."
        '
        'TSDropCap
        '
        Me.TSDropCap.Name = "TSDropCap"
        Me.TSDropCap.Text = "&Drop Cap"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusBarToolStripMenuItem1})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Text = "&View"
        '
        'StatusBarToolStripMenuItem1
        '
        Me.StatusBarToolStripMenuItem1.Checked = True
        Me.StatusBarToolStripMenuItem1.CheckOnClick = True
        Me.StatusBarToolStripMenuItem1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StatusBarToolStripMenuItem1.Name = "StatusBarToolStripMenuItem1"
        Me.StatusBarToolStripMenuItem1.Text = "&Status Bar"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpTopicsToolStripMenuItem, Me.ToolStripSeparator7, Me.AboutEditorToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'HelpTopicsToolStripMenuItem
        '
        Me.HelpTopicsToolStripMenuItem.Name = "HelpTopicsToolStripMenuItem"
        Me.HelpTopicsToolStripMenuItem.Text = "Help &Topics"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'AboutEditorToolStripMenuItem
        '
        Me.AboutEditorToolStripMenuItem.Name = "AboutEditorToolStripMenuItem"
        Me.AboutEditorToolStripMenuItem.Text = "&About Editor"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdsave, Me.cmdsubmit, Me.ToolStripSeparator1, Me.Bold, Me.Itelic, Me.Underline, Me.ToolStripButton5, Me.ToolStripButton3, Me.ToolStripSeparator2, Me.ToolStripComboBox1, Me.ToolStripSplitButton1, Me.ToolStripSeparator8, Me.TSCmbFntSize, Me.ToolStripComboBox2, Me.ToolStripSeparator9, Me.ToolStripLabel2, Me.comcolumnsize, Me.lbldepth, Me.txtdepth, Me.txtversion, Me.ToolStripSeparator12, Me.ToolStripButton1, Me.btnexpend, Me.ToolStripSeparator13, Me.TSspellCheck, Me.TSBtnBackup, Me.localSave, Me.ToolStripSeparator14, Me.ToolStripbtnRoman, Me.ToolStripPrint, Me.ToolStripSeparator15, Me.ToolStripButton4, Me.ToolStripSeparator16, Me.ToolStripSeparator17, Me.ToolStripLabel1, Me.ToolStripButton2, Me.ToolStripButton7, Me.ToolStripButton8, Me.ToolStripButton9, Me.ToolStripSeparator18, Me.ToolStripSeparator19})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1016, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdsave
        '
        Me.cmdsave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdsave.Name = "cmdsave"
        Me.cmdsave.Text = "Save"
        Me.cmdsave.ToolTipText = "Save Story"
        '
        'cmdsubmit
        '
        Me.cmdsubmit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdsubmit.Name = "cmdsubmit"
        Me.cmdsubmit.Text = "Submit"
        Me.cmdsubmit.ToolTipText = "Submit Story"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'Bold
        '
        Me.Bold.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Bold.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Bold.Name = "Bold"
        Me.Bold.Text = "B"
        Me.Bold.ToolTipText = "Bold"
        '
        'Itelic
        '
        Me.Itelic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Itelic.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Italic)
        Me.Itelic.Name = "Itelic"
        Me.Itelic.Text = "I"
        Me.Itelic.ToolTipText = "Italic"
        '
        'Underline
        '
        Me.Underline.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Underline.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Underline)
        Me.Underline.Name = "Underline"
        Me.Underline.Text = "U"
        Me.Underline.ToolTipText = "Underline"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Text = "Color"
        Me.ToolStripButton5.ToolTipText = "Font Color"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RightAllignmentToolStripMenuItem, Me.CenterAllignmentToolStripMenuItem, Me.LeftAllignmentToolStripMenuItem})
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Text = "Align"
        Me.ToolStripButton3.ToolTipText = "Alignment"
        '
        'RightAllignmentToolStripMenuItem
        '
        Me.RightAllignmentToolStripMenuItem.Name = "RightAllignmentToolStripMenuItem"
        Me.RightAllignmentToolStripMenuItem.Text = "Right Allignment"
        '
        'CenterAllignmentToolStripMenuItem
        '
        Me.CenterAllignmentToolStripMenuItem.Name = "CenterAllignmentToolStripMenuItem"
        Me.CenterAllignmentToolStripMenuItem.Text = "Center Allignment"
        '
        'LeftAllignmentToolStripMenuItem
        '
        Me.LeftAllignmentToolStripMenuItem.Name = "LeftAllignmentToolStripMenuItem"
        Me.LeftAllignmentToolStripMenuItem.Text = "Left Allignment"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ToolStripComboBox1
        '
        Me.ToolStripComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripComboBox1.Items.AddRange(New Object() {"Phonatic", "Remington", "Roman"})
        Me.ToolStripComboBox1.Name = "ToolStripComboBox1"
        Me.ToolStripComboBox1.Size = New System.Drawing.Size(90, 25)
        Me.ToolStripComboBox1.ToolTipText = "Keyboard"
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HindiToolStripMenuItem, Me.EnglishToolStripMenuItem, Me.HindiUniToolStripMenuItem})
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Text = "Language"
        Me.ToolStripSplitButton1.ToolTipText = "Hindi / English"
        '
        'HindiToolStripMenuItem
        '
        Me.HindiToolStripMenuItem.CheckOnClick = True
        Me.HindiToolStripMenuItem.Name = "HindiToolStripMenuItem"
        Me.HindiToolStripMenuItem.Text = "Hindi"
        '
        'EnglishToolStripMenuItem
        '
        Me.EnglishToolStripMenuItem.CheckOnClick = True
        Me.EnglishToolStripMenuItem.Name = "EnglishToolStripMenuItem"
        Me.EnglishToolStripMenuItem.Text = "English"
        '
        'HindiUniToolStripMenuItem
        '
        Me.HindiUniToolStripMenuItem.CheckOnClick = True
        Me.HindiUniToolStripMenuItem.Name = "HindiUniToolStripMenuItem"
        Me.HindiUniToolStripMenuItem.Text = "Hindi Unicode"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'TSCmbFntSize
        '
        Me.TSCmbFntSize.Items.AddRange(New Object() {"Size", "8", "9", "10", "11", "12", "14", "16", "18", "20", "22", "24", "26", "28", "36", "48", "72"})
        Me.TSCmbFntSize.Name = "TSCmbFntSize"
        Me.TSCmbFntSize.Size = New System.Drawing.Size(60, 25)
        Me.TSCmbFntSize.Text = "Size"
        Me.TSCmbFntSize.ToolTipText = "Font Size"
        '
        'ToolStripComboBox2
        '
        Me.ToolStripComboBox2.Items.AddRange(New Object() {"Heading", "Sub Heading", "Intro", "Comment", "CG", "VoiceHover"})
        Me.ToolStripComboBox2.Name = "ToolStripComboBox2"
        Me.ToolStripComboBox2.Size = New System.Drawing.Size(100, 25)
        Me.ToolStripComboBox2.ToolTipText = "Move the selected text to a style box"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Text = "Cols"
        '
        'comcolumnsize
        '
        Me.comcolumnsize.Name = "comcolumnsize"
        Me.comcolumnsize.Size = New System.Drawing.Size(50, 25)
        '
        'lbldepth
        '
        Me.lbldepth.Name = "lbldepth"
        Me.lbldepth.Text = "Depth"
        '
        'txtdepth
        '
        Me.txtdepth.Name = "txtdepth"
        Me.txtdepth.Size = New System.Drawing.Size(40, 25)
        '
        'txtversion
        '
        Me.txtversion.Name = "txtversion"
        Me.txtversion.Size = New System.Drawing.Size(50, 25)
        Me.txtversion.Visible = False
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "Headings"
        Me.ToolStripButton1.ToolTipText = "Show / hide the heading area"
        '
        'btnexpend
        '
        Me.btnexpend.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnexpend.Name = "btnexpend"
        Me.btnexpend.Text = "Collapse"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        '
        'TSspellCheck
        '
        Me.TSspellCheck.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSspellCheck.Name = "TSspellCheck"
        Me.TSspellCheck.Text = "Spell Check"
        '
        'TSBtnBackup
        '
        Me.TSBtnBackup.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSBtnBackup.Name = "TSBtnBackup"
        Me.TSBtnBackup.Text = "Backup"
        '
        'localSave
        '
        Me.localSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.localSave.Name = "localSave"
        Me.localSave.Text = "Personal Save"
        Me.localSave.ToolTipText = "Personal saved stories"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        '
        'ToolStripbtnRoman
        '
        Me.ToolStripbtnRoman.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripbtnRoman.Name = "ToolStripbtnRoman"
        Me.ToolStripbtnRoman.Text = "Roman"
        '
        'ToolStripPrint
        '
        Me.ToolStripPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripPrint.Name = "ToolStripPrint"
        Me.ToolStripPrint.Text = "Print"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Text = "Facebook"
        Me.ToolStripButton4.ToolTipText = "Send To Facebook"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        '
        'ToolStripLabel1, ToolStripButton2 (a bare Click handler), 7, 8, 9: no job of their own; kept hidden
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "Headline"
        Me.ToolStripLabel1.Visible = False
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Visible = False
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Visible = False
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Visible = False
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Visible = False
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Visible = False
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Visible = False
        '
        'ofd
        '
        Me.ofd.FileName = ""
        '
        'Timer1 (periodic backup)
        '
        Me.Timer1.Interval = 300000
        '
        'Timer2 (loads the story once after the form opens)
        '
        Me.Timer2.Interval = 100
        '
        'tmr_refresh
        '
        Me.tmr_refresh.Interval = 100
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutToolStripMenuItem1, Me.CopyToolStripMenuItem1, Me.PasteToolStripMenuItem1, Me.ToolStripSeparator10, Me.UndoToolStripMenuItem1, Me.ClearToolStripMenuItem1, Me.ToolStripSeparator11, Me.SelectAllToolStripMenuItem1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.CutToolStripMenuItem1.Name = "CutToolStripMenuItem1"
        Me.CutToolStripMenuItem1.Text = "Cu&t"
        Me.CopyToolStripMenuItem1.Name = "CopyToolStripMenuItem1"
        Me.CopyToolStripMenuItem1.Text = "&Copy"
        Me.PasteToolStripMenuItem1.Name = "PasteToolStripMenuItem1"
        Me.PasteToolStripMenuItem1.Text = "&Paste"
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.UndoToolStripMenuItem1.Name = "UndoToolStripMenuItem1"
        Me.UndoToolStripMenuItem1.Text = "&Undo"
        Me.ClearToolStripMenuItem1.Name = "ClearToolStripMenuItem1"
        Me.ClearToolStripMenuItem1.Text = "C&lear"
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.SelectAllToolStripMenuItem1.Name = "SelectAllToolStripMenuItem1"
        Me.SelectAllToolStripMenuItem1.Text = "Select &All"
        '
        'ContextMenuStrip2 (txtstory)
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Cut, Me.Copy, Me.Paste, Me.ToolStripMenuItem1, Me.InsertCGToolStripMenuItem, Me.UpdateCGToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.ToolStripMenuItem2, Me.InsertVideoToolStripMenuItem, Me.DeleteVideoToolStripMenuItem, Me.ToolStripMenuItem3, Me.ColorLegendToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.InsertCGToolStripMenuItem.Name = "InsertCGToolStripMenuItem"
        Me.InsertCGToolStripMenuItem.Text = "Insert CG"
        Me.UpdateCGToolStripMenuItem.Name = "UpdateCGToolStripMenuItem"
        Me.UpdateCGToolStripMenuItem.Text = "Update CG"
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Text = "Delete CG"
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.InsertVideoToolStripMenuItem.Name = "InsertVideoToolStripMenuItem"
        Me.InsertVideoToolStripMenuItem.Text = "Insert Video"
        Me.DeleteVideoToolStripMenuItem.Name = "DeleteVideoToolStripMenuItem"
        Me.DeleteVideoToolStripMenuItem.Text = "Delete Video"
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ColorLegendToolStripMenuItem.Name = "ColorLegendToolStripMenuItem"
        Me.ColorLegendToolStripMenuItem.Text = "Color Legend"
        Me.Cut.Name = "Cut"
        Me.Cut.Text = "Cut"
        Me.Copy.Name = "Copy"
        Me.Copy.Text = "Copy"
        Me.Paste.Name = "Paste"
        Me.Paste.Text = "Paste"
        '
        'ContextMenuStrip3 (txtRomanStory)
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintToolStripMenuItem, Me.AgencyEditorToolStripMenuItem, Me.RightAlignToolStripMenuItem, Me.LeftAlignToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Text = "Print"
        Me.AgencyEditorToolStripMenuItem.Name = "AgencyEditorToolStripMenuItem"
        Me.AgencyEditorToolStripMenuItem.Text = "Agency Editor"
        Me.AgencyEditorToolStripMenuItem.Visible = False
        Me.RightAlignToolStripMenuItem.Name = "RightAlignToolStripMenuItem"
        Me.RightAlignToolStripMenuItem.Text = "Right Align"
        Me.LeftAlignToolStripMenuItem.Name = "LeftAlignToolStripMenuItem"
        Me.LeftAlignToolStripMenuItem.Text = "Top Align"
        '
        'SplitContainer1 (top: heading area, bottom: story)
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 49)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer1.Size = New System.Drawing.Size(1016, 593)
        Me.SplitContainer1.SplitterDistance = 70
        Me.SplitContainer1.TabIndex = 2
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.splitStoryBothLang)
        '
        'SplitContainer2 (left: style labels, right: heading boxes)
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Size = New System.Drawing.Size(1016, 70)
        Me.SplitContainer2.SplitterDistance = 120
        Me.SplitContainer2.TabIndex = 0
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblhead)
        Me.SplitContainer2.Panel2.Controls.Add(Me.txttopheading)
        '
        'lblhead
        '
        Me.lblhead.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblhead.Location = New System.Drawing.Point(3, 8)
        Me.lblhead.Name = "lblhead"
        Me.lblhead.Size = New System.Drawing.Size(112, 40)
        Me.lblhead.TabIndex = 0
        Me.lblhead.Text = "Heading"
        '
        'txttopheading
        '
        Me.txttopheading.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txttopheading.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.txttopheading.Location = New System.Drawing.Point(3, 8)
        Me.txttopheading.Name = "txttopheading"
        Me.txttopheading.Multiline = True
        Me.txttopheading.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txttopheading.Size = New System.Drawing.Size(880, 40)
        Me.txttopheading.TabIndex = 0
        Me.txttopheading.Text = ""
        '
        'splitStoryBothLang (left: Roman/English version, collapsed; right: story)
        '
        Me.splitStoryBothLang.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitStoryBothLang.Location = New System.Drawing.Point(0, 0)
        Me.splitStoryBothLang.Name = "splitStoryBothLang"
        Me.splitStoryBothLang.Size = New System.Drawing.Size(1016, 519)
        Me.splitStoryBothLang.SplitterDistance = 400
        Me.splitStoryBothLang.TabIndex = 0
        Me.splitStoryBothLang.Panel1.Controls.Add(Me.txtRomanStory)
        Me.splitStoryBothLang.Panel2.Controls.Add(Me.txtstory)
        Me.splitStoryBothLang.Panel1Collapsed = True
        '
        'txtRomanStory
        '
        Me.txtRomanStory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRomanStory.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.txtRomanStory.Location = New System.Drawing.Point(0, 0)
        Me.txtRomanStory.Name = "txtRomanStory"
        Me.txtRomanStory.ReadOnly = True
        Me.txtRomanStory.Size = New System.Drawing.Size(400, 519)
        Me.txtRomanStory.TabIndex = 0
        Me.txtRomanStory.Text = ""
        '
        'txtstory
        '
        Me.txtstory.AcceptsTab = True
        Me.txtstory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtstory.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.txtstory.HideSelection = False
        Me.txtstory.Location = New System.Drawing.Point(0, 0)
        Me.txtstory.Name = "txtstory"
        Me.txtstory.Size = New System.Drawing.Size(1016, 519)
        Me.txtstory.TabIndex = 0
        Me.txtstory.Text = ""
        '
        'Panel1 (status bar)
        '
        Me.Panel1.Controls.Add(Me.linestool)
        Me.Panel1.Controls.Add(Me.wordtool)
        Me.Panel1.Controls.Add(Me.chartool)
        Me.Panel1.Controls.Add(Me.ToolStripProgressBar1)
        Me.Panel1.Controls.Add(Me.lblexit)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 642)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 24)
        Me.Panel1.TabIndex = 3
        '
        'linestool
        '
        Me.linestool.AutoSize = True
        Me.linestool.Location = New System.Drawing.Point(6, 5)
        Me.linestool.Name = "linestool"
        Me.linestool.Text = "Total Paragraph{0}"
        '
        'wordtool
        '
        Me.wordtool.AutoSize = True
        Me.wordtool.Location = New System.Drawing.Point(160, 5)
        Me.wordtool.Name = "wordtool"
        Me.wordtool.Text = "Words{0}"
        '
        'chartool
        '
        Me.chartool.AutoSize = True
        Me.chartool.Location = New System.Drawing.Point(330, 5)
        Me.chartool.Name = "chartool"
        Me.chartool.Text = "Total Char{0}"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Location = New System.Drawing.Point(760, 4)
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(150, 16)
        Me.ToolStripProgressBar1.Visible = False
        '
        'lblexit
        '
        Me.lblexit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblexit.Location = New System.Drawing.Point(994, 4)
        Me.lblexit.Name = "lblexit"
        Me.lblexit.Size = New System.Drawing.Size(18, 16)
        Me.lblexit.Text = "X"
        Me.lblexit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2 (durations: plan, voice-over, story)
        '
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.lbl_plandur)
        Me.Panel2.Location = New System.Drawing.Point(480, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(500, 24)
        '
        'lbl_plandur
        '
        Me.lbl_plandur.AutoSize = True
        Me.lbl_plandur.Location = New System.Drawing.Point(3, 5)
        Me.lbl_plandur.Name = "lbl_plandur"
        Me.lbl_plandur.Text = ""
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lblhdduration)
        Me.Panel3.Location = New System.Drawing.Point(170, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(160, 24)
        '
        'lblhdduration
        '
        Me.lblhdduration.AutoSize = True
        Me.lblhdduration.Location = New System.Drawing.Point(3, 5)
        Me.lblhdduration.Name = "lblhdduration"
        Me.lblhdduration.Text = ""
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.lblstduration)
        Me.Panel4.Location = New System.Drawing.Point(335, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(160, 24)
        '
        'lblstduration
        '
        Me.lblstduration.AutoSize = True
        Me.lblstduration.Location = New System.Drawing.Point(3, 5)
        Me.lblstduration.Name = "lblstduration"
        Me.lblstduration.Text = ""
        '
        'GroupBox1 (find / replace box)
        '
        Me.GroupBox1.Controls.Add(Me.lblfind)
        Me.GroupBox1.Controls.Add(Me.txtfind)
        Me.GroupBox1.Controls.Add(Me.btfind)
        Me.GroupBox1.Controls.Add(Me.Checkword)
        Me.GroupBox1.Controls.Add(Me.Checkmatch)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.TabControl1)
        Me.GroupBox1.Controls.Add(Me.btnhide)
        Me.GroupBox1.Location = New System.Drawing.Point(560, 120)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(400, 200)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Find"
        '
        'lblfind
        '
        Me.lblfind.AutoSize = True
        Me.lblfind.Location = New System.Drawing.Point(8, 22)
        Me.lblfind.Name = "lblfind"
        Me.lblfind.Text = "Find"
        '
        'txtfind
        '
        Me.txtfind.Location = New System.Drawing.Point(80, 19)
        Me.txtfind.Name = "txtfind"
        Me.txtfind.Size = New System.Drawing.Size(220, 20)
        Me.txtfind.TabIndex = 0
        '
        'btfind
        '
        Me.btfind.Location = New System.Drawing.Point(310, 17)
        Me.btfind.Name = "btfind"
        Me.btfind.Size = New System.Drawing.Size(80, 23)
        Me.btfind.TabIndex = 1
        Me.btfind.Text = "Find"
        '
        'Checkword
        '
        Me.Checkword.AutoSize = True
        Me.Checkword.Location = New System.Drawing.Point(10, 46)
        Me.Checkword.Name = "Checkword"
        Me.Checkword.Text = "Whole word"
        '
        'Checkmatch
        '
        Me.Checkmatch.AutoSize = True
        Me.Checkmatch.Location = New System.Drawing.Point(120, 46)
        Me.Checkmatch.Name = "Checkmatch"
        Me.Checkmatch.Text = "Match"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(210, 46)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Text = "Match case"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(8, 70)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(384, 96)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lvlfind)
        Me.TabPage1.Controls.Add(Me.ComboBox1)
        Me.TabPage1.Controls.Add(Me.lblreplace)
        Me.TabPage1.Controls.Add(Me.ComboBox2)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(376, 70)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Replace"
        '
        'lvlfind
        '
        Me.lvlfind.AutoSize = True
        Me.lvlfind.Location = New System.Drawing.Point(6, 10)
        Me.lvlfind.Name = "lvlfind"
        Me.lvlfind.Text = "Find what"
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(90, 7)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(180, 21)
        Me.ComboBox1.TabIndex = 0
        '
        'lblreplace
        '
        Me.lblreplace.AutoSize = True
        Me.lblreplace.Location = New System.Drawing.Point(6, 40)
        Me.lblreplace.Name = "lblreplace"
        Me.lblreplace.Text = "Replace with"
        '
        'ComboBox2
        '
        Me.ComboBox2.Location = New System.Drawing.Point(90, 37)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(180, 21)
        Me.ComboBox2.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(280, 35)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Replace All"
        '
        'btnhide
        '
        Me.btnhide.Location = New System.Drawing.Point(310, 170)
        Me.btnhide.Name = "btnhide"
        Me.btnhide.Size = New System.Drawing.Size(80, 23)
        Me.btnhide.TabIndex = 3
        Me.btnhide.Text = "Close"
        '
        'TextBox1 (hidden plain-text paste buffer)
        '
        Me.TextBox1.Location = New System.Drawing.Point(0, 0)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(10, 20)
        Me.TextBox1.Visible = False
        '
        'RichTextBoxPrintCtrl1 (hidden print buffer)
        '
        Me.RichTextBoxPrintCtrl1.Location = New System.Drawing.Point(0, 0)
        Me.RichTextBoxPrintCtrl1.Name = "RichTextBoxPrintCtrl1"
        Me.RichTextBoxPrintCtrl1.Size = New System.Drawing.Size(10, 10)
        Me.RichTextBoxPrintCtrl1.Text = ""
        Me.RichTextBoxPrintCtrl1.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        '
        'editortv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 666)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.RichTextBoxPrintCtrl1)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "editortv"
        Me.Text = "Editor"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.splitStoryBothLang.Panel1.ResumeLayout(False)
        Me.splitStoryBothLang.Panel2.ResumeLayout(False)
        Me.splitStoryBothLang.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
