Partial Class frmtestvb
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmtestvb))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.cmdEPrint = New System.Windows.Forms.Button
		Me.chkShowHideHeadings = New System.Windows.Forms.CheckBox
		Me.cmbKeyBoard = New System.Windows.Forms.ComboBox
		Me.cmdSave = New System.Windows.Forms.Button
		Me.ChkHideText = New System.Windows.Forms.CheckBox
		Me.cmdSpellOptions = New System.Windows.Forms.Button
		Me.cmdLocalOpen = New System.Windows.Forms.Button
		Me.cmdNew = New System.Windows.Forms.Button
		Me.cmdqprint = New System.Windows.Forms.Button
		Me.cmdOnRequest = New System.Windows.Forms.Button
		Me.cmdProf = New System.Windows.Forms.Button
		Me.cmdPrintPrev = New System.Windows.Forms.Button
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip
		Me.mnufont = New System.Windows.Forms.ToolStripMenuItem
		Me.mnu12 = New System.Windows.Forms.ToolStripMenuItem
		Me.mnu14 = New System.Windows.Forms.ToolStripMenuItem
		Me.mnu16 = New System.Windows.Forms.ToolStripMenuItem
		Me.mnu18 = New System.Windows.Forms.ToolStripMenuItem
		Me.mnu20 = New System.Windows.Forms.ToolStripMenuItem
		Me.mnu22 = New System.Windows.Forms.ToolStripMenuItem
		Me.mnu24 = New System.Windows.Forms.ToolStripMenuItem
		Me.mnu26 = New System.Windows.Forms.ToolStripMenuItem
		Me.mnu28 = New System.Windows.Forms.ToolStripMenuItem
		Me.mnu30 = New System.Windows.Forms.ToolStripMenuItem
		Me.TimerLoad = New System.Windows.Forms.Timer(Me.components)
		Me.CdlgOpen = New System.Windows.Forms.OpenFileDialog
		Me.CdlgSave = New System.Windows.Forms.SaveFileDialog
		Me.CdlgFont = New System.Windows.Forms.FontDialog
		Me.CdlgColor = New System.Windows.Forms.ColorDialog
		Me.CdlgPrint = New System.Windows.Forms.PrintDialog
		Me.cmdPic = New System.Windows.Forms.Button
		Me.cmdsave2 = New System.Windows.Forms.Button
		Me.cmbversion = New System.Windows.Forms.ComboBox
		Me.cmdexit = New System.Windows.Forms.Button
		Me.cmdsave1 = New System.Windows.Forms.Button
		Me.picLines = New System.Windows.Forms.PictureBox
		Me.Picture1 = New System.Windows.Forms.Panel
		Me.Combo3 = New System.Windows.Forms.ComboBox
		Me.PicInsImg = New System.Windows.Forms.PictureBox
		Me.Combo1 = New System.Windows.Forms.ComboBox
		Me.txtCols = New System.Windows.Forms.TextBox
		Me.txtColStart = New System.Windows.Forms.TextBox
		Me.txtColEnd = New System.Windows.Forms.TextBox
		Me.txtChars = New System.Windows.Forms.TextBox
		Me.txtWords = New System.Windows.Forms.TextBox
		Me.Combo2 = New System.Windows.Forms.ComboBox
		Me.Labeldep = New System.Windows.Forms.TextBox
		Me.txtdepth = New System.Windows.Forms.TextBox
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.lblWords = New System.Windows.Forms.Label
		Me.lblchr = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.TimerCountWords = New System.Windows.Forms.Timer(Me.components)
		Me.txtRomanNews = New System.Windows.Forms.TextBox
		Me.sac = New System.Windows.Forms.Timer(Me.components)
		Me.CommonDialog2Open = New System.Windows.Forms.OpenFileDialog
		Me.CommonDialog2Save = New System.Windows.Forms.SaveFileDialog
		Me.CommonDialog2Font = New System.Windows.Forms.FontDialog
		Me.CommonDialog2Color = New System.Windows.Forms.ColorDialog
		Me.CommonDialog2Print = New System.Windows.Forms.PrintDialog
		Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog
		Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog
		Me.CommonDialog1Font = New System.Windows.Forms.FontDialog
		Me.CommonDialog1Color = New System.Windows.Forms.ColorDialog
		Me.CommonDialog1Print = New System.Windows.Forms.PrintDialog
		Me._RichHeading_0 = New System.Windows.Forms.RichTextBox
		Me._lblHStylePointer_0 = New System.Windows.Forms.Label
		Me._lblCondensedPointer_0 = New System.Windows.Forms.Label
		Me._lblHScriptSizePointer_0 = New System.Windows.Forms.Label
		Me._lblHAllignmentPointer_0 = New System.Windows.Forms.Label
		Me._lblHeading_0 = New System.Windows.Forms.Label
		Me.lblCondensedPointer = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.lblHAllignmentPointer = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.lblHScriptSizePointer = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.lblHStylePointer = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.lblHeading = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.RichHeading = New Microsoft.VisualBasic.Compatibility.VB6.RichTextBoxArray(Me.components)
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.text1 = New System.Windows.Forms.RichTextBox
		Me.MainMenu1.SuspendLayout()
		CType(Me.picLines, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		CType(Me.PicInsImg, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblCondensedPointer, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblHAllignmentPointer, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblHScriptSizePointer, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblHStylePointer, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblHeading, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.RichHeading, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'cmdEPrint
		'
		Me.cmdEPrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cmdEPrint.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEPrint.Font = New System.Drawing.Font("Times New Roman", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdEPrint.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEPrint.Image = CType(resources.GetObject("cmdEPrint.Image"), System.Drawing.Image)
		Me.cmdEPrint.Location = New System.Drawing.Point(680, 0)
		Me.cmdEPrint.Name = "cmdEPrint"
		Me.cmdEPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEPrint.Size = New System.Drawing.Size(29, 30)
		Me.cmdEPrint.TabIndex = 39
		Me.cmdEPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmdEPrint, "Print")
		Me.cmdEPrint.UseVisualStyleBackColor = False
		Me.cmdEPrint.Visible = False
		'
		'chkShowHideHeadings
		'
		Me.chkShowHideHeadings.Appearance = System.Windows.Forms.Appearance.Button
		Me.chkShowHideHeadings.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.chkShowHideHeadings.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkShowHideHeadings.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkShowHideHeadings.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkShowHideHeadings.Image = CType(resources.GetObject("chkShowHideHeadings.Image"), System.Drawing.Image)
		Me.chkShowHideHeadings.Location = New System.Drawing.Point(152, 1)
		Me.chkShowHideHeadings.Name = "chkShowHideHeadings"
		Me.chkShowHideHeadings.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkShowHideHeadings.Size = New System.Drawing.Size(36, 30)
		Me.chkShowHideHeadings.TabIndex = 24
		Me.chkShowHideHeadings.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.chkShowHideHeadings, "Hide / Show Headings")
		Me.chkShowHideHeadings.UseVisualStyleBackColor = False
		'
		'cmbKeyBoard
		'
		Me.cmbKeyBoard.BackColor = System.Drawing.SystemColors.Window
		Me.cmbKeyBoard.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbKeyBoard.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbKeyBoard.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbKeyBoard.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbKeyBoard.Location = New System.Drawing.Point(352, 11)
		Me.cmbKeyBoard.Name = "cmbKeyBoard"
		Me.cmbKeyBoard.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbKeyBoard.Size = New System.Drawing.Size(79, 22)
		Me.cmbKeyBoard.TabIndex = 23
		Me.ToolTip1.SetToolTip(Me.cmbKeyBoard, "Keyboard")
		'
		'cmdSave
		'
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
		Me.cmdSave.Location = New System.Drawing.Point(-37, 3)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(37, 37)
		Me.cmdSave.TabIndex = 21
		Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmdSave, "Save the File")
		Me.cmdSave.UseVisualStyleBackColor = False
		'
		'ChkHideText
		'
		Me.ChkHideText.Appearance = System.Windows.Forms.Appearance.Button
		Me.ChkHideText.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.ChkHideText.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkHideText.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkHideText.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkHideText.Image = CType(resources.GetObject("ChkHideText.Image"), System.Drawing.Image)
		Me.ChkHideText.Location = New System.Drawing.Point(709, 1)
		Me.ChkHideText.Name = "ChkHideText"
		Me.ChkHideText.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkHideText.Size = New System.Drawing.Size(30, 30)
		Me.ChkHideText.TabIndex = 14
		Me.ChkHideText.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.ChkHideText, "Show / Hide  Text")
		Me.ChkHideText.UseVisualStyleBackColor = False
		Me.ChkHideText.Visible = False
		'
		'cmdSpellOptions
		'
		Me.cmdSpellOptions.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cmdSpellOptions.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSpellOptions.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSpellOptions.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSpellOptions.Image = CType(resources.GetObject("cmdSpellOptions.Image"), System.Drawing.Image)
		Me.cmdSpellOptions.Location = New System.Drawing.Point(189, 1)
		Me.cmdSpellOptions.Name = "cmdSpellOptions"
		Me.cmdSpellOptions.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSpellOptions.Size = New System.Drawing.Size(36, 30)
		Me.cmdSpellOptions.TabIndex = 13
		Me.cmdSpellOptions.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmdSpellOptions, "Space Remover")
		Me.cmdSpellOptions.UseVisualStyleBackColor = False
		'
		'cmdLocalOpen
		'
		Me.cmdLocalOpen.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cmdLocalOpen.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdLocalOpen.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdLocalOpen.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdLocalOpen.Image = CType(resources.GetObject("cmdLocalOpen.Image"), System.Drawing.Image)
		Me.cmdLocalOpen.Location = New System.Drawing.Point(40, 0)
		Me.cmdLocalOpen.Name = "cmdLocalOpen"
		Me.cmdLocalOpen.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdLocalOpen.Size = New System.Drawing.Size(36, 30)
		Me.cmdLocalOpen.TabIndex = 12
		Me.cmdLocalOpen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmdLocalOpen, "Open a File")
		Me.cmdLocalOpen.UseVisualStyleBackColor = False
		'
		'cmdNew
		'
		Me.cmdNew.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cmdNew.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdNew.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdNew.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdNew.Image = CType(resources.GetObject("cmdNew.Image"), System.Drawing.Image)
		Me.cmdNew.Location = New System.Drawing.Point(2, 1)
		Me.cmdNew.Name = "cmdNew"
		Me.cmdNew.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdNew.Size = New System.Drawing.Size(36, 30)
		Me.cmdNew.TabIndex = 11
		Me.cmdNew.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmdNew, "Enter New Heading")
		Me.cmdNew.UseVisualStyleBackColor = False
		'
		'cmdqprint
		'
		Me.cmdqprint.BackColor = System.Drawing.SystemColors.Control
		Me.cmdqprint.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdqprint.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdqprint.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdqprint.Image = CType(resources.GetObject("cmdqprint.Image"), System.Drawing.Image)
		Me.cmdqprint.Location = New System.Drawing.Point(114, 0)
		Me.cmdqprint.Name = "cmdqprint"
		Me.cmdqprint.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdqprint.Size = New System.Drawing.Size(36, 30)
		Me.cmdqprint.TabIndex = 8
		Me.cmdqprint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmdqprint, "Quark Print Preview")
		Me.cmdqprint.UseVisualStyleBackColor = False
		'
		'cmdOnRequest
		'
		Me.cmdOnRequest.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cmdOnRequest.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOnRequest.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOnRequest.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOnRequest.Image = CType(resources.GetObject("cmdOnRequest.Image"), System.Drawing.Image)
		Me.cmdOnRequest.Location = New System.Drawing.Point(226, 1)
		Me.cmdOnRequest.Name = "cmdOnRequest"
		Me.cmdOnRequest.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOnRequest.Size = New System.Drawing.Size(36, 30)
		Me.cmdOnRequest.TabIndex = 6
		Me.cmdOnRequest.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmdOnRequest, "Spell Check")
		Me.cmdOnRequest.UseVisualStyleBackColor = False
		'
		'cmdProf
		'
		Me.cmdProf.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cmdProf.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdProf.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdProf.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdProf.Image = CType(resources.GetObject("cmdProf.Image"), System.Drawing.Image)
		Me.cmdProf.Location = New System.Drawing.Point(267, 1)
		Me.cmdProf.Name = "cmdProf"
		Me.cmdProf.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdProf.Size = New System.Drawing.Size(36, 30)
		Me.cmdProf.TabIndex = 5
		Me.cmdProf.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmdProf, "Expand & Collaps")
		Me.cmdProf.UseVisualStyleBackColor = False
		'
		'cmdPrintPrev
		'
		Me.cmdPrintPrev.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cmdPrintPrev.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPrintPrev.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPrintPrev.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPrintPrev.Image = CType(resources.GetObject("cmdPrintPrev.Image"), System.Drawing.Image)
		Me.cmdPrintPrev.Location = New System.Drawing.Point(77, 1)
		Me.cmdPrintPrev.Name = "cmdPrintPrev"
		Me.cmdPrintPrev.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPrintPrev.Size = New System.Drawing.Size(36, 30)
		Me.cmdPrintPrev.TabIndex = 3
		Me.cmdPrintPrev.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmdPrintPrev, "Print Preview")
		Me.cmdPrintPrev.UseVisualStyleBackColor = False
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnufont})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(995, 24)
		Me.MainMenu1.TabIndex = 51
		'
		'mnufont
		'
		Me.mnufont.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu12, Me.mnu14, Me.mnu16, Me.mnu18, Me.mnu20, Me.mnu22, Me.mnu24, Me.mnu26, Me.mnu28, Me.mnu30})
		Me.mnufont.Name = "mnufont"
		Me.mnufont.Size = New System.Drawing.Size(72, 20)
		Me.mnufont.Text = "fontmenu"
		Me.mnufont.Visible = False
		'
		'mnu12
		'
		Me.mnu12.Name = "mnu12"
		Me.mnu12.Size = New System.Drawing.Size(111, 22)
		Me.mnu12.Text = "12 font"
		'
		'mnu14
		'
		Me.mnu14.Name = "mnu14"
		Me.mnu14.Size = New System.Drawing.Size(111, 22)
		Me.mnu14.Text = "14 font"
		'
		'mnu16
		'
		Me.mnu16.Name = "mnu16"
		Me.mnu16.Size = New System.Drawing.Size(111, 22)
		Me.mnu16.Text = "16 font"
		'
		'mnu18
		'
		Me.mnu18.Name = "mnu18"
		Me.mnu18.Size = New System.Drawing.Size(111, 22)
		Me.mnu18.Text = "18 font"
		'
		'mnu20
		'
		Me.mnu20.Name = "mnu20"
		Me.mnu20.Size = New System.Drawing.Size(111, 22)
		Me.mnu20.Text = "20 font"
		'
		'mnu22
		'
		Me.mnu22.Name = "mnu22"
		Me.mnu22.Size = New System.Drawing.Size(111, 22)
		Me.mnu22.Text = "22 font"
		'
		'mnu24
		'
		Me.mnu24.Name = "mnu24"
		Me.mnu24.Size = New System.Drawing.Size(111, 22)
		Me.mnu24.Text = "24 font"
		'
		'mnu26
		'
		Me.mnu26.Name = "mnu26"
		Me.mnu26.Size = New System.Drawing.Size(111, 22)
		Me.mnu26.Text = "26 font"
		'
		'mnu28
		'
		Me.mnu28.Name = "mnu28"
		Me.mnu28.Size = New System.Drawing.Size(111, 22)
		Me.mnu28.Text = "28 font"
		'
		'mnu30
		'
		Me.mnu30.Name = "mnu30"
		Me.mnu30.Size = New System.Drawing.Size(111, 22)
		Me.mnu30.Text = "30 font"
		'
		'TimerLoad
		'
		Me.TimerLoad.Interval = 11
		'
		'cmdPic
		'
		Me.cmdPic.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPic.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPic.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPic.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPic.Location = New System.Drawing.Point(0, 48)
		Me.cmdPic.Name = "cmdPic"
		Me.cmdPic.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPic.Size = New System.Drawing.Size(72, 21)
		Me.cmdPic.TabIndex = 49
		Me.cmdPic.Text = "Save Txt"
		Me.cmdPic.UseVisualStyleBackColor = False
		'
		'cmdsave2
		'
		Me.cmdsave2.BackColor = System.Drawing.SystemColors.Control
		Me.cmdsave2.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdsave2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdsave2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdsave2.Location = New System.Drawing.Point(224, 96)
		Me.cmdsave2.Name = "cmdsave2"
		Me.cmdsave2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdsave2.Size = New System.Drawing.Size(75, 21)
		Me.cmdsave2.TabIndex = 48
		Me.cmdsave2.Text = "Submit"
		Me.cmdsave2.UseVisualStyleBackColor = False
		'
		'cmbversion
		'
		Me.cmbversion.BackColor = System.Drawing.SystemColors.Window
		Me.cmbversion.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbversion.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbversion.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbversion.Location = New System.Drawing.Point(88, 96)
		Me.cmbversion.Name = "cmbversion"
		Me.cmbversion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbversion.Size = New System.Drawing.Size(76, 22)
		Me.cmbversion.TabIndex = 47
		Me.cmbversion.Text = "Version"
		'
		'cmdexit
		'
		Me.cmdexit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdexit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdexit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdexit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdexit.Location = New System.Drawing.Point(120, 56)
		Me.cmdexit.Name = "cmdexit"
		Me.cmdexit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdexit.Size = New System.Drawing.Size(72, 21)
		Me.cmdexit.TabIndex = 46
		Me.cmdexit.Text = "&Exit"
		Me.cmdexit.UseVisualStyleBackColor = False
		'
		'cmdsave1
		'
		Me.cmdsave1.BackColor = System.Drawing.SystemColors.Control
		Me.cmdsave1.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdsave1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdsave1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdsave1.Location = New System.Drawing.Point(80, 80)
		Me.cmdsave1.Name = "cmdsave1"
		Me.cmdsave1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdsave1.Size = New System.Drawing.Size(72, 21)
		Me.cmdsave1.TabIndex = 45
		Me.cmdsave1.Text = "SAVE"
		Me.cmdsave1.UseVisualStyleBackColor = False
		'
		'picLines
		'
		Me.picLines.BackColor = System.Drawing.Color.White
		Me.picLines.Cursor = System.Windows.Forms.Cursors.Default
		Me.picLines.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picLines.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picLines.Location = New System.Drawing.Point(0, 56)
		Me.picLines.Name = "picLines"
		Me.picLines.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picLines.Size = New System.Drawing.Size(32, 590)
		Me.picLines.TabIndex = 40
		Me.picLines.TabStop = False
		'
		'Picture1
		'
		Me.Picture1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.Picture1.Controls.Add(Me.Combo3)
		Me.Picture1.Controls.Add(Me.cmdEPrint)
		Me.Picture1.Controls.Add(Me.chkShowHideHeadings)
		Me.Picture1.Controls.Add(Me.cmbKeyBoard)
		Me.Picture1.Controls.Add(Me.PicInsImg)
		Me.Picture1.Controls.Add(Me.cmdSave)
		Me.Picture1.Controls.Add(Me.Combo1)
		Me.Picture1.Controls.Add(Me.txtCols)
		Me.Picture1.Controls.Add(Me.txtColStart)
		Me.Picture1.Controls.Add(Me.txtColEnd)
		Me.Picture1.Controls.Add(Me.txtChars)
		Me.Picture1.Controls.Add(Me.txtWords)
		Me.Picture1.Controls.Add(Me.ChkHideText)
		Me.Picture1.Controls.Add(Me.cmdSpellOptions)
		Me.Picture1.Controls.Add(Me.cmdLocalOpen)
		Me.Picture1.Controls.Add(Me.cmdNew)
		Me.Picture1.Controls.Add(Me.Combo2)
		Me.Picture1.Controls.Add(Me.Labeldep)
		Me.Picture1.Controls.Add(Me.cmdqprint)
		Me.Picture1.Controls.Add(Me.txtdepth)
		Me.Picture1.Controls.Add(Me.cmdOnRequest)
		Me.Picture1.Controls.Add(Me.cmdProf)
		Me.Picture1.Controls.Add(Me.cmdPrintPrev)
		Me.Picture1.Controls.Add(Me.Label7)
		Me.Picture1.Controls.Add(Me.Label10)
		Me.Picture1.Controls.Add(Me.Label1)
		Me.Picture1.Controls.Add(Me.Label3)
		Me.Picture1.Controls.Add(Me.Label4)
		Me.Picture1.Controls.Add(Me.Label5)
		Me.Picture1.Controls.Add(Me.lblWords)
		Me.Picture1.Controls.Add(Me.lblchr)
		Me.Picture1.Controls.Add(Me.Label6)
		Me.Picture1.Controls.Add(Me.Label9)
		Me.Picture1.Controls.Add(Me.Label8)
		Me.Picture1.Controls.Add(Me.Label2)
		Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Picture1.Location = New System.Drawing.Point(0, 24)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture1.Size = New System.Drawing.Size(995, 35)
		Me.Picture1.TabIndex = 2
		Me.Picture1.TabStop = True
		'
		'Combo3
		'
		Me.Combo3.BackColor = System.Drawing.SystemColors.Window
		Me.Combo3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo3.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8"})
		Me.Combo3.Location = New System.Drawing.Point(520, 11)
		Me.Combo3.Name = "Combo3"
		Me.Combo3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo3.Size = New System.Drawing.Size(65, 22)
		Me.Combo3.TabIndex = 4
		'
		'PicInsImg
		'
		Me.PicInsImg.BackColor = System.Drawing.SystemColors.Control
		Me.PicInsImg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PicInsImg.Cursor = System.Windows.Forms.Cursors.Default
		Me.PicInsImg.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PicInsImg.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PicInsImg.Location = New System.Drawing.Point(6, 43)
		Me.PicInsImg.Name = "PicInsImg"
		Me.PicInsImg.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PicInsImg.Size = New System.Drawing.Size(29, 17)
		Me.PicInsImg.TabIndex = 22
		Me.PicInsImg.TabStop = False
		Me.PicInsImg.Visible = False
		'
		'Combo1
		'
		Me.Combo1.BackColor = System.Drawing.SystemColors.Window
		Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo1.Location = New System.Drawing.Point(435, 11)
		Me.Combo1.Name = "Combo1"
		Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo1.Size = New System.Drawing.Size(81, 22)
		Me.Combo1.TabIndex = 20
		'
		'txtCols
		'
		Me.txtCols.AcceptsReturn = True
		Me.txtCols.BackColor = System.Drawing.SystemColors.Window
		Me.txtCols.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtCols.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCols.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCols.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCols.Location = New System.Drawing.Point(522, 12)
		Me.txtCols.MaxLength = 1
		Me.txtCols.Name = "txtCols"
		Me.txtCols.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCols.Size = New System.Drawing.Size(17, 20)
		Me.txtCols.TabIndex = 19
		Me.txtCols.Text = "2"
		Me.txtCols.Visible = False
		'
		'txtColStart
		'
		Me.txtColStart.AcceptsReturn = True
		Me.txtColStart.BackColor = System.Drawing.SystemColors.Window
		Me.txtColStart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtColStart.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtColStart.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtColStart.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtColStart.Location = New System.Drawing.Point(546, 12)
		Me.txtColStart.MaxLength = 1
		Me.txtColStart.Name = "txtColStart"
		Me.txtColStart.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtColStart.Size = New System.Drawing.Size(17, 20)
		Me.txtColStart.TabIndex = 18
		Me.txtColStart.Text = "1"
		Me.txtColStart.Visible = False
		'
		'txtColEnd
		'
		Me.txtColEnd.AcceptsReturn = True
		Me.txtColEnd.BackColor = System.Drawing.SystemColors.Window
		Me.txtColEnd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtColEnd.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtColEnd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtColEnd.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtColEnd.Location = New System.Drawing.Point(570, 12)
		Me.txtColEnd.MaxLength = 1
		Me.txtColEnd.Name = "txtColEnd"
		Me.txtColEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtColEnd.Size = New System.Drawing.Size(17, 20)
		Me.txtColEnd.TabIndex = 17
		Me.txtColEnd.Text = "2"
		Me.txtColEnd.Visible = False
		'
		'txtChars
		'
		Me.txtChars.AcceptsReturn = True
		Me.txtChars.BackColor = System.Drawing.SystemColors.Window
		Me.txtChars.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtChars.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtChars.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtChars.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtChars.Location = New System.Drawing.Point(269, 12)
		Me.txtChars.MaxLength = 0
		Me.txtChars.Name = "txtChars"
		Me.txtChars.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtChars.Size = New System.Drawing.Size(39, 20)
		Me.txtChars.TabIndex = 16
		Me.txtChars.Visible = False
		'
		'txtWords
		'
		Me.txtWords.AcceptsReturn = True
		Me.txtWords.BackColor = System.Drawing.SystemColors.Window
		Me.txtWords.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtWords.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtWords.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtWords.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtWords.Location = New System.Drawing.Point(314, 12)
		Me.txtWords.MaxLength = 0
		Me.txtWords.Name = "txtWords"
		Me.txtWords.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtWords.Size = New System.Drawing.Size(29, 20)
		Me.txtWords.TabIndex = 15
		'
		'Combo2
		'
		Me.Combo2.BackColor = System.Drawing.SystemColors.Window
		Me.Combo2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo2.Items.AddRange(New Object() {"Hindi", "English", "Gujrati"})
		Me.Combo2.Location = New System.Drawing.Point(751, 13)
		Me.Combo2.Name = "Combo2"
		Me.Combo2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo2.Size = New System.Drawing.Size(66, 22)
		Me.Combo2.TabIndex = 10
		Me.Combo2.Text = "Combo2"
		'
		'Labeldep
		'
		Me.Labeldep.AcceptsReturn = True
		Me.Labeldep.BackColor = System.Drawing.SystemColors.Window
		Me.Labeldep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Labeldep.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Labeldep.Enabled = False
		Me.Labeldep.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Labeldep.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Labeldep.Location = New System.Drawing.Point(595, 13)
		Me.Labeldep.MaxLength = 0
		Me.Labeldep.Name = "Labeldep"
		Me.Labeldep.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Labeldep.Size = New System.Drawing.Size(26, 20)
		Me.Labeldep.TabIndex = 9
		Me.Labeldep.Visible = False
		'
		'txtdepth
		'
		Me.txtdepth.AcceptsReturn = True
		Me.txtdepth.BackColor = System.Drawing.SystemColors.Window
		Me.txtdepth.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtdepth.Enabled = False
		Me.txtdepth.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtdepth.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtdepth.Location = New System.Drawing.Point(595, 13)
		Me.txtdepth.MaxLength = 0
		Me.txtdepth.Multiline = True
		Me.txtdepth.Name = "txtdepth"
		Me.txtdepth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtdepth.Size = New System.Drawing.Size(26, 21)
		Me.txtdepth.TabIndex = 7
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.Highlight
		Me.Label7.Location = New System.Drawing.Point(595, 13)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(18, 21)
		Me.Label7.TabIndex = 36
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label7.Visible = False
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.Color.Transparent
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.Highlight
		Me.Label10.Location = New System.Drawing.Point(355, -1)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(84, 17)
		Me.Label10.TabIndex = 35
		Me.Label10.Text = "Keyboard"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.Highlight
		Me.Label1.Location = New System.Drawing.Point(438, -1)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(86, 17)
		Me.Label1.TabIndex = 34
		Me.Label1.Text = "Style Sheet"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.Highlight
		Me.Label3.Location = New System.Drawing.Point(520, -1)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(53, 17)
		Me.Label3.TabIndex = 33
		Me.Label3.Text = "Columns"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.Highlight
		Me.Label4.Location = New System.Drawing.Point(536, -1)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(35, 20)
		Me.Label4.TabIndex = 32
		Me.Label4.Text = "Start"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label4.Visible = False
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.Highlight
		Me.Label5.Location = New System.Drawing.Point(562, -1)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(28, 21)
		Me.Label5.TabIndex = 31
		Me.Label5.Text = "End"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label5.Visible = False
		'
		'lblWords
		'
		Me.lblWords.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.lblWords.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWords.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWords.ForeColor = System.Drawing.SystemColors.Highlight
		Me.lblWords.Location = New System.Drawing.Point(316, -1)
		Me.lblWords.Name = "lblWords"
		Me.lblWords.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWords.Size = New System.Drawing.Size(33, 20)
		Me.lblWords.TabIndex = 30
		Me.lblWords.Text = "Words"
		'
		'lblchr
		'
		Me.lblchr.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.lblchr.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblchr.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblchr.ForeColor = System.Drawing.SystemColors.Highlight
		Me.lblchr.Location = New System.Drawing.Point(274, -1)
		Me.lblchr.Name = "lblchr"
		Me.lblchr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblchr.Size = New System.Drawing.Size(22, 12)
		Me.lblchr.TabIndex = 29
		Me.lblchr.Text = "Chars"
		Me.lblchr.Visible = False
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.Color.Transparent
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.Highlight
		Me.Label6.Location = New System.Drawing.Point(592, 0)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(53, 15)
		Me.Label6.TabIndex = 28
		Me.Label6.Text = "Depth(CM)"
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.Highlight
		Me.Label9.Location = New System.Drawing.Point(640, 13)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(25, 22)
		Me.Label9.TabIndex = 27
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.Color.Transparent
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.Highlight
		Me.Label8.Location = New System.Drawing.Point(648, 0)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(38, 12)
		Me.Label8.TabIndex = 26
		Me.Label8.Text = "Line"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.Highlight
		Me.Label2.Location = New System.Drawing.Point(751, 0)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(74, 15)
		Me.Label2.TabIndex = 25
		Me.Label2.Text = "Set Language"
		'
		'txtRomanNews
		'
		Me.txtRomanNews.AcceptsReturn = True
		Me.txtRomanNews.BackColor = System.Drawing.Color.White
		Me.txtRomanNews.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtRomanNews.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRomanNews.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRomanNews.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRomanNews.Location = New System.Drawing.Point(581, 57)
		Me.txtRomanNews.MaxLength = 0
		Me.txtRomanNews.Multiline = True
		Me.txtRomanNews.Name = "txtRomanNews"
		Me.txtRomanNews.ReadOnly = True
		Me.txtRomanNews.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRomanNews.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtRomanNews.Size = New System.Drawing.Size(256, 589)
		Me.txtRomanNews.TabIndex = 0
		Me.txtRomanNews.Visible = False
		'
		'sac
		'
		Me.sac.Enabled = True
		'
		'_RichHeading_0
		'
		Me._RichHeading_0.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me._RichHeading_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.RichHeading.SetIndex(Me._RichHeading_0, CType(0, Short))
		Me._RichHeading_0.Location = New System.Drawing.Point(104, 96)
		Me._RichHeading_0.Name = "_RichHeading_0"
		Me._RichHeading_0.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
		Me._RichHeading_0.Size = New System.Drawing.Size(272, 30)
		Me._RichHeading_0.TabIndex = 38
		Me._RichHeading_0.Text = ""
		Me._RichHeading_0.Visible = False
		'
		'_lblHStylePointer_0
		'
		Me._lblHStylePointer_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblHStylePointer_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblHStylePointer_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblHStylePointer_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHStylePointer.SetIndex(Me._lblHStylePointer_0, CType(0, Short))
		Me._lblHStylePointer_0.Location = New System.Drawing.Point(0, 24)
		Me._lblHStylePointer_0.Name = "_lblHStylePointer_0"
		Me._lblHStylePointer_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblHStylePointer_0.Size = New System.Drawing.Size(24, 11)
		Me._lblHStylePointer_0.TabIndex = 44
		Me._lblHStylePointer_0.Visible = False
		'
		'_lblCondensedPointer_0
		'
		Me._lblCondensedPointer_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblCondensedPointer_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCondensedPointer_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCondensedPointer_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCondensedPointer.SetIndex(Me._lblCondensedPointer_0, CType(0, Short))
		Me._lblCondensedPointer_0.Location = New System.Drawing.Point(0, 24)
		Me._lblCondensedPointer_0.Name = "_lblCondensedPointer_0"
		Me._lblCondensedPointer_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCondensedPointer_0.Size = New System.Drawing.Size(26, 12)
		Me._lblCondensedPointer_0.TabIndex = 43
		Me._lblCondensedPointer_0.Visible = False
		'
		'_lblHScriptSizePointer_0
		'
		Me._lblHScriptSizePointer_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblHScriptSizePointer_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblHScriptSizePointer_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblHScriptSizePointer_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHScriptSizePointer.SetIndex(Me._lblHScriptSizePointer_0, CType(0, Short))
		Me._lblHScriptSizePointer_0.Location = New System.Drawing.Point(0, 24)
		Me._lblHScriptSizePointer_0.Name = "_lblHScriptSizePointer_0"
		Me._lblHScriptSizePointer_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblHScriptSizePointer_0.Size = New System.Drawing.Size(28, 12)
		Me._lblHScriptSizePointer_0.TabIndex = 42
		Me._lblHScriptSizePointer_0.Visible = False
		'
		'_lblHAllignmentPointer_0
		'
		Me._lblHAllignmentPointer_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblHAllignmentPointer_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblHAllignmentPointer_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblHAllignmentPointer_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHAllignmentPointer.SetIndex(Me._lblHAllignmentPointer_0, CType(0, Short))
		Me._lblHAllignmentPointer_0.Location = New System.Drawing.Point(0, 24)
		Me._lblHAllignmentPointer_0.Name = "_lblHAllignmentPointer_0"
		Me._lblHAllignmentPointer_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblHAllignmentPointer_0.Size = New System.Drawing.Size(26, 12)
		Me._lblHAllignmentPointer_0.TabIndex = 41
		Me._lblHAllignmentPointer_0.Visible = False
		'
		'_lblHeading_0
		'
		Me._lblHeading_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblHeading_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblHeading_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblHeading_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHeading.SetIndex(Me._lblHeading_0, CType(0, Short))
		Me._lblHeading_0.Location = New System.Drawing.Point(8, 64)
		Me._lblHeading_0.Name = "_lblHeading_0"
		Me._lblHeading_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblHeading_0.Size = New System.Drawing.Size(32, 41)
		Me._lblHeading_0.TabIndex = 37
		Me._lblHeading_0.Visible = False
		'
		'Timer1
		'
		Me.Timer1.Interval = 10000
		'
		'text1
		'
		Me.text1.Location = New System.Drawing.Point(33, 61)
		Me.text1.Name = "text1"
		Me.text1.Size = New System.Drawing.Size(805, 588)
		Me.text1.TabIndex = 52
		Me.text1.Text = ""
		'
		'frmtestvb
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(995, 666)
		Me.Controls.Add(Me.cmdexit)
		Me.Controls.Add(Me.text1)
		Me.Controls.Add(Me.cmdPic)
		Me.Controls.Add(Me.cmdsave2)
		Me.Controls.Add(Me.cmbversion)
		Me.Controls.Add(Me.cmdsave1)
		Me.Controls.Add(Me.picLines)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.txtRomanNews)
		Me.Controls.Add(Me._lblHStylePointer_0)
		Me.Controls.Add(Me._lblCondensedPointer_0)
		Me.Controls.Add(Me._lblHScriptSizePointer_0)
		Me.Controls.Add(Me._lblHAllignmentPointer_0)
		Me.Controls.Add(Me._lblHeading_0)
		Me.Controls.Add(Me.MainMenu1)
		Me.Controls.Add(Me._RichHeading_0)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(-1, 18)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmtestvb"
		Me.Text = "Writer"
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		CType(Me.picLines, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		CType(Me.PicInsImg, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblCondensedPointer, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblHAllignmentPointer, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblHScriptSizePointer, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblHStylePointer, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblHeading, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.RichHeading, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
