<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmadminques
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
        Me.dgvques = New System.Windows.Forms.DataGridView()
        Me.lblcomment = New System.Windows.Forms.Label()
        Me.txtcomment = New System.Windows.Forms.TextBox()
        Me.btnclose = New System.Windows.Forms.Button()
        CType(Me.dgvques, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvques
        '
        Me.dgvques.AllowUserToAddRows = False
        Me.dgvques.AllowUserToDeleteRows = False
        Me.dgvques.ReadOnly = True
        Me.dgvques.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvques.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvques.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvques.Location = New System.Drawing.Point(10, 10)
        Me.dgvques.Size = New System.Drawing.Size(620, 280)
        Me.dgvques.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvques.Name = "dgvques"
        Me.dgvques.TabIndex = 0
        '
        'lblcomment
        '
        Me.lblcomment.AutoSize = True
        Me.lblcomment.Location = New System.Drawing.Point(10, 303)
        Me.lblcomment.Text = "Comment"
        Me.lblcomment.Name = "lblcomment"
        Me.lblcomment.TabIndex = 1
        '
        'txtcomment
        '
        Me.txtcomment.Location = New System.Drawing.Point(70, 300)
        Me.txtcomment.Multiline = True
        Me.txtcomment.Size = New System.Drawing.Size(479, 90)
        Me.txtcomment.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtcomment.Name = "txtcomment"
        Me.txtcomment.TabIndex = 2
        '
        'btnclose
        '
        Me.btnclose.Location = New System.Drawing.Point(555, 300)
        Me.btnclose.Size = New System.Drawing.Size(75, 23)
        Me.btnclose.Text = "Close Query"
        Me.btnclose.UseVisualStyleBackColor = True
        Me.btnclose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.TabIndex = 3
        '
        'frmadminques
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 400)
        Me.Text = "Queries By Users"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Controls.Add(Me.btnclose)
        Me.Controls.Add(Me.txtcomment)
        Me.Controls.Add(Me.lblcomment)
        Me.Controls.Add(Me.dgvques)
        Me.Name = "frmadminques"
        CType(Me.dgvques, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvques As System.Windows.Forms.DataGridView
    Friend WithEvents lblcomment As System.Windows.Forms.Label
    Friend WithEvents txtcomment As System.Windows.Forms.TextBox
    Friend WithEvents btnclose As System.Windows.Forms.Button
End Class
