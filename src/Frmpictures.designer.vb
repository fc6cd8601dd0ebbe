<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmpictures
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer5 As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents Pic As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblcolumn As System.Windows.Forms.ToolStripLabel
    Friend WithEvents comcolunm As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Scaner As System.Windows.Forms.ToolStripButton
    Friend WithEvents PullBack As System.Windows.Forms.ToolStripButton
    Friend WithEvents today As System.Windows.Forms.ToolStripButton
    Friend WithEvents Refresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents Browes As System.Windows.Forms.ToolStripButton
    Friend WithEvents Report As System.Windows.Forms.ToolStripButton
    Friend WithEvents Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents Grpbox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmddesk As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmdcenter As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmdsorting As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PageAssign As System.Windows.Forms.ToolStripButton
    Friend WithEvents Crop As System.Windows.Forms.ToolStripButton
    Friend WithEvents Transfer As System.Windows.Forms.ToolStripButton
    Friend WithEvents Relese As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Search As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtsearch As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents SplitPicture As System.Windows.Forms.SplitContainer
    Friend WithEvents DataGridViewPicture As System.Windows.Forms.DataGridView
    Friend WithEvents colassign As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Pictures As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents splitPicview As System.Windows.Forms.SplitContainer
    Friend WithEvents Grppicpreview As System.Windows.Forms.GroupBox
    Friend WithEvents pbxPreview As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl

    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox

    Friend WithEvents txtcountry As System.Windows.Forms.TextBox
    Friend WithEvents txtcity As System.Windows.Forms.TextBox
    Friend WithEvents txtcopyright As System.Windows.Forms.TextBox
    Friend WithEvents txtpublishdate As System.Windows.Forms.TextBox
    Friend WithEvents txtphotographer As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtpersonality As System.Windows.Forms.TextBox
    Friend WithEvents cmdversionhistory As System.Windows.Forms.Button
    Friend WithEvents Cmdsavecaption As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtcaption As System.Windows.Forms.RichTextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdadvclose As System.Windows.Forms.Button
    Friend WithEvents cmdadvreport As System.Windows.Forms.Button
    Friend WithEvents Cmdadvsearch As System.Windows.Forms.Button
    Friend WithEvents cmdadvrefresh As System.Windows.Forms.Button
    Friend WithEvents cmdsave As System.Windows.Forms.Button
    Friend WithEvents cmdadvbrowse As System.Windows.Forms.Button
    Friend WithEvents cmdadvcenter As System.Windows.Forms.ComboBox
    Friend WithEvents DTPfromdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTPtodate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTPtotime As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtadvsearch As System.Windows.Forms.RichTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdadvsource As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdadvsorting As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdadvdesk As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
End Class
