<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmchathistory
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmchathistory))
        Me.Splitchathistory = New System.Windows.Forms.SplitContainer
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.DTP1 = New System.Windows.Forms.DateTimePicker
        Me.lbl1 = New System.Windows.Forms.Label
        Me.comusers = New System.Windows.Forms.ComboBox
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.Splitchathistory.Panel1.SuspendLayout()
        Me.Splitchathistory.Panel2.SuspendLayout()
        Me.Splitchathistory.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Splitchathistory
        '
        Me.Splitchathistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Splitchathistory.Location = New System.Drawing.Point(0, 0)
        Me.Splitchathistory.Name = "Splitchathistory"
        Me.Splitchathistory.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'Splitchathistory.Panel1
        '
        Me.Splitchathistory.Panel1.Controls.Add(Me.Panel1)
        '
        'Splitchathistory.Panel2
        '
        Me.Splitchathistory.Panel2.Controls.Add(Me.RichTextBox1)
        Me.Splitchathistory.Size = New System.Drawing.Size(291, 374)
        Me.Splitchathistory.SplitterDistance = 55
        Me.Splitchathistory.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.DTP1)
        Me.Panel1.Controls.Add(Me.lbl1)
        Me.Panel1.Controls.Add(Me.comusers)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(291, 55)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(177, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Chat Date "
        '
        'DTP1
        '
        Me.DTP1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP1.Location = New System.Drawing.Point(175, 25)
        Me.DTP1.Name = "DTP1"
        Me.DTP1.Size = New System.Drawing.Size(104, 20)
        Me.DTP1.TabIndex = 2
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.Location = New System.Drawing.Point(10, 9)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(60, 13)
        Me.lbl1.TabIndex = 1
        Me.lbl1.Text = "User Name"
        '
        'comusers
        '
        Me.comusers.FormattingEnabled = True
        Me.comusers.Location = New System.Drawing.Point(13, 25)
        Me.comusers.Name = "comusers"
        Me.comusers.Size = New System.Drawing.Size(143, 21)
        Me.comusers.TabIndex = 0
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 0)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(291, 315)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = ""
        '
        'frmchathistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(291, 374)
        Me.Controls.Add(Me.Splitchathistory)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmchathistory"
        Me.Text = "Chat History"
        Me.Splitchathistory.Panel1.ResumeLayout(False)
        Me.Splitchathistory.Panel2.ResumeLayout(False)
        Me.Splitchathistory.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Splitchathistory As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents comusers As System.Windows.Forms.ComboBox
    Friend WithEvents DTP1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
