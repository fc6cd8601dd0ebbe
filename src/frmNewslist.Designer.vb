<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewslist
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
        Me.btnrefresh = New System.Windows.Forms.Button()
        Me.btndone = New System.Windows.Forms.Button()
        Me.btndelete = New System.Windows.Forms.Button()
        Me.dgvnewslist = New System.Windows.Forms.DataGridView()
        CType(Me.dgvnewslist, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnrefresh
        '
        Me.btnrefresh.Location = New System.Drawing.Point(10, 9)
        Me.btnrefresh.Size = New System.Drawing.Size(75, 23)
        Me.btnrefresh.Text = "Refresh"
        Me.btnrefresh.UseVisualStyleBackColor = True
        Me.btnrefresh.Name = "btnrefresh"
        Me.btnrefresh.TabIndex = 0
        '
        'btndone
        '
        Me.btndone.Location = New System.Drawing.Point(91, 9)
        Me.btndone.Size = New System.Drawing.Size(75, 23)
        Me.btndone.Text = "Done"
        Me.btndone.UseVisualStyleBackColor = True
        Me.btndone.Name = "btndone"
        Me.btndone.TabIndex = 1
        '
        'btndelete
        '
        Me.btndelete.Location = New System.Drawing.Point(172, 9)
        Me.btndelete.Size = New System.Drawing.Size(75, 23)
        Me.btndelete.Text = "Delete"
        Me.btndelete.UseVisualStyleBackColor = True
        Me.btndelete.Name = "btndelete"
        Me.btndelete.TabIndex = 2
        '
        'dgvnewslist
        '
        Me.dgvnewslist.AllowUserToAddRows = False
        Me.dgvnewslist.AllowUserToDeleteRows = False
        Me.dgvnewslist.ReadOnly = True
        Me.dgvnewslist.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvnewslist.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvnewslist.Location = New System.Drawing.Point(10, 40)
        Me.dgvnewslist.Size = New System.Drawing.Size(620, 350)
        Me.dgvnewslist.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvnewslist.Name = "dgvnewslist"
        Me.dgvnewslist.TabIndex = 3
        '
        'frmNewslist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 400)
        Me.Text = "News List"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Controls.Add(Me.dgvnewslist)
        Me.Controls.Add(Me.btndelete)
        Me.Controls.Add(Me.btndone)
        Me.Controls.Add(Me.btnrefresh)
        Me.Name = "frmNewslist"
        CType(Me.dgvnewslist, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnrefresh As System.Windows.Forms.Button
    Friend WithEvents btndone As System.Windows.Forms.Button
    Friend WithEvents btndelete As System.Windows.Forms.Button
    Friend WithEvents dgvnewslist As System.Windows.Forms.DataGridView
End Class
