<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmspellcheck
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmspellcheck))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.listsuggestion = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Btn_ignore = New System.Windows.Forms.Button()
        Me.Btn_ignoreAll = New System.Windows.Forms.Button()
        Me.Btn_add = New System.Windows.Forms.Button()
        Me.Btn_change = New System.Windows.Forms.Button()
        Me.Btn_cls = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TxtWordto = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Not in Dictnory :"
        '
        'listsuggestion
        '
        Me.listsuggestion.FormattingEnabled = True
        Me.listsuggestion.Location = New System.Drawing.Point(13, 117)
        Me.listsuggestion.Name = "listsuggestion"
        Me.listsuggestion.Size = New System.Drawing.Size(262, 108)
        Me.listsuggestion.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Suggestion :"
        '
        'Btn_ignore
        '
        Me.Btn_ignore.Location = New System.Drawing.Point(290, 22)
        Me.Btn_ignore.Name = "Btn_ignore"
        Me.Btn_ignore.Size = New System.Drawing.Size(80, 22)
        Me.Btn_ignore.TabIndex = 4
        Me.Btn_ignore.Text = "Ignore Once"
        Me.Btn_ignore.UseVisualStyleBackColor = True
        '
        'Btn_ignoreAll
        '
        Me.Btn_ignoreAll.Location = New System.Drawing.Point(290, 134)
        Me.Btn_ignoreAll.Name = "Btn_ignoreAll"
        Me.Btn_ignoreAll.Size = New System.Drawing.Size(80, 22)
        Me.Btn_ignoreAll.TabIndex = 5
        Me.Btn_ignoreAll.Text = "Ignore All"
        Me.Btn_ignoreAll.UseVisualStyleBackColor = True
        Me.Btn_ignoreAll.Visible = False
        '
        'Btn_add
        '
        Me.Btn_add.Location = New System.Drawing.Point(290, 106)
        Me.Btn_add.Name = "Btn_add"
        Me.Btn_add.Size = New System.Drawing.Size(80, 22)
        Me.Btn_add.TabIndex = 6
        Me.Btn_add.Text = "Add"
        Me.Btn_add.UseVisualStyleBackColor = True
        Me.Btn_add.Visible = False
        '
        'Btn_change
        '
        Me.Btn_change.Location = New System.Drawing.Point(290, 50)
        Me.Btn_change.Name = "Btn_change"
        Me.Btn_change.Size = New System.Drawing.Size(80, 22)
        Me.Btn_change.TabIndex = 7
        Me.Btn_change.Text = "Change"
        Me.Btn_change.UseVisualStyleBackColor = True
        '
        'Btn_cls
        '
        Me.Btn_cls.Location = New System.Drawing.Point(290, 78)
        Me.Btn_cls.Name = "Btn_cls"
        Me.Btn_cls.Size = New System.Drawing.Size(80, 22)
        Me.Btn_cls.TabIndex = 9
        Me.Btn_cls.Text = "Close"
        Me.Btn_cls.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(15, 203)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(53, 22)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "Undo"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'TxtWordto
        '
        Me.TxtWordto.Location = New System.Drawing.Point(14, 24)
        Me.TxtWordto.Name = "TxtWordto"
        Me.TxtWordto.ReadOnly = True
        Me.TxtWordto.Size = New System.Drawing.Size(261, 20)
        Me.TxtWordto.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 15)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Change Word:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(12, 68)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(261, 20)
        Me.TextBox1.TabIndex = 13
        '
        'frmspellcheck
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(380, 223)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtWordto)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Btn_cls)
        Me.Controls.Add(Me.Btn_change)
        Me.Controls.Add(Me.Btn_add)
        Me.Controls.Add(Me.Btn_ignoreAll)
        Me.Controls.Add(Me.Btn_ignore)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.listsuggestion)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmspellcheck"
        Me.ShowInTaskbar = False
        Me.Text = "Spelling Checker"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents listsuggestion As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Btn_ignore As System.Windows.Forms.Button
    Friend WithEvents Btn_ignoreAll As System.Windows.Forms.Button
    Friend WithEvents Btn_add As System.Windows.Forms.Button
    Friend WithEvents Btn_change As System.Windows.Forms.Button
    Friend WithEvents Btn_cls As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TxtWordto As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
