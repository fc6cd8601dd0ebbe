Partial Class frmtestvb
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents txtCols As System.Windows.Forms.TextBox
	Public WithEvents txtColStart As System.Windows.Forms.TextBox
	Public WithEvents txtColEnd As System.Windows.Forms.TextBox
	Public WithEvents txtChars As System.Windows.Forms.TextBox
	Public WithEvents txtWords As System.Windows.Forms.TextBox
	Public WithEvents ChkHideText As System.Windows.Forms.CheckBox
	Public WithEvents cmdSpellOptions As System.Windows.Forms.Button
	Public WithEvents cmdLocalOpen As System.Windows.Forms.Button
	Public WithEvents cmdNew As System.Windows.Forms.Button
	Public WithEvents Combo2 As System.Windows.Forms.ComboBox
	Public WithEvents Labeldep As System.Windows.Forms.TextBox
	Public WithEvents cmdqprint As System.Windows.Forms.Button
	Public WithEvents txtdepth As System.Windows.Forms.TextBox
	Public WithEvents cmdOnRequest As System.Windows.Forms.Button
	Public WithEvents cmdProf As System.Windows.Forms.Button
	Public WithEvents cmdPrintPrev As System.Windows.Forms.Button
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents lblWords As System.Windows.Forms.Label
	Public WithEvents lblchr As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Picture1 As System.Windows.Forms.Panel
	Public WithEvents TimerCountWords As System.Windows.Forms.Timer
	Public WithEvents txtRomanNews As System.Windows.Forms.TextBox
	Public WithEvents sac As System.Windows.Forms.Timer
	Public WithEvents _RichHeading_0 As System.Windows.Forms.RichTextBox
	Public WithEvents _lblHStylePointer_0 As System.Windows.Forms.Label
	Public WithEvents _lblCondensedPointer_0 As System.Windows.Forms.Label
	Public WithEvents _lblHScriptSizePointer_0 As System.Windows.Forms.Label
	Public WithEvents _lblHAllignmentPointer_0 As System.Windows.Forms.Label
	Public WithEvents _lblHeading_0 As System.Windows.Forms.Label
	Public WithEvents lblCondensedPointer As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblHAllignmentPointer As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblHScriptSizePointer As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblHStylePointer As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblHeading As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
#End Region 
End Class
