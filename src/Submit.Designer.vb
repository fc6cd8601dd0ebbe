<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Submit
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
        Me.lblstory = New System.Windows.Forms.Label()
        Me.lblheading = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbPriority = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtKeywords = New System.Windows.Forms.TextBox()
        Me.Chlocalsave = New System.Windows.Forms.CheckBox()
        Me.btnSubmit = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txthedden = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lblstory
        '
        Me.lblstory.AutoSize = True
        Me.lblstory.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblstory.Location = New System.Drawing.Point(12, 12)
        Me.lblstory.Name = "lblstory"
        Me.lblstory.Text = "Story"
        '
        'lblheading
        '
        Me.lblheading.Location = New System.Drawing.Point(12, 34)
        Me.lblheading.Name = "lblheading"
        Me.lblheading.Size = New System.Drawing.Size(380, 36)
        Me.lblheading.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Priority"
        '
        'cmbPriority
        '
        Me.cmbPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPriority.Items.AddRange(New Object() {"Low", "Medium", "High"})
        Me.cmbPriority.Location = New System.Drawing.Point(90, 77)
        Me.cmbPriority.Name = "cmbPriority"
        Me.cmbPriority.Size = New System.Drawing.Size(120, 21)
        Me.cmbPriority.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 110)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Keywords"
        '
        'txtKeywords
        '
        Me.txtKeywords.Location = New System.Drawing.Point(90, 107)
        Me.txtKeywords.Name = "txtKeywords"
        Me.txtKeywords.Size = New System.Drawing.Size(300, 20)
        Me.txtKeywords.TabIndex = 1
        '
        'Chlocalsave
        '
        Me.Chlocalsave.AutoSize = True
        Me.Chlocalsave.Location = New System.Drawing.Point(90, 138)
        Me.Chlocalsave.Name = "Chlocalsave"
        Me.Chlocalsave.TabIndex = 2
        Me.Chlocalsave.Text = "Local Save"
        '
        'btnSubmit
        '
        Me.btnSubmit.Location = New System.Drawing.Point(214, 170)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(85, 25)
        Me.btnSubmit.TabIndex = 3
        Me.btnSubmit.Text = "Submit"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(305, 170)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(85, 25)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        '
        'txthedden
        '
        Me.txthedden.Location = New System.Drawing.Point(12, 170)
        Me.txthedden.Name = "txthedden"
        Me.txthedden.Size = New System.Drawing.Size(45, 20)
        Me.txthedden.Visible = False
        '
        'Submit
        '
        Me.AcceptButton = Me.btnSubmit
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(404, 207)
        Me.Controls.Add(Me.lblstory)
        Me.Controls.Add(Me.lblheading)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbPriority)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtKeywords)
        Me.Controls.Add(Me.Chlocalsave)
        Me.Controls.Add(Me.btnSubmit)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.txthedden)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Submit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Submit Story"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblstory As System.Windows.Forms.Label
    Friend WithEvents lblheading As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbPriority As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtKeywords As System.Windows.Forms.TextBox
    Friend WithEvents Chlocalsave As System.Windows.Forms.CheckBox
    Friend WithEvents btnSubmit As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txthedden As System.Windows.Forms.TextBox
End Class
