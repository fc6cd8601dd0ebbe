<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Prefrence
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
        Me.lblkeyboard = New System.Windows.Forms.Label()
        Me.cmbkeyboard = New System.Windows.Forms.ComboBox()
        Me.lblfont = New System.Windows.Forms.Label()
        Me.cmbfont = New System.Windows.Forms.ComboBox()
        Me.lblfontsize = New System.Windows.Forms.Label()
        Me.cmbfontsize = New System.Windows.Forms.ComboBox()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblkeyboard
        '
        Me.lblkeyboard.AutoSize = True
        Me.lblkeyboard.Location = New System.Drawing.Point(15, 18)
        Me.lblkeyboard.Text = "Keyboard"
        Me.lblkeyboard.Name = "lblkeyboard"
        Me.lblkeyboard.TabIndex = 0
        '
        'cmbkeyboard
        '
        Me.cmbkeyboard.FormattingEnabled = True
        Me.cmbkeyboard.Location = New System.Drawing.Point(120, 15)
        Me.cmbkeyboard.Size = New System.Drawing.Size(190, 21)
        Me.cmbkeyboard.Items.AddRange(New Object() {"Remington", "Phonetic", "Roman"})
        Me.cmbkeyboard.Name = "cmbkeyboard"
        Me.cmbkeyboard.TabIndex = 1
        '
        'lblfont
        '
        Me.lblfont.AutoSize = True
        Me.lblfont.Location = New System.Drawing.Point(15, 48)
        Me.lblfont.Text = "Font"
        Me.lblfont.Name = "lblfont"
        Me.lblfont.TabIndex = 2
        '
        'cmbfont
        '
        Me.cmbfont.FormattingEnabled = True
        Me.cmbfont.Location = New System.Drawing.Point(120, 45)
        Me.cmbfont.Size = New System.Drawing.Size(190, 21)
        Me.cmbfont.Name = "cmbfont"
        Me.cmbfont.TabIndex = 3
        '
        'lblfontsize
        '
        Me.lblfontsize.AutoSize = True
        Me.lblfontsize.Location = New System.Drawing.Point(15, 78)
        Me.lblfontsize.Text = "Font Size"
        Me.lblfontsize.Name = "lblfontsize"
        Me.lblfontsize.TabIndex = 4
        '
        'cmbfontsize
        '
        Me.cmbfontsize.FormattingEnabled = True
        Me.cmbfontsize.Location = New System.Drawing.Point(120, 75)
        Me.cmbfontsize.Size = New System.Drawing.Size(80, 21)
        Me.cmbfontsize.Items.AddRange(New Object() {"12", "14", "16", "18", "20", "22", "24"})
        Me.cmbfontsize.Name = "cmbfontsize"
        Me.cmbfontsize.TabIndex = 5
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(154, 112)
        Me.btnsave.Size = New System.Drawing.Size(75, 23)
        Me.btnsave.Text = "Save"
        Me.btnsave.UseVisualStyleBackColor = True
        Me.btnsave.Name = "btnsave"
        Me.btnsave.TabIndex = 6
        '
        'btncancel
        '
        Me.btncancel.Location = New System.Drawing.Point(235, 112)
        Me.btncancel.Size = New System.Drawing.Size(75, 23)
        Me.btncancel.Text = "Cancel"
        Me.btncancel.UseVisualStyleBackColor = True
        Me.btncancel.Name = "btncancel"
        Me.btncancel.TabIndex = 7
        '
        'Prefrence
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(330, 150)
        Me.Text = "Preferences"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.cmbfontsize)
        Me.Controls.Add(Me.lblfontsize)
        Me.Controls.Add(Me.cmbfont)
        Me.Controls.Add(Me.lblfont)
        Me.Controls.Add(Me.cmbkeyboard)
        Me.Controls.Add(Me.lblkeyboard)
        Me.Name = "Prefrence"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblkeyboard As System.Windows.Forms.Label
    Friend WithEvents cmbkeyboard As System.Windows.Forms.ComboBox
    Friend WithEvents lblfont As System.Windows.Forms.Label
    Friend WithEvents cmbfont As System.Windows.Forms.ComboBox
    Friend WithEvents lblfontsize As System.Windows.Forms.Label
    Friend WithEvents cmbfontsize As System.Windows.Forms.ComboBox
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
End Class
