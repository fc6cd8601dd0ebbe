<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_photohistory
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
        Me.DGV_photohistory = New System.Windows.Forms.DataGridView
        Me.txtcaption = New System.Windows.Forms.RichTextBox
        Me.Lab_CCTime = New System.Windows.Forms.Label
        Me.TxtChangetime = New System.Windows.Forms.TextBox
        Me.Lab_chby = New System.Windows.Forms.Label
        Me.TxtChangeby = New System.Windows.Forms.TextBox
        Me.Lab_cap = New System.Windows.Forms.Label
        CType(Me.DGV_photohistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DGV_photohistory
        '
        Me.DGV_photohistory.AllowUserToAddRows = False
        Me.DGV_photohistory.AllowUserToDeleteRows = False
        Me.DGV_photohistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_photohistory.Dock = System.Windows.Forms.DockStyle.Top
        Me.DGV_photohistory.Location = New System.Drawing.Point(0, 0)
        Me.DGV_photohistory.Name = "DGV_photohistory"
        Me.DGV_photohistory.Size = New System.Drawing.Size(506, 128)
        Me.DGV_photohistory.TabIndex = 0
        '
        'txtcaption
        '
        Me.txtcaption.BackColor = System.Drawing.Color.White
        Me.txtcaption.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtcaption.Location = New System.Drawing.Point(3, 133)
        Me.txtcaption.Name = "txtcaption"
        Me.txtcaption.ReadOnly = True
        Me.txtcaption.Size = New System.Drawing.Size(503, 115)
        Me.txtcaption.TabIndex = 2
        Me.txtcaption.Text = ""
        '
        'Lab_CCTime
        '
        Me.Lab_CCTime.AutoSize = True
        Me.Lab_CCTime.BackColor = System.Drawing.Color.Transparent
        Me.Lab_CCTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_CCTime.Location = New System.Drawing.Point(6, 258)
        Me.Lab_CCTime.Name = "Lab_CCTime"
        Me.Lab_CCTime.Size = New System.Drawing.Size(89, 16)
        Me.Lab_CCTime.TabIndex = 3
        Me.Lab_CCTime.Text = "Change Time"
        '
        'TxtChangetime
        '
        Me.TxtChangetime.BackColor = System.Drawing.Color.White
        Me.TxtChangetime.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtChangetime.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtChangetime.Location = New System.Drawing.Point(97, 254)
        Me.TxtChangetime.Name = "TxtChangetime"
        Me.TxtChangetime.ReadOnly = True
        Me.TxtChangetime.Size = New System.Drawing.Size(151, 17)
        Me.TxtChangetime.TabIndex = 4
        '
        'Lab_chby
        '
        Me.Lab_chby.AutoSize = True
        Me.Lab_chby.BackColor = System.Drawing.Color.Transparent
        Me.Lab_chby.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_chby.Location = New System.Drawing.Point(252, 256)
        Me.Lab_chby.Name = "Lab_chby"
        Me.Lab_chby.Size = New System.Drawing.Size(74, 16)
        Me.Lab_chby.TabIndex = 5
        Me.Lab_chby.Text = "Change By"
        '
        'TxtChangeby
        '
        Me.TxtChangeby.BackColor = System.Drawing.Color.White
        Me.TxtChangeby.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtChangeby.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtChangeby.Location = New System.Drawing.Point(328, 253)
        Me.TxtChangeby.Name = "TxtChangeby"
        Me.TxtChangeby.ReadOnly = True
        Me.TxtChangeby.Size = New System.Drawing.Size(174, 17)
        Me.TxtChangeby.TabIndex = 6
        '
        'Lab_cap
        '
        Me.Lab_cap.AutoSize = True
        Me.Lab_cap.BackColor = System.Drawing.Color.Transparent
        Me.Lab_cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_cap.Location = New System.Drawing.Point(189, 354)
        Me.Lab_cap.Name = "Lab_cap"
        Me.Lab_cap.Size = New System.Drawing.Size(89, 16)
        Me.Lab_cap.TabIndex = 7
        Me.Lab_cap.Text = "Change Time"
        '
        'Frm_photohistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(506, 276)
        Me.Controls.Add(Me.Lab_cap)
        Me.Controls.Add(Me.TxtChangeby)
        Me.Controls.Add(Me.Lab_chby)
        Me.Controls.Add(Me.TxtChangetime)
        Me.Controls.Add(Me.Lab_CCTime)
        Me.Controls.Add(Me.txtcaption)
        Me.Controls.Add(Me.DGV_photohistory)
        Me.MaximizeBox = False
        Me.Name = "Frm_photohistory"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "History of Photo"
        CType(Me.DGV_photohistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DGV_photohistory As System.Windows.Forms.DataGridView
    Friend WithEvents txtcaption As System.Windows.Forms.RichTextBox
    Friend WithEvents Lab_CCTime As System.Windows.Forms.Label
    Friend WithEvents TxtChangetime As System.Windows.Forms.TextBox
    Friend WithEvents Lab_chby As System.Windows.Forms.Label
    Friend WithEvents TxtChangeby As System.Windows.Forms.TextBox
    Friend WithEvents Lab_cap As System.Windows.Forms.Label
End Class
