<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EventViewer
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
        Me.lbldate = New System.Windows.Forms.Label()
        Me.dtpdate = New System.Windows.Forms.DateTimePicker()
        Me.btnshow = New System.Windows.Forms.Button()
        Me.dgvevents = New System.Windows.Forms.DataGridView()
        CType(Me.dgvevents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbldate
        '
        Me.lbldate.AutoSize = True
        Me.lbldate.Location = New System.Drawing.Point(10, 13)
        Me.lbldate.Text = "Date"
        Me.lbldate.Name = "lbldate"
        Me.lbldate.TabIndex = 0
        '
        'dtpdate
        '
        Me.dtpdate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpdate.Location = New System.Drawing.Point(50, 10)
        Me.dtpdate.Size = New System.Drawing.Size(110, 20)
        Me.dtpdate.Name = "dtpdate"
        Me.dtpdate.TabIndex = 1
        '
        'btnshow
        '
        Me.btnshow.Location = New System.Drawing.Point(170, 9)
        Me.btnshow.Size = New System.Drawing.Size(75, 23)
        Me.btnshow.Text = "Show"
        Me.btnshow.UseVisualStyleBackColor = True
        Me.btnshow.Name = "btnshow"
        Me.btnshow.TabIndex = 2
        '
        'dgvevents
        '
        Me.dgvevents.AllowUserToAddRows = False
        Me.dgvevents.AllowUserToDeleteRows = False
        Me.dgvevents.ReadOnly = True
        Me.dgvevents.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvevents.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvevents.Location = New System.Drawing.Point(10, 40)
        Me.dgvevents.Size = New System.Drawing.Size(620, 350)
        Me.dgvevents.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvevents.Name = "dgvevents"
        Me.dgvevents.TabIndex = 3
        '
        'EventViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 400)
        Me.Text = "Events"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Controls.Add(Me.dgvevents)
        Me.Controls.Add(Me.btnshow)
        Me.Controls.Add(Me.dtpdate)
        Me.Controls.Add(Me.lbldate)
        Me.Name = "EventViewer"
        CType(Me.dgvevents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbldate As System.Windows.Forms.Label
    Friend WithEvents dtpdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnshow As System.Windows.Forms.Button
    Friend WithEvents dgvevents As System.Windows.Forms.DataGridView
End Class
