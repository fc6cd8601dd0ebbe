<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class versiondetails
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lstversionhistory = New System.Windows.Forms.ListBox()
        Me.lstversionhistory1 = New System.Windows.Forms.ListBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lstversionhistory)
        Me.GroupBox1.Controls.Add(Me.lstversionhistory1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(602, 298)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'lstversionhistory
        '
        Me.lstversionhistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstversionhistory.FormattingEnabled = True
        Me.lstversionhistory.Location = New System.Drawing.Point(3, 16)
        Me.lstversionhistory.MultiColumn = True
        Me.lstversionhistory.Name = "lstversionhistory"
        Me.lstversionhistory.ScrollAlwaysVisible = True
        Me.lstversionhistory.Size = New System.Drawing.Size(596, 277)
        Me.lstversionhistory.TabIndex = 0
        '
        'lstversionhistory1
        '
        Me.lstversionhistory1.FormattingEnabled = True
        Me.lstversionhistory1.Location = New System.Drawing.Point(3, 18)
        Me.lstversionhistory1.Name = "lstversionhistory1"
        Me.lstversionhistory1.Size = New System.Drawing.Size(559, 238)
        Me.lstversionhistory1.TabIndex = 1
        Me.lstversionhistory1.Visible = False
        '
        'versiondetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(602, 298)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "versiondetails"
        Me.Text = "Version History"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lstversionhistory As System.Windows.Forms.ListBox
    Friend WithEvents lstversionhistory1 As System.Windows.Forms.ListBox
End Class
