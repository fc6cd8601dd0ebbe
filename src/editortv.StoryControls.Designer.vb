Partial Class editortv
    Inherits System.Windows.Forms.Form

    Friend WithEvents localSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSspellCheck As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSDropCap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents splitStoryBothLang As System.Windows.Forms.SplitContainer
    Friend WithEvents txtRomanStory As System.Windows.Forms.RichTextBox
    Public WithEvents txtstory As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolStripbtnRoman As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Cut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Paste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RichTextBoxPrintCtrl1 As RichTextBoxPrintCtrl2.RichTextBoxPrintCtrl.RichTextBoxPrintCtrl
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AgencyEditorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RightAlignToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LeftAlignToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnexpend As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblstduration As System.Windows.Forms.Label
    Friend WithEvents lblhdduration As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents InsertCGToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateCGToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbl_plandur As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InsertVideoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteVideoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ColorLegendToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
