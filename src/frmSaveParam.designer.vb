<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSaveParam
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents DTPickerSubmit As AxMSComCtl2.AxDTPicker
	Public WithEvents txtSlug As System.Windows.Forms.RichTextBox
	Public WithEvents ListView5 As System.Windows.Forms.ListView
	Public WithEvents Check2 As System.Windows.Forms.CheckBox
	Public WithEvents Option3 As System.Windows.Forms.RadioButton
	Public WithEvents Option2 As System.Windows.Forms.RadioButton
	Public WithEvents Option1 As System.Windows.Forms.RadioButton
	Public WithEvents ListView1 As System.Windows.Forms.ListView
	Public WithEvents ListView3 As System.Windows.Forms.ListView
	Public WithEvents ListView4 As System.Windows.Forms.ListView
	Public WithEvents ListView2 As System.Windows.Forms.ListView
	Public WithEvents DONE As System.Windows.Forms.Button
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents lstsubcategory1 As System.Windows.Forms.ListBox
	Public WithEvents lstcategory1 As System.Windows.Forms.ListBox
	Public CommonDialog2Open As System.Windows.Forms.OpenFileDialog
	Public CommonDialog2Save As System.Windows.Forms.SaveFileDialog
	Public CommonDialog2Font As System.Windows.Forms.FontDialog
	Public CommonDialog2Color As System.Windows.Forms.ColorDialog
	Public CommonDialog2Print As System.Windows.Forms.PrintDialog
	Public WithEvents chkLocalSave As System.Windows.Forms.CheckBox
	Public WithEvents lstcenters1 As System.Windows.Forms.ListBox
	Public WithEvents lstCenters As System.Windows.Forms.ListBox
	Public WithEvents txtReferences As System.Windows.Forms.TextBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmbPriority As System.Windows.Forms.ComboBox
	Public WithEvents lstSubCategory As System.Windows.Forms.ListBox
	Public WithEvents lstCategory As System.Windows.Forms.ListBox
	Public WithEvents txtKeywords As System.Windows.Forms.TextBox
	Public WithEvents desk1 As System.Windows.Forms.ComboBox
	Public WithEvents chkTempSave As System.Windows.Forms.CheckBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents _Label1_6 As System.Windows.Forms.Label
	Public WithEvents _Label1_5 As System.Windows.Forms.Label
	Public WithEvents _Label1_4 As System.Windows.Forms.Label
	Public WithEvents _Label1_3 As System.Windows.Forms.Label
	Public WithEvents _Label1_2 As System.Windows.Forms.Label
	Public WithEvents _Label1_1 As System.Windows.Forms.Label
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
	Public WithEvents Label1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSaveParam))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DTPickerSubmit = New AxMSComCtl2.AxDTPicker
        Me.txtSlug = New System.Windows.Forms.RichTextBox
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.ListView5 = New System.Windows.Forms.ListView
        Me.Check2 = New System.Windows.Forms.CheckBox
        Me.Option3 = New System.Windows.Forms.RadioButton
        Me.Option2 = New System.Windows.Forms.RadioButton
        Me.Option1 = New System.Windows.Forms.RadioButton
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ListView3 = New System.Windows.Forms.ListView
        Me.ListView4 = New System.Windows.Forms.ListView
        Me.ListView2 = New System.Windows.Forms.ListView
        Me.DONE = New System.Windows.Forms.Button
        Me.Check1 = New System.Windows.Forms.CheckBox
        Me.lstsubcategory1 = New System.Windows.Forms.ListBox
        Me.lstcategory1 = New System.Windows.Forms.ListBox
        Me.CommonDialog2Open = New System.Windows.Forms.OpenFileDialog
        Me.CommonDialog2Save = New System.Windows.Forms.SaveFileDialog
        Me.CommonDialog2Font = New System.Windows.Forms.FontDialog
        Me.CommonDialog2Color = New System.Windows.Forms.ColorDialog
        Me.CommonDialog2Print = New System.Windows.Forms.PrintDialog
        Me.chkLocalSave = New System.Windows.Forms.CheckBox
        Me.lstcenters1 = New System.Windows.Forms.ListBox
        Me.lstCenters = New System.Windows.Forms.ListBox
        Me.txtReferences = New System.Windows.Forms.TextBox
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmbPriority = New System.Windows.Forms.ComboBox
        Me.lstSubCategory = New System.Windows.Forms.ListBox
        Me.lstCategory = New System.Windows.Forms.ListBox
        Me.txtKeywords = New System.Windows.Forms.TextBox
        Me.desk1 = New System.Windows.Forms.ComboBox
        Me.chkTempSave = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me._Label1_6 = New System.Windows.Forms.Label
        Me._Label1_5 = New System.Windows.Forms.Label
        Me._Label1_4 = New System.Windows.Forms.Label
        Me._Label1_3 = New System.Windows.Forms.Label
        Me._Label1_2 = New System.Windows.Forms.Label
        Me._Label1_1 = New System.Windows.Forms.Label
        Me._Label1_0 = New System.Windows.Forms.Label
        Me.Label1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        CType(Me.DTPickerSubmit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DTPickerSubmit
        '
        Me.DTPickerSubmit.Location = New System.Drawing.Point(255, 393)
        Me.DTPickerSubmit.Name = "DTPickerSubmit"
        Me.DTPickerSubmit.OcxState = CType(resources.GetObject("DTPickerSubmit.OcxState"), System.Windows.Forms.AxHost.State)
        Me.DTPickerSubmit.Size = New System.Drawing.Size(110, 23)
        Me.DTPickerSubmit.TabIndex = 34
        '
        'txtSlug
        '
        Me.txtSlug.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSlug.Location = New System.Drawing.Point(96, 56)
        Me.txtSlug.Multiline = False
        Me.txtSlug.Name = "txtSlug"
        Me.txtSlug.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtSlug.Size = New System.Drawing.Size(241, 33)
        Me.txtSlug.TabIndex = 32
        Me.txtSlug.Text = ""
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.ListView5)
        Me.Frame1.Controls.Add(Me.Check2)
        Me.Frame1.Controls.Add(Me.Option3)
        Me.Frame1.Controls.Add(Me.Option2)
        Me.Frame1.Controls.Add(Me.Option1)
        Me.Frame1.Controls.Add(Me.ListView1)
        Me.Frame1.Controls.Add(Me.ListView3)
        Me.Frame1.Controls.Add(Me.ListView4)
        Me.Frame1.Controls.Add(Me.ListView2)
        Me.Frame1.Controls.Add(Me.DONE)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(5, 205)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(354, 174)
        Me.Frame1.TabIndex = 22
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Page Assignment"
        '
        'ListView5
        '
        Me.ListView5.BackColor = System.Drawing.SystemColors.Window
        Me.ListView5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListView5.GridLines = True
        Me.ListView5.LabelEdit = True
        Me.ListView5.Location = New System.Drawing.Point(8, 32)
        Me.ListView5.Name = "ListView5"
        Me.ListView5.Size = New System.Drawing.Size(329, 137)
        Me.ListView5.TabIndex = 33
        Me.ListView5.UseCompatibleStateImageBehavior = False
        Me.ListView5.View = System.Windows.Forms.View.Details
        Me.ListView5.Visible = False
        '
        'Check2
        '
        Me.Check2.BackColor = System.Drawing.SystemColors.Control
        Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check2.Location = New System.Drawing.Point(8, 16)
        Me.Check2.Name = "Check2"
        Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check2.Size = New System.Drawing.Size(81, 19)
        Me.Check2.TabIndex = 31
        Me.Check2.Text = "Select all"
        Me.Check2.UseVisualStyleBackColor = False
        '
        'Option3
        '
        Me.Option3.BackColor = System.Drawing.SystemColors.Control
        Me.Option3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option3.Location = New System.Drawing.Point(256, 14)
        Me.Option3.Name = "Option3"
        Me.Option3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option3.Size = New System.Drawing.Size(69, 16)
        Me.Option3.TabIndex = 27
        Me.Option3.TabStop = True
        Me.Option3.Text = "Group"
        Me.Option3.UseVisualStyleBackColor = False
        '
        'Option2
        '
        Me.Option2.BackColor = System.Drawing.SystemColors.Control
        Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option2.Location = New System.Drawing.Point(152, 13)
        Me.Option2.Name = "Option2"
        Me.Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option2.Size = New System.Drawing.Size(96, 16)
        Me.Option2.TabIndex = 26
        Me.Option2.TabStop = True
        Me.Option2.Text = "Page Details"
        Me.Option2.UseVisualStyleBackColor = False
        Me.Option2.Visible = False
        '
        'Option1
        '
        Me.Option1.BackColor = System.Drawing.SystemColors.Control
        Me.Option1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1.Location = New System.Drawing.Point(88, 13)
        Me.Option1.Name = "Option1"
        Me.Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option1.Size = New System.Drawing.Size(65, 16)
        Me.Option1.TabIndex = 25
        Me.Option1.TabStop = True
        Me.Option1.Text = "Edition"
        Me.Option1.UseVisualStyleBackColor = False
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.SystemColors.Window
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.LabelEdit = True
        Me.ListView1.Location = New System.Drawing.Point(7, 33)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(327, 137)
        Me.ListView1.TabIndex = 23
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'ListView3
        '
        Me.ListView3.BackColor = System.Drawing.SystemColors.Window
        Me.ListView3.CheckBoxes = True
        Me.ListView3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListView3.FullRowSelect = True
        Me.ListView3.GridLines = True
        Me.ListView3.LabelEdit = True
        Me.ListView3.Location = New System.Drawing.Point(6, 30)
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Size = New System.Drawing.Size(327, 137)
        Me.ListView3.TabIndex = 28
        Me.ListView3.UseCompatibleStateImageBehavior = False
        '
        'ListView4
        '
        Me.ListView4.BackColor = System.Drawing.SystemColors.Window
        Me.ListView4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListView4.FullRowSelect = True
        Me.ListView4.GridLines = True
        Me.ListView4.LabelEdit = True
        Me.ListView4.LabelWrap = False
        Me.ListView4.Location = New System.Drawing.Point(8, 32)
        Me.ListView4.Name = "ListView4"
        Me.ListView4.Size = New System.Drawing.Size(329, 137)
        Me.ListView4.TabIndex = 29
        Me.ListView4.UseCompatibleStateImageBehavior = False
        '
        'ListView2
        '
        Me.ListView2.BackColor = System.Drawing.SystemColors.HighlightText
        Me.ListView2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.LabelEdit = True
        Me.ListView2.LabelWrap = False
        Me.ListView2.Location = New System.Drawing.Point(5, 29)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(329, 137)
        Me.ListView2.TabIndex = 24
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'DONE
        '
        Me.DONE.BackColor = System.Drawing.SystemColors.Control
        Me.DONE.Cursor = System.Windows.Forms.Cursors.Default
        Me.DONE.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DONE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DONE.Location = New System.Drawing.Point(80, 16)
        Me.DONE.Name = "DONE"
        Me.DONE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DONE.Size = New System.Drawing.Size(268, 16)
        Me.DONE.TabIndex = 30
        Me.DONE.Text = "DONE"
        Me.DONE.UseVisualStyleBackColor = False
        Me.DONE.Visible = False
        '
        'Check1
        '
        Me.Check1.BackColor = System.Drawing.SystemColors.Control
        Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.Location = New System.Drawing.Point(144, 128)
        Me.Check1.Name = "Check1"
        Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check1.Size = New System.Drawing.Size(81, 13)
        Me.Check1.TabIndex = 20
        Me.Check1.Text = "Select all"
        Me.Check1.UseVisualStyleBackColor = False
        '
        'lstsubcategory1
        '
        Me.lstsubcategory1.BackColor = System.Drawing.SystemColors.Window
        Me.lstsubcategory1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstsubcategory1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstsubcategory1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstsubcategory1.ItemHeight = 14
        Me.lstsubcategory1.Location = New System.Drawing.Point(107, 474)
        Me.lstsubcategory1.Name = "lstsubcategory1"
        Me.lstsubcategory1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstsubcategory1.Size = New System.Drawing.Size(30, 18)
        Me.lstsubcategory1.TabIndex = 19
        Me.lstsubcategory1.Visible = False
        '
        'lstcategory1
        '
        Me.lstcategory1.BackColor = System.Drawing.SystemColors.Window
        Me.lstcategory1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstcategory1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstcategory1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstcategory1.ItemHeight = 14
        Me.lstcategory1.Location = New System.Drawing.Point(202, 472)
        Me.lstcategory1.Name = "lstcategory1"
        Me.lstcategory1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstcategory1.Size = New System.Drawing.Size(53, 18)
        Me.lstcategory1.TabIndex = 18
        Me.lstcategory1.Visible = False
        '
        'chkLocalSave
        '
        Me.chkLocalSave.BackColor = System.Drawing.SystemColors.Control
        Me.chkLocalSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkLocalSave.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLocalSave.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkLocalSave.Location = New System.Drawing.Point(122, 418)
        Me.chkLocalSave.Name = "chkLocalSave"
        Me.chkLocalSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkLocalSave.Size = New System.Drawing.Size(100, 28)
        Me.chkLocalSave.TabIndex = 17
        Me.chkLocalSave.Text = "Personal Save"
        Me.chkLocalSave.UseVisualStyleBackColor = False
        '
        'lstcenters1
        '
        Me.lstcenters1.BackColor = System.Drawing.SystemColors.Window
        Me.lstcenters1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstcenters1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstcenters1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstcenters1.ItemHeight = 14
        Me.lstcenters1.Location = New System.Drawing.Point(-9, 473)
        Me.lstcenters1.Name = "lstcenters1"
        Me.lstcenters1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstcenters1.Size = New System.Drawing.Size(166, 18)
        Me.lstcenters1.TabIndex = 14
        Me.lstcenters1.Visible = False
        '
        'lstCenters
        '
        Me.lstCenters.BackColor = System.Drawing.SystemColors.Window
        Me.lstCenters.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstCenters.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCenters.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstCenters.ItemHeight = 14
        Me.lstCenters.Location = New System.Drawing.Point(224, 88)
        Me.lstCenters.Name = "lstCenters"
        Me.lstCenters.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstCenters.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstCenters.Size = New System.Drawing.Size(133, 46)
        Me.lstCenters.TabIndex = 5
        '
        'txtReferences
        '
        Me.txtReferences.AcceptsReturn = True
        Me.txtReferences.BackColor = System.Drawing.SystemColors.Window
        Me.txtReferences.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtReferences.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReferences.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReferences.Location = New System.Drawing.Point(96, 32)
        Me.txtReferences.MaxLength = 0
        Me.txtReferences.Name = "txtReferences"
        Me.txtReferences.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtReferences.Size = New System.Drawing.Size(241, 21)
        Me.txtReferences.TabIndex = 1
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(301, 422)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(59, 22)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(232, 424)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(59, 22)
        Me.cmdSave.TabIndex = 6
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmbPriority
        '
        Me.cmbPriority.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPriority.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPriority.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPriority.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPriority.Location = New System.Drawing.Point(96, 96)
        Me.cmbPriority.Name = "cmbPriority"
        Me.cmbPriority.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPriority.Size = New System.Drawing.Size(75, 22)
        Me.cmbPriority.TabIndex = 2
        Me.cmbPriority.Text = "Low"
        '
        'lstSubCategory
        '
        Me.lstSubCategory.BackColor = System.Drawing.SystemColors.Window
        Me.lstSubCategory.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstSubCategory.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSubCategory.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstSubCategory.ItemHeight = 14
        Me.lstSubCategory.Location = New System.Drawing.Point(192, 152)
        Me.lstSubCategory.Name = "lstSubCategory"
        Me.lstSubCategory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstSubCategory.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstSubCategory.Size = New System.Drawing.Size(166, 46)
        Me.lstSubCategory.TabIndex = 4
        '
        'lstCategory
        '
        Me.lstCategory.BackColor = System.Drawing.SystemColors.Window
        Me.lstCategory.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstCategory.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCategory.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstCategory.ItemHeight = 14
        Me.lstCategory.Location = New System.Drawing.Point(0, 152)
        Me.lstCategory.Name = "lstCategory"
        Me.lstCategory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstCategory.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstCategory.Size = New System.Drawing.Size(178, 46)
        Me.lstCategory.TabIndex = 3
        '
        'txtKeywords
        '
        Me.txtKeywords.AcceptsReturn = True
        Me.txtKeywords.BackColor = System.Drawing.SystemColors.Window
        Me.txtKeywords.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKeywords.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKeywords.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKeywords.Location = New System.Drawing.Point(96, 0)
        Me.txtKeywords.MaxLength = 0
        Me.txtKeywords.Name = "txtKeywords"
        Me.txtKeywords.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKeywords.Size = New System.Drawing.Size(241, 27)
        Me.txtKeywords.TabIndex = 0
        '
        'desk1
        '
        Me.desk1.BackColor = System.Drawing.SystemColors.Window
        Me.desk1.Cursor = System.Windows.Forms.Cursors.Default
        Me.desk1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.desk1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.desk1.Location = New System.Drawing.Point(14, 393)
        Me.desk1.Name = "desk1"
        Me.desk1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.desk1.Size = New System.Drawing.Size(107, 22)
        Me.desk1.TabIndex = 21
        Me.desk1.Text = "Select a Desk"
        Me.desk1.Visible = False
        '
        'chkTempSave
        '
        Me.chkTempSave.BackColor = System.Drawing.SystemColors.Control
        Me.chkTempSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTempSave.Enabled = False
        Me.chkTempSave.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTempSave.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkTempSave.Location = New System.Drawing.Point(14, 418)
        Me.chkTempSave.Name = "chkTempSave"
        Me.chkTempSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTempSave.Size = New System.Drawing.Size(84, 28)
        Me.chkTempSave.TabIndex = 15
        Me.chkTempSave.Text = "Temp Save"
        Me.chkTempSave.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(132, 393)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(114, 22)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "Submition Date"
        '
        '_Label1_6
        '
        Me._Label1_6.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_6, CType(6, Short))
        Me._Label1_6.Location = New System.Drawing.Point(11, 62)
        Me._Label1_6.Name = "_Label1_6"
        Me._Label1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_6.Size = New System.Drawing.Size(72, 23)
        Me._Label1_6.TabIndex = 16
        Me._Label1_6.Text = "Slug"
        '
        '_Label1_5
        '
        Me._Label1_5.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_5, CType(5, Short))
        Me._Label1_5.Location = New System.Drawing.Point(176, 91)
        Me._Label1_5.Name = "_Label1_5"
        Me._Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_5.Size = New System.Drawing.Size(56, 15)
        Me._Label1_5.TabIndex = 13
        Me._Label1_5.Text = "Center(s)"
        '
        '_Label1_4
        '
        Me._Label1_4.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_4, CType(4, Short))
        Me._Label1_4.Location = New System.Drawing.Point(8, 32)
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_4.Size = New System.Drawing.Size(56, 23)
        Me._Label1_4.TabIndex = 12
        Me._Label1_4.Text = "References"
        '
        '_Label1_3
        '
        Me._Label1_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_3, CType(3, Short))
        Me._Label1_3.Location = New System.Drawing.Point(248, 136)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(72, 13)
        Me._Label1_3.TabIndex = 11
        Me._Label1_3.Text = "Sub Category"
        '
        '_Label1_2
        '
        Me._Label1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_2, CType(2, Short))
        Me._Label1_2.Location = New System.Drawing.Point(8, 128)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(72, 14)
        Me._Label1_2.TabIndex = 10
        Me._Label1_2.Text = "Category"
        '
        '_Label1_1
        '
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_1, CType(1, Short))
        Me._Label1_1.Location = New System.Drawing.Point(10, 96)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(63, 23)
        Me._Label1_1.TabIndex = 9
        Me._Label1_1.Text = "Priority"
        '
        '_Label1_0
        '
        Me._Label1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_0, CType(0, Short))
        Me._Label1_0.Location = New System.Drawing.Point(8, 2)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(72, 18)
        Me._Label1_0.TabIndex = 8
        Me._Label1_0.Text = "KeyWords"
        '
        'frmSaveParam
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(377, 453)
        Me.Controls.Add(Me.DTPickerSubmit)
        Me.Controls.Add(Me.txtSlug)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Check1)
        Me.Controls.Add(Me.lstsubcategory1)
        Me.Controls.Add(Me.lstcategory1)
        Me.Controls.Add(Me.chkLocalSave)
        Me.Controls.Add(Me.lstcenters1)
        Me.Controls.Add(Me.lstCenters)
        Me.Controls.Add(Me.txtReferences)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmbPriority)
        Me.Controls.Add(Me.lstSubCategory)
        Me.Controls.Add(Me.lstCategory)
        Me.Controls.Add(Me.txtKeywords)
        Me.Controls.Add(Me.desk1)
        Me.Controls.Add(Me.chkTempSave)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me._Label1_6)
        Me.Controls.Add(Me._Label1_5)
        Me.Controls.Add(Me._Label1_4)
        Me.Controls.Add(Me._Label1_3)
        Me.Controls.Add(Me._Label1_2)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me._Label1_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSaveParam"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Save Parameters"
        CType(Me.DTPickerSubmit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
