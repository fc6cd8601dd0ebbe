<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmCheck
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
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents cmdIgnoreAll As System.Windows.Forms.Button
	Public WithEvents cmdAdd As System.Windows.Forms.Button
	Public WithEvents txtChangeTo As System.Windows.Forms.TextBox
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdIgnore As System.Windows.Forms.Button
	Public WithEvents cmdChange As System.Windows.Forms.Button
	Public WithEvents txtWord As System.Windows.Forms.TextBox
	Public WithEvents lstSuggestions As System.Windows.Forms.ListBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Command1 = New System.Windows.Forms.Button
		Me.cmdIgnoreAll = New System.Windows.Forms.Button
		Me.cmdAdd = New System.Windows.Forms.Button
		Me.txtChangeTo = New System.Windows.Forms.TextBox
		Me.cmdClose = New System.Windows.Forms.Button
		Me.cmdIgnore = New System.Windows.Forms.Button
		Me.cmdChange = New System.Windows.Forms.Button
		Me.txtWord = New System.Windows.Forms.TextBox
		Me.lstSuggestions = New System.Windows.Forms.ListBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.Command1.BackColor = System.Drawing.SystemColors.Control
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Command1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Location = New System.Drawing.Point(281, 49)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(83, 22)
		Me.Command1.TabIndex = 11
		Me.Command1.Text = "C&hange All"
		Me.Command1.UseVisualStyleBackColor = False
		Me.cmdIgnoreAll.BackColor = System.Drawing.SystemColors.Control
		Me.cmdIgnoreAll.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdIgnoreAll.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdIgnoreAll.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdIgnoreAll.Location = New System.Drawing.Point(282, 104)
		Me.cmdIgnoreAll.Name = "cmdIgnoreAll"
		Me.cmdIgnoreAll.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdIgnoreAll.Size = New System.Drawing.Size(81, 22)
		Me.cmdIgnoreAll.TabIndex = 10
		Me.cmdIgnoreAll.Text = "Ignore A&ll"
		Me.cmdIgnoreAll.UseVisualStyleBackColor = False
		Me.cmdAdd.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAdd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAdd.Location = New System.Drawing.Point(281, 131)
		Me.cmdAdd.Name = "cmdAdd"
		Me.cmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAdd.Size = New System.Drawing.Size(81, 22)
		Me.cmdAdd.TabIndex = 9
		Me.cmdAdd.Text = "&Add"
		Me.cmdAdd.UseVisualStyleBackColor = False
		Me.cmdAdd.Visible = False
		Me.txtChangeTo.AcceptsReturn = True
		Me.txtChangeTo.BackColor = System.Drawing.SystemColors.Window
		Me.txtChangeTo.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtChangeTo.Font = New System.Drawing.Font("4CHindText", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtChangeTo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtChangeTo.Location = New System.Drawing.Point(96, 45)
		Me.txtChangeTo.MaxLength = 0
		Me.txtChangeTo.Name = "txtChangeTo"
		Me.txtChangeTo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtChangeTo.Size = New System.Drawing.Size(169, 35)
		Me.txtChangeTo.TabIndex = 7
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(281, 159)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(81, 22)
		Me.cmdClose.TabIndex = 6
		Me.cmdClose.Text = "C&lose"
		Me.cmdClose.UseVisualStyleBackColor = False
		Me.cmdIgnore.BackColor = System.Drawing.SystemColors.Control
		Me.cmdIgnore.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdIgnore.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdIgnore.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdIgnore.Location = New System.Drawing.Point(282, 76)
		Me.cmdIgnore.Name = "cmdIgnore"
		Me.cmdIgnore.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdIgnore.Size = New System.Drawing.Size(81, 22)
		Me.cmdIgnore.TabIndex = 5
		Me.cmdIgnore.Text = "&Ignore"
		Me.cmdIgnore.UseVisualStyleBackColor = False
		Me.cmdChange.BackColor = System.Drawing.SystemColors.Control
		Me.cmdChange.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdChange.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdChange.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdChange.Location = New System.Drawing.Point(281, 22)
		Me.cmdChange.Name = "cmdChange"
		Me.cmdChange.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdChange.Size = New System.Drawing.Size(81, 22)
		Me.cmdChange.TabIndex = 4
		Me.cmdChange.Text = "&Change"
		Me.cmdChange.UseVisualStyleBackColor = False
		Me.txtWord.AcceptsReturn = True
		Me.txtWord.BackColor = System.Drawing.SystemColors.Window
		Me.txtWord.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtWord.Font = New System.Drawing.Font("4CHindText", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtWord.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtWord.Location = New System.Drawing.Point(96, 5)
		Me.txtWord.MaxLength = 0
		Me.txtWord.Name = "txtWord"
		Me.txtWord.ReadOnly = True
		Me.txtWord.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtWord.Size = New System.Drawing.Size(169, 30)
		Me.txtWord.TabIndex = 3
		Me.lstSuggestions.BackColor = System.Drawing.SystemColors.Window
		Me.lstSuggestions.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstSuggestions.Font = New System.Drawing.Font("4CHindText", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstSuggestions.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstSuggestions.ItemHeight = 24
		Me.lstSuggestions.Location = New System.Drawing.Point(8, 85)
		Me.lstSuggestions.Name = "lstSuggestions"
		Me.lstSuggestions.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstSuggestions.Size = New System.Drawing.Size(249, 100)
		Me.lstSuggestions.TabIndex = 0
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(8, 45)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(57, 17)
		Me.Label3.TabIndex = 8
		Me.Label3.Text = "Change &To"
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(8, 5)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(88, 13)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "&Not In Dictionary"
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 66)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(105, 17)
		Me.Label1.TabIndex = 1
		Me.Label1.Text = "&Suggested words"
		Me.AcceptButton = Me.cmdChange
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.Command1
		Me.ClientSize = New System.Drawing.Size(368, 216)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me.cmdIgnoreAll)
		Me.Controls.Add(Me.cmdAdd)
		Me.Controls.Add(Me.txtChangeTo)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.cmdIgnore)
		Me.Controls.Add(Me.cmdChange)
		Me.Controls.Add(Me.txtWord)
		Me.Controls.Add(Me.lstSuggestions)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(223, 338)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmCheck"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Spell Check"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
