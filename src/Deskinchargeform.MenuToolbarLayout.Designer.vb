Partial Class Deskinchargeform
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Deskinchargeform))
        Me.ImageList1.Images.SetKeyName(3, "camra.jpg")
        Me.ImageList1.Images.SetKeyName(4, "page.jpg")
        Me.ImageList1.Images.SetKeyName(5, "audio.jpg")
        Me.ImageList1.Images.SetKeyName(6, "video.jpg")
        Me.ImageList1.Images.SetKeyName(7, "1400004617_folder.png")
        Me.ImageList1.Images.SetKeyName(8, "1400005672_User.png")
        Me.MenuStrip1.BackColor = System.Drawing.Color.Transparent
        Me.MenuStrip1.BackgroundImage = My.Resources.Resources.top_bg
        Me.MenuStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MenuStrip1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.OptionsTool, Me.ViewToolStripMenuItem, Me.HelpToolStripMenuItem, Me.RunDownToolStripMenuItem, Me.ToolStripMenuItem9, Me.AdminToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1024, 24)
        Me.MenuStrip1.TabIndex = 7
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewFileToolStripMenuItem, Me.OpenFIleToolStripMenuItem, Me.SaveToolStripMenuItem, Me.SaveasToolStripMenuItem, Me.CreateSuchiToolStripMenuItem, Me.CloseEditorToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'NewFileToolStripMenuItem
        '
        Me.NewFileToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewFileToolStripMenuItem.Image = CType(resources.GetObject("NewFileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewFileToolStripMenuItem.Name = "NewFileToolStripMenuItem"
        Me.NewFileToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewFileToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.NewFileToolStripMenuItem.Text = "New File"
        '
        'OpenFIleToolStripMenuItem
        '
        Me.OpenFIleToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.OpenFIleToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenFIleToolStripMenuItem.Image = CType(resources.GetObject("OpenFIleToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenFIleToolStripMenuItem.Name = "OpenFIleToolStripMenuItem"
        Me.OpenFIleToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenFIleToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.OpenFIleToolStripMenuItem.Text = "Open File"
        Me.OpenFIleToolStripMenuItem.Visible = True
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveToolStripMenuItem.Image = CType(resources.GetObject("SaveToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        Me.SaveToolStripMenuItem.Visible = False
        '
        'SaveasToolStripMenuItem
        '
        Me.SaveasToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveasToolStripMenuItem.Image = CType(resources.GetObject("SaveasToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveasToolStripMenuItem.Name = "SaveasToolStripMenuItem"
        Me.SaveasToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveasToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.SaveasToolStripMenuItem.Text = "Save As"
        Me.SaveasToolStripMenuItem.Visible = False
        '
        'CreateSuchiToolStripMenuItem
        '
        Me.CreateSuchiToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateSuchiToolStripMenuItem.Name = "CreateSuchiToolStripMenuItem"
        Me.CreateSuchiToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.CreateSuchiToolStripMenuItem.Text = "News List"
        '
        'CloseEditorToolStripMenuItem
        '
        Me.CloseEditorToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseEditorToolStripMenuItem.Image = CType(resources.GetObject("CloseEditorToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CloseEditorToolStripMenuItem.Name = "CloseEditorToolStripMenuItem"
        Me.CloseEditorToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CloseEditorToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.CloseEditorToolStripMenuItem.Text = "Close Editor"
        Me.CloseEditorToolStripMenuItem.Visible = False
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExitToolStripMenuItem.Image = CType(resources.GetObject("ExitToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem, Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.AttechVedioToolStripMenuItem, Me.MessAgeToolStripMenuItem})
        Me.EditToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UndoToolStripMenuItem.Image = CType(resources.GetObject("UndoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.UndoToolStripMenuItem.Text = "Undo"
        Me.UndoToolStripMenuItem.Visible = False
        '
        'RedoToolStripMenuItem
        '
        Me.RedoToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RedoToolStripMenuItem.Image = CType(resources.GetObject("RedoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RedoToolStripMenuItem.Name = "RedoToolStripMenuItem"
        Me.RedoToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.RedoToolStripMenuItem.Text = "Redo"
        Me.RedoToolStripMenuItem.Visible = False
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CutToolStripMenuItem.Image = CType(resources.GetObject("CutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.CutToolStripMenuItem.Text = "Cut"
        Me.CutToolStripMenuItem.Visible = False
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyToolStripMenuItem.Image = CType(resources.GetObject("CopyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        Me.CopyToolStripMenuItem.Visible = False
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasteToolStripMenuItem.Image = CType(resources.GetObject("PasteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        Me.PasteToolStripMenuItem.Visible = False
        '
        'AttechVedioToolStripMenuItem
        '
        Me.AttechVedioToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AttechVedioToolStripMenuItem.Image = CType(resources.GetObject("AttechVedioToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AttechVedioToolStripMenuItem.Name = "AttechVedioToolStripMenuItem"
        Me.AttechVedioToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.AttechVedioToolStripMenuItem.Text = "Attach Media File"
        Me.AttechVedioToolStripMenuItem.Visible = True
        '
        'MessAgeToolStripMenuItem
        '
        Me.MessAgeToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessAgeToolStripMenuItem.Image = CType(resources.GetObject("MessAgeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MessAgeToolStripMenuItem.Name = "MessAgeToolStripMenuItem"
        Me.MessAgeToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.MessAgeToolStripMenuItem.Text = "Messenge"
        '
        'OptionsTool
        '
        Me.OptionsTool.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionsTool.Name = "OptionsTool"
        Me.OptionsTool.Size = New System.Drawing.Size(63, 20)
        Me.OptionsTool.Text = "&Options"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolBarToolStripMenuItem, Me.TheemToolStripMenuItem, Me.LanguageToolStripMenuItem, Me.LeftbarToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.ViewToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ViewToolStripMenuItem.Text = "&View"
        '
        'ToolBarToolStripMenuItem
        '
        Me.ToolBarToolStripMenuItem.BackColor = System.Drawing.Color.Transparent
        Me.ToolBarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FrameToolStripMenuItem, Me.TreeViewToolStripMenuItem, Me.PreviewToolStripMenuItem})
        Me.ToolBarToolStripMenuItem.Image = CType(resources.GetObject("ToolBarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ToolBarToolStripMenuItem.Name = "ToolBarToolStripMenuItem"
        Me.ToolBarToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.ToolBarToolStripMenuItem.Text = "&Tool bars"
        '
        'FrameToolStripMenuItem
        '
        Me.FrameToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.FrameToolStripMenuItem.Checked = True
        Me.FrameToolStripMenuItem.CheckOnClick = True
        Me.FrameToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FrameToolStripMenuItem.Name = "FrameToolStripMenuItem"
        Me.FrameToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FrameToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.FrameToolStripMenuItem.Text = "Search Panal"
        Me.FrameToolStripMenuItem.Visible = False
        '
        'TreeViewToolStripMenuItem
        '
        Me.TreeViewToolStripMenuItem.Name = "TreeViewToolStripMenuItem"
        Me.TreeViewToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.TreeViewToolStripMenuItem.Text = "Tree View"
        '
        'PreviewToolStripMenuItem
        '
        Me.PreviewToolStripMenuItem.Name = "PreviewToolStripMenuItem"
        Me.PreviewToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.PreviewToolStripMenuItem.Text = "Preview Right Pane"
        '
        'TheemToolStripMenuItem
        '
        Me.TheemToolStripMenuItem.BackColor = System.Drawing.Color.Transparent
        Me.TheemToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GrayShadeToolStripMenuItem, Me.YellowShadeToolStripMenuItem, Me.BlueShadeToolStripMenuItem, Me.PanicShadeToolStripMenuItem, Me.LightGreenToolStripMenuItem, Me.SkyBlueToolStripMenuItem})
        Me.TheemToolStripMenuItem.Image = CType(resources.GetObject("TheemToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TheemToolStripMenuItem.Name = "TheemToolStripMenuItem"
        Me.TheemToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.TheemToolStripMenuItem.Text = "Theme"
        '
        'GrayShadeToolStripMenuItem
        '
        Me.GrayShadeToolStripMenuItem.BackColor = System.Drawing.Color.Transparent
        Me.GrayShadeToolStripMenuItem.CheckOnClick = True
        Me.GrayShadeToolStripMenuItem.Name = "GrayShadeToolStripMenuItem"
        Me.GrayShadeToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.GrayShadeToolStripMenuItem.Text = "Gray Shade"
        '
        'YellowShadeToolStripMenuItem
        '
        Me.YellowShadeToolStripMenuItem.BackColor = System.Drawing.Color.Transparent
        Me.YellowShadeToolStripMenuItem.CheckOnClick = True
        Me.YellowShadeToolStripMenuItem.Name = "YellowShadeToolStripMenuItem"
        Me.YellowShadeToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.YellowShadeToolStripMenuItem.Text = "Yellow Shade"
        '
        'BlueShadeToolStripMenuItem
        '
        Me.BlueShadeToolStripMenuItem.BackColor = System.Drawing.Color.Transparent
        Me.BlueShadeToolStripMenuItem.CheckOnClick = True
        Me.BlueShadeToolStripMenuItem.Name = "BlueShadeToolStripMenuItem"
        Me.BlueShadeToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.BlueShadeToolStripMenuItem.Text = "Orange Shade"
        '
        'PanicShadeToolStripMenuItem
        '
        Me.PanicShadeToolStripMenuItem.CheckOnClick = True
        Me.PanicShadeToolStripMenuItem.Name = "PanicShadeToolStripMenuItem"
        Me.PanicShadeToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.PanicShadeToolStripMenuItem.Text = "Pink Shade"
        '
        'LightGreenToolStripMenuItem
        '
        Me.LightGreenToolStripMenuItem.CheckOnClick = True
        Me.LightGreenToolStripMenuItem.Name = "LightGreenToolStripMenuItem"
        Me.LightGreenToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.LightGreenToolStripMenuItem.Text = "Light Green"
        '
        'SkyBlueToolStripMenuItem
        '
        Me.SkyBlueToolStripMenuItem.CheckOnClick = True
        Me.SkyBlueToolStripMenuItem.Name = "SkyBlueToolStripMenuItem"
        Me.SkyBlueToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.SkyBlueToolStripMenuItem.Text = "Sky Blue"
        '
        'LanguageToolStripMenuItem
        '
        Me.LanguageToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnglishToolStripMenuItem, Me.HindiToolStripMenuItem})
        Me.LanguageToolStripMenuItem.Image = My.Resources.Resources.E2H_Character_Converter1
        Me.LanguageToolStripMenuItem.Name = "LanguageToolStripMenuItem"
        Me.LanguageToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.LanguageToolStripMenuItem.Text = "Language"
        '
        'EnglishToolStripMenuItem
        '
        Me.EnglishToolStripMenuItem.Name = "EnglishToolStripMenuItem"
        Me.EnglishToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.EnglishToolStripMenuItem.Text = "English"
        '
        'HindiToolStripMenuItem
        '
        Me.HindiToolStripMenuItem.Name = "HindiToolStripMenuItem"
        Me.HindiToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.HindiToolStripMenuItem.Text = "Hindi"
        '
        'LeftbarToolStripMenuItem
        '
        Me.LeftbarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.YesToolStripMenuItem, Me.NoToolStripMenuItem})
        Me.LeftbarToolStripMenuItem.Name = "LeftbarToolStripMenuItem"
        Me.LeftbarToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.LeftbarToolStripMenuItem.Text = "Left bar"
        '
        'YesToolStripMenuItem
        '
        Me.YesToolStripMenuItem.Name = "YesToolStripMenuItem"
        Me.YesToolStripMenuItem.Size = New System.Drawing.Size(108, 22)
        Me.YesToolStripMenuItem.Text = "Show"
        '
        'NoToolStripMenuItem
        '
        Me.NoToolStripMenuItem.Name = "NoToolStripMenuItem"
        Me.NoToolStripMenuItem.Size = New System.Drawing.Size(108, 22)
        Me.NoToolStripMenuItem.Text = "Hide"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(173, 22)
        Me.ToolStripMenuItem1.Text = "Color Legend"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpTopicToolStripMenuItem, Me.AboutMeToolStripMenuItem})
        Me.HelpToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(45, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'HelpTopicToolStripMenuItem
        '
        Me.HelpTopicToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeskInchargeToolStripMenuItem, Me.ReporterToolStripMenuItem})
        Me.HelpTopicToolStripMenuItem.Image = CType(resources.GetObject("HelpTopicToolStripMenuItem.Image"), System.Drawing.Image)
        Me.HelpTopicToolStripMenuItem.Name = "HelpTopicToolStripMenuItem"
        Me.HelpTopicToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.HelpTopicToolStripMenuItem.Text = "User Manual"
        '
        'DeskInchargeToolStripMenuItem
        '
        Me.DeskInchargeToolStripMenuItem.Name = "DeskInchargeToolStripMenuItem"
        Me.DeskInchargeToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.DeskInchargeToolStripMenuItem.Text = "DeskIncharge"
        '
        'ReporterToolStripMenuItem
        '
        Me.ReporterToolStripMenuItem.Name = "ReporterToolStripMenuItem"
        Me.ReporterToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.ReporterToolStripMenuItem.Text = "Reporter"
        '
        'AboutMeToolStripMenuItem
        '
        Me.AboutMeToolStripMenuItem.Image = CType(resources.GetObject("AboutMeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AboutMeToolStripMenuItem.Name = "AboutMeToolStripMenuItem"
        Me.AboutMeToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.AboutMeToolStripMenuItem.Text = "About Me"
        '
        'RunDownToolStripMenuItem
        '
        Me.RunDownToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GalveVoRunDownToolStripMenuItem})
        Me.RunDownToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RunDownToolStripMenuItem.Name = "RunDownToolStripMenuItem"
        Me.RunDownToolStripMenuItem.Size = New System.Drawing.Size(74, 20)
        Me.RunDownToolStripMenuItem.Text = "RunDown"
        Me.RunDownToolStripMenuItem.Visible = True
        '
        'GalveVoRunDownToolStripMenuItem
        '
        Me.GalveVoRunDownToolStripMenuItem.Name = "GalveVoRunDownToolStripMenuItem"
        Me.GalveVoRunDownToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.GalveVoRunDownToolStripMenuItem.Text = "News|Wrap RunDown"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(12, 20)
        '
        'AdminToolStripMenuItem
        '
        Me.AdminToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.QueriesByUsersToolStripMenuItem, Me.AddWordsToolStripMenuItem, Me.WordsRefrencesToolStripMenuItem, Me.CenterWordDictionaryToolStripMenuItem, Me.AddAutoCorrectedWordsToolStripMenuItem})
        Me.AdminToolStripMenuItem.Name = "AdminToolStripMenuItem"
        Me.AdminToolStripMenuItem.Size = New System.Drawing.Size(130, 20)
        Me.AdminToolStripMenuItem.Text = "Admin Dictionary"
        '
        'QueriesByUsersToolStripMenuItem
        '
        Me.QueriesByUsersToolStripMenuItem.Name = "QueriesByUsersToolStripMenuItem"
        Me.QueriesByUsersToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.QueriesByUsersToolStripMenuItem.Text = "Queries By users"
        '
        'AddWordsToolStripMenuItem
        '
        Me.AddWordsToolStripMenuItem.Name = "AddWordsToolStripMenuItem"
        Me.AddWordsToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.AddWordsToolStripMenuItem.Text = "Add Words "
        '
        'WordsRefrencesToolStripMenuItem
        '
        Me.WordsRefrencesToolStripMenuItem.Name = "WordsRefrencesToolStripMenuItem"
        Me.WordsRefrencesToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.WordsRefrencesToolStripMenuItem.Text = "Words Refrences"
        '
        'CenterWordDictionaryToolStripMenuItem
        '
        Me.CenterWordDictionaryToolStripMenuItem.Name = "CenterWordDictionaryToolStripMenuItem"
        Me.CenterWordDictionaryToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.CenterWordDictionaryToolStripMenuItem.Text = "Center Word Dictionary"
        '
        'AddAutoCorrectedWordsToolStripMenuItem
        '
        Me.AddAutoCorrectedWordsToolStripMenuItem.Name = "AddAutoCorrectedWordsToolStripMenuItem"
        Me.AddAutoCorrectedWordsToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.AddAutoCorrectedWordsToolStripMenuItem.Text = "Add Auto Corrected Words"
        '
        'Splitertoobar
        '
        Me.Splitertoobar.BackColor = System.Drawing.Color.Transparent
        Me.Splitertoobar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Splitertoobar.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.Splitertoobar.Location = New System.Drawing.Point(0, 24)
        Me.Splitertoobar.Margin = New System.Windows.Forms.Padding(0)
        Me.Splitertoobar.MinimumSize = New System.Drawing.Size(0, 60)
        Me.Splitertoobar.Name = "Splitertoobar"
        Me.Splitertoobar.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'Splitertoobar.Panel1
        '
        Me.Splitertoobar.Panel1.Controls.Add(Me.Splittools)
        Me.Splitertoobar.Panel1.Controls.Add(Me.Spliterpicturestools)
        Me.Splitertoobar.Panel1MinSize = 60
        '
        'Splitertoobar.Panel2
        '
        Me.Splitertoobar.Panel2.Controls.Add(Me.Splittreeview)
        Me.Splitertoobar.Size = New System.Drawing.Size(1024, 484)
        Me.Splitertoobar.SplitterDistance = 76
        Me.Splitertoobar.TabIndex = 42
        '
        'Splittools
        '
        Me.Splittools.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Splittools.Location = New System.Drawing.Point(0, 0)
        Me.Splittools.Name = "Splittools"
        Me.Splittools.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'Splittools.Panel1
        '
        Me.Splittools.Panel1.Controls.Add(Me.assigntool)
        '
        'Splittools.Panel2
        '
        Me.Splittools.Panel2.Controls.Add(Me.DTPtodate)
        Me.Splittools.Panel2.Controls.Add(Me.DTPfromdate)
        Me.Splittools.Panel2.Controls.Add(Me.DTPfromtime)
        Me.Splittools.Panel2.Controls.Add(Me.DTPtotime)
        Me.Splittools.Panel2.Controls.Add(Me.searchingtool)
        Me.Splittools.Size = New System.Drawing.Size(1024, 76)
        Me.Splittools.SplitterDistance = 35
        Me.Splittools.TabIndex = 0
        '
        'assigntool
        '
        Me.assigntool.BackColor = System.Drawing.Color.Transparent
        Me.assigntool.BackgroundImage = My.Resources.Resources.top_icon_bg
        Me.assigntool.Dock = System.Windows.Forms.DockStyle.Fill
        Me.assigntool.GripMargin = New System.Windows.Forms.Padding(2, 0, 2, 2)
        Me.assigntool.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.comassign, Me.ToolStripSeparator1, Me.cmbpriorty, Me.Cmdassign, Me.ToolStripSeparator5, Me.comtransfer, Me.sepTransfer, Me.cmdtransfer, Me.septransfer1, Me.ToolStripcmbEdition, Me.ToolStrippage, Me.TsReject, Me.sepReject, Me.Cmddellete, Me.sepDel, Me.cmdpending, Me.sepPending, Me.cmdprint, Me.ToolStripSeparator7, Me.cmdlocalsave, Me.ToolStripSeparator8, Me.cmdnewslist, Me.ToolStripSeparator10, Me.cmdsendtoweb, Me.ToolStripSeparator11, Me.cmdsendtotv, Me.ToolStripSeparator12, Me.cmdpreferences, Me.ToolStripSeparator13, Me.cmdmis, Me.ToolStripSeparator14, Me.ToolStripbuttonevent, Me.ToolStripSeparator18, Me.btnnewstory, Me.ToolStripSeparator9, Me.ch_pass, Me.ToolStripSeparator20, Me.TSCh_desk, Me.sepDeskch, Me.ts_picTure, Me.ToolStripSeparator3, Me.btnstorylibrary, Me.bellevan_tool, Me.ToolStripSeparator4, Me.btnmedia, Me.ToolStripSeparator6, Me.btnpageprogress, Me.toolchnagepub, Me.Toolcenterstory, Me.ToolStripSeparator21, Me.ToolStripButton1, Me.toolunlockpage, Me.ToolStripSeparator22, Me.ToolStripadstatus, Me.ToolStripButton2, Me.ToolStripButton3})
        Me.assigntool.Location = New System.Drawing.Point(0, 0)
        Me.assigntool.Name = "assigntool"
        Me.assigntool.Size = New System.Drawing.Size(1024, 35)
        Me.assigntool.TabIndex = 11
        Me.assigntool.Text = "Toolpallet1"
        '
        'comassign
        '
        Me.comassign.Items.AddRange(New Object() {"Picture pullback"})
        Me.comassign.Name = "comassign"
        Me.comassign.Size = New System.Drawing.Size(121, 35)
        Me.comassign.Text = "Employee"
        Me.comassign.ToolTipText = "Employee"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Margin = New System.Windows.Forms.Padding(2, 0, 5, 0)
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 35)
        '
        'cmbpriorty
        '
        Me.cmbpriorty.Items.AddRange(New Object() {"High", "Low", "Medium"})
        Me.cmbpriorty.Name = "cmbpriorty"
        Me.cmbpriorty.Size = New System.Drawing.Size(75, 35)
        Me.cmbpriorty.Text = "Priority"
        '
        'Cmdassign
        '
        Me.Cmdassign.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Cmdassign.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmdassign.Image = My.Resources.Resources.assign
        Me.Cmdassign.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Cmdassign.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Cmdassign.Margin = New System.Windows.Forms.Padding(0)
        Me.Cmdassign.Name = "Cmdassign"
        Me.Cmdassign.Size = New System.Drawing.Size(28, 35)
        Me.Cmdassign.Text = "Re-Assign"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Margin = New System.Windows.Forms.Padding(2, 0, 5, 0)
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 35)
        '
        'comtransfer
        '
        Me.comtransfer.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comtransfer.Name = "comtransfer"
        Me.comtransfer.Size = New System.Drawing.Size(121, 35)
        Me.comtransfer.Text = "Desk"
        '
        'sepTransfer
        '
        Me.sepTransfer.Margin = New System.Windows.Forms.Padding(2, 0, 5, 0)
        Me.sepTransfer.Name = "sepTransfer"
        Me.sepTransfer.Size = New System.Drawing.Size(6, 35)
        '
        'cmdtransfer
        '
        Me.cmdtransfer.CheckOnClick = True
        Me.cmdtransfer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtransfer.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdtransfer.Image = My.Resources.Resources.transfer1
        Me.cmdtransfer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdtransfer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtransfer.Name = "cmdtransfer"
        Me.cmdtransfer.Size = New System.Drawing.Size(28, 32)
        Me.cmdtransfer.Text = "Transfer"
        '
        'septransfer1
        '
        Me.septransfer1.Margin = New System.Windows.Forms.Padding(2, 0, 5, 0)
        Me.septransfer1.Name = "septransfer1"
        Me.septransfer1.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripcmbEdition
        '
        Me.ToolStripcmbEdition.Name = "ToolStripcmbEdition"
        Me.ToolStripcmbEdition.Size = New System.Drawing.Size(121, 35)
        Me.ToolStripcmbEdition.Text = "Edition"
        '
        'ToolStrippage
        '
        Me.ToolStrippage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrippage.Image = CType(resources.GetObject("ToolStrippage.Image"), System.Drawing.Image)
        Me.ToolStrippage.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStrippage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrippage.Name = "ToolStrippage"
        Me.ToolStrippage.Size = New System.Drawing.Size(36, 32)
        Me.ToolStrippage.Text = "Send To Page"
        Me.ToolStrippage.ToolTipText = "Submit"
        '
        'TsReject
        '
        Me.TsReject.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsReject.Image = CType(resources.GetObject("TsReject.Image"), System.Drawing.Image)
        Me.TsReject.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsReject.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsReject.Name = "TsReject"
        Me.TsReject.Size = New System.Drawing.Size(27, 32)
        Me.TsReject.Text = "Reject"
        '
        'sepReject
        '
        Me.sepReject.Name = "sepReject"
        Me.sepReject.Size = New System.Drawing.Size(6, 35)
        '
        'Cmddellete
        '
        Me.Cmddellete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Cmddellete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Cmddellete.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmddellete.Image = My.Resources.Resources.trash2
        Me.Cmddellete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Cmddellete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Cmddellete.Name = "Cmddellete"
        Me.Cmddellete.Size = New System.Drawing.Size(28, 32)
        Me.Cmddellete.Text = "Delete"
        '
        'sepDel
        '
        Me.sepDel.Margin = New System.Windows.Forms.Padding(2, 0, 5, 0)
        Me.sepDel.Name = "sepDel"
        Me.sepDel.Size = New System.Drawing.Size(6, 35)
        '
        'cmdpending
        '
        Me.cmdpending.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdpending.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdpending.Image = CType(resources.GetObject("cmdpending.Image"), System.Drawing.Image)
        Me.cmdpending.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdpending.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdpending.Name = "cmdpending"
        Me.cmdpending.Size = New System.Drawing.Size(23, 32)
        Me.cmdpending.Text = "Pending"
        '
        'sepPending
        '
        Me.sepPending.Margin = New System.Windows.Forms.Padding(2, 0, 5, 0)
        Me.sepPending.Name = "sepPending"
        Me.sepPending.Size = New System.Drawing.Size(6, 35)
        '
        'cmdprint
        '
        Me.cmdprint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdprint.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdprint.Image = CType(resources.GetObject("cmdprint.Image"), System.Drawing.Image)
        Me.cmdprint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdprint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdprint.Name = "cmdprint"
        Me.cmdprint.Size = New System.Drawing.Size(23, 32)
        Me.cmdprint.Text = "Print"
        Me.cmdprint.Visible = False
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Margin = New System.Windows.Forms.Padding(2, 0, 5, 0)
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 35)
        Me.ToolStripSeparator7.Visible = False
        '
        'cmdlocalsave
        '
        Me.cmdlocalsave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdlocalsave.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdlocalsave.Image = CType(resources.GetObject("cmdlocalsave.Image"), System.Drawing.Image)
        Me.cmdlocalsave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdlocalsave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdlocalsave.Name = "cmdlocalsave"
        Me.cmdlocalsave.Size = New System.Drawing.Size(28, 32)
        Me.cmdlocalsave.Text = "Local Save"
        Me.cmdlocalsave.ToolTipText = "Backup"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Margin = New System.Windows.Forms.Padding(2, 0, 5, 0)
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 35)
        '
        'cmdnewslist
        '
        Me.cmdnewslist.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdnewslist.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdnewslist.Image = My.Resources.Resources.page_icon
        Me.cmdnewslist.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdnewslist.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdnewslist.Name = "cmdnewslist"
        Me.cmdnewslist.Size = New System.Drawing.Size(23, 32)
        Me.cmdnewslist.Text = "Newslist"
        Me.cmdnewslist.Visible = False
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Margin = New System.Windows.Forms.Padding(2, 0, 5, 0)
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 35)
        Me.ToolStripSeparator10.Visible = False
        '
        'cmdsendtoweb
        '
        Me.cmdsendtoweb.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdsendtoweb.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsendtoweb.Image = My.Resources.Resources.globe
        Me.cmdsendtoweb.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdsendtoweb.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdsendtoweb.Name = "cmdsendtoweb"
        Me.cmdsendtoweb.Size = New System.Drawing.Size(27, 32)
        Me.cmdsendtoweb.Text = "Send 2 Web"
        Me.cmdsendtoweb.Visible = False
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Margin = New System.Windows.Forms.Padding(2, 0, 5, 0)
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 35)
        Me.ToolStripSeparator11.Visible = False
        '
        'cmdsendtotv
        '
        Me.cmdsendtotv.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdsendtotv.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsendtotv.Image = My.Resources.Resources.tv
        Me.cmdsendtotv.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdsendtotv.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdsendtotv.Name = "cmdsendtotv"
        Me.cmdsendtotv.Size = New System.Drawing.Size(32, 32)
        Me.cmdsendtotv.Text = "Send 2 TV"
        Me.cmdsendtotv.Visible = False
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Margin = New System.Windows.Forms.Padding(2, 0, 5, 0)
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 35)
        Me.ToolStripSeparator12.Visible = False
        '
        'cmdpreferences
        '
        Me.cmdpreferences.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdpreferences.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdpreferences.Image = CType(resources.GetObject("cmdpreferences.Image"), System.Drawing.Image)
        Me.cmdpreferences.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdpreferences.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdpreferences.Name = "cmdpreferences"
        Me.cmdpreferences.Size = New System.Drawing.Size(28, 32)
        Me.cmdpreferences.Text = "Preferences"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Margin = New System.Windows.Forms.Padding(2, 0, 5, 0)
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 35)
        '
        'cmdmis
        '
        Me.cmdmis.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdmis.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdmis.Image = CType(resources.GetObject("cmdmis.Image"), System.Drawing.Image)
        Me.cmdmis.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdmis.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdmis.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdmis.Name = "cmdmis"
        Me.cmdmis.Size = New System.Drawing.Size(29, 32)
        Me.cmdmis.Text = "MIS-Reports"
        Me.cmdmis.Visible = False
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Margin = New System.Windows.Forms.Padding(2, 0, 5, 0)
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 35)
        Me.ToolStripSeparator14.Visible = False
        '
        'ToolStripbuttonevent
        '
        Me.ToolStripbuttonevent.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripbuttonevent.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripbuttonevent.Image = CType(resources.GetObject("ToolStripbuttonevent.Image"), System.Drawing.Image)
        Me.ToolStripbuttonevent.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripbuttonevent.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripbuttonevent.Name = "ToolStripbuttonevent"
        Me.ToolStripbuttonevent.Size = New System.Drawing.Size(28, 32)
        Me.ToolStripbuttonevent.Text = "Events"
        Me.ToolStripbuttonevent.Visible = False
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Margin = New System.Windows.Forms.Padding(2, 0, 5, 0)
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(6, 35)
        '
        'btnnewstory
        '
        Me.btnnewstory.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnnewstory.Image = My.Resources.Resources.NewStory
        Me.btnnewstory.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnnewstory.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnnewstory.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnnewstory.Name = "btnnewstory"
        Me.btnnewstory.Size = New System.Drawing.Size(28, 32)
        Me.btnnewstory.ToolTipText = "New Story"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 35)
        '
        'ch_pass
        '
        Me.ch_pass.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ch_pass.Image = My.Resources.Resources.change_pwd1
        Me.ch_pass.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ch_pass.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ch_pass.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ch_pass.Name = "ch_pass"
        Me.ch_pass.Size = New System.Drawing.Size(28, 32)
        Me.ch_pass.Text = "Change Password"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(6, 35)
        '
        'TSCh_desk
        '
        Me.TSCh_desk.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSCh_desk.Image = CType(resources.GetObject("TSCh_desk.Image"), System.Drawing.Image)
        Me.TSCh_desk.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSCh_desk.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSCh_desk.Name = "TSCh_desk"
        Me.TSCh_desk.Size = New System.Drawing.Size(28, 32)
        Me.TSCh_desk.Text = "Change Desk"
        Me.TSCh_desk.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TSCh_desk.Visible = False
        '
        'sepDeskch
        '
        Me.sepDeskch.Name = "sepDeskch"
        Me.sepDeskch.Size = New System.Drawing.Size(6, 35)
        '
        'ts_picTure
        '
        Me.ts_picTure.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_picTure.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ts_picTure.Image = CType(resources.GetObject("ts_picTure.Image"), System.Drawing.Image)
        Me.ts_picTure.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ts_picTure.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_picTure.Name = "ts_picTure"
        Me.ts_picTure.Size = New System.Drawing.Size(28, 32)
        Me.ts_picTure.Text = "Pictures"
        Me.ts_picTure.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Margin = New System.Windows.Forms.Padding(2, 0, 5, 0)
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 35)
        '
        'btnstorylibrary
        '
        Me.btnstorylibrary.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnstorylibrary.Image = CType(resources.GetObject("btnstorylibrary.Image"), System.Drawing.Image)
        Me.btnstorylibrary.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnstorylibrary.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnstorylibrary.Name = "btnstorylibrary"
        Me.btnstorylibrary.Size = New System.Drawing.Size(28, 32)
        Me.btnstorylibrary.Text = "Story Library"
        Me.btnstorylibrary.ToolTipText = "Story Library"
        '
        'bellevan_tool
        '
        Me.bellevan_tool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.bellevan_tool.Image = CType(resources.GetObject("bellevan_tool.Image"), System.Drawing.Image)
        Me.bellevan_tool.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.bellevan_tool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bellevan_tool.Name = "bellevan_tool"
        Me.bellevan_tool.Size = New System.Drawing.Size(36, 32)
        Me.bellevan_tool.Text = "Picture Library"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 35)
        '
        'btnmedia
        '
        Me.btnmedia.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnmedia.Image = CType(resources.GetObject("btnmedia.Image"), System.Drawing.Image)
        Me.btnmedia.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnmedia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnmedia.Name = "btnmedia"
        Me.btnmedia.Size = New System.Drawing.Size(28, 32)
        Me.btnmedia.Text = "Media Files"
        Me.btnmedia.Visible = False
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 35)
        '
        'btnpageprogress
        '
        Me.btnpageprogress.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnpageprogress.Image = CType(resources.GetObject("btnpageprogress.Image"), System.Drawing.Image)
        Me.btnpageprogress.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnpageprogress.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnpageprogress.Name = "btnpageprogress"
        Me.btnpageprogress.Size = New System.Drawing.Size(28, 32)
        Me.btnpageprogress.Text = "Page Progress"
        Me.btnpageprogress.Visible = False
        '
        'toolchnagepub
        '
        Me.toolchnagepub.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolchnagepub.Image = My.Resources.Resources._1369485142_gnome_session_switch
        Me.toolchnagepub.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolchnagepub.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolchnagepub.Name = "toolchnagepub"
        Me.toolchnagepub.Size = New System.Drawing.Size(28, 32)
        Me.toolchnagepub.Text = "Change Publication"
        '
        'Toolcenterstory
        '
        Me.Toolcenterstory.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Toolcenterstory.Image = CType(resources.GetObject("Toolcenterstory.Image"), System.Drawing.Image)
        Me.Toolcenterstory.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Toolcenterstory.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolcenterstory.Name = "Toolcenterstory"
        Me.Toolcenterstory.Size = New System.Drawing.Size(36, 36)
        Me.Toolcenterstory.Text = "Other Centers Stories"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(28, 28)
        Me.ToolStripButton1.Text = "Old Files"
        '
        'toolunlockpage
        '
        Me.toolunlockpage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolunlockpage.Image = CType(resources.GetObject("toolunlockpage.Image"), System.Drawing.Image)
        Me.toolunlockpage.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolunlockpage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolunlockpage.Name = "toolunlockpage"
        Me.toolunlockpage.Size = New System.Drawing.Size(28, 28)
        Me.toolunlockpage.Text = "Unlock Page"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(6, 6)
        '
        'ToolStripadstatus
        '
        Me.ToolStripadstatus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripadstatus.Image = CType(resources.GetObject("ToolStripadstatus.Image"), System.Drawing.Image)
        Me.ToolStripadstatus.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripadstatus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripadstatus.Name = "ToolStripadstatus"
        Me.ToolStripadstatus.Size = New System.Drawing.Size(28, 28)
        Me.ToolStripadstatus.Text = "Ad Matrix"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(28, 28)
        Me.ToolStripButton2.Text = "GalveVo Messenger"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = My.Resources.Resources.archive11
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(30, 30)
        Me.ToolStripButton3.Text = "Archival"
        Me.ToolStripButton3.ToolTipText = "Login to Archival"
        '
        'DTPtodate
        '
        Me.DTPtodate.CustomFormat = "dd/MM/yyyy"
        Me.DTPtodate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPtodate.Location = New System.Drawing.Point(752, 8)
        Me.DTPtodate.Name = "DTPtodate"
        Me.DTPtodate.Size = New System.Drawing.Size(85, 20)
        Me.DTPtodate.TabIndex = 21
        '
        'DTPfromdate
        '
        Me.DTPfromdate.CustomFormat = "dd/MM/yyyy"
        Me.DTPfromdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPfromdate.Location = New System.Drawing.Point(655, 8)
    End Sub

End Class
