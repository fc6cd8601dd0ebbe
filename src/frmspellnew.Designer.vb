<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmspellnew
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmspellnew))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtword = New System.Windows.Forms.TextBox
        Me.txtChangeTo = New System.Windows.Forms.TextBox
        Me.lstSuggestion = New System.Windows.Forms.ListBox
        Me.btnchange = New System.Windows.Forms.Button
        Me.btnIgnore = New System.Windows.Forms.Button
        Me.btnIgnoreAll = New System.Windows.Forms.Button
        Me.btncancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "&Not In Dictionary"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Change &To"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(102, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "&Suggested words"
        '
        'txtword
        '
        Me.txtword.Location = New System.Drawing.Point(107, 18)
        Me.txtword.Name = "txtword"
        Me.txtword.Size = New System.Drawing.Size(162, 20)
        Me.txtword.TabIndex = 3
        '
        'txtChangeTo
        '
        Me.txtChangeTo.Location = New System.Drawing.Point(107, 45)
        Me.txtChangeTo.Name = "txtChangeTo"
        Me.txtChangeTo.Size = New System.Drawing.Size(162, 20)
        Me.txtChangeTo.TabIndex = 4
        '
        'lstSuggestion
        '
        Me.lstSuggestion.FormattingEnabled = True
        Me.lstSuggestion.Location = New System.Drawing.Point(11, 87)
        Me.lstSuggestion.Name = "lstSuggestion"
        Me.lstSuggestion.Size = New System.Drawing.Size(258, 95)
        Me.lstSuggestion.TabIndex = 5
        '
        'btnchange
        '
        Me.btnchange.Location = New System.Drawing.Point(277, 15)
        Me.btnchange.Name = "btnchange"
        Me.btnchange.Size = New System.Drawing.Size(75, 22)
        Me.btnchange.TabIndex = 6
        Me.btnchange.Text = "Change"
        Me.btnchange.UseVisualStyleBackColor = True
        '
        'btnIgnore
        '
        Me.btnIgnore.Location = New System.Drawing.Point(277, 43)
        Me.btnIgnore.Name = "btnIgnore"
        Me.btnIgnore.Size = New System.Drawing.Size(75, 21)
        Me.btnIgnore.TabIndex = 7
        Me.btnIgnore.Text = "Ignore"
        Me.btnIgnore.UseVisualStyleBackColor = True
        '
        'btnIgnoreAll
        '
        Me.btnIgnoreAll.Location = New System.Drawing.Point(277, 70)
        Me.btnIgnoreAll.Name = "btnIgnoreAll"
        Me.btnIgnoreAll.Size = New System.Drawing.Size(75, 21)
        Me.btnIgnoreAll.TabIndex = 8
        Me.btnIgnoreAll.Text = "Ignore All"
        Me.btnIgnoreAll.UseVisualStyleBackColor = True
        '
        'btncancel
        '
        Me.btncancel.Location = New System.Drawing.Point(277, 97)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(75, 21)
        Me.btncancel.TabIndex = 9
        Me.btncancel.Text = "Cancel"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'frmspellnew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(358, 187)
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.btnIgnoreAll)
        Me.Controls.Add(Me.btnIgnore)
        Me.Controls.Add(Me.btnchange)
        Me.Controls.Add(Me.lstSuggestion)
        Me.Controls.Add(Me.txtChangeTo)
        Me.Controls.Add(Me.txtword)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmspellnew"
        Me.ShowInTaskbar = False
        Me.Text = "Spell Check"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtword As System.Windows.Forms.TextBox
    Friend WithEvents txtChangeTo As System.Windows.Forms.TextBox
    Friend WithEvents lstSuggestion As System.Windows.Forms.ListBox
    Friend WithEvents btnchange As System.Windows.Forms.Button
    Friend WithEvents btnIgnore As System.Windows.Forms.Button
    Friend WithEvents btnIgnoreAll As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
End Class
