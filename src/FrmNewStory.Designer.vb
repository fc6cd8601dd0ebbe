<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmNewStory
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
        Me.lblheading = New System.Windows.Forms.Label()
        Me.txtheading = New System.Windows.Forms.TextBox()
        Me.lbllanguage = New System.Windows.Forms.Label()
        Me.cmblanguage = New System.Windows.Forms.ComboBox()
        Me.lblcategory = New System.Windows.Forms.Label()
        Me.cmbcategory = New System.Windows.Forms.ComboBox()
        Me.lblpriority = New System.Windows.Forms.Label()
        Me.cmbpriority = New System.Windows.Forms.ComboBox()
        Me.lblcols = New System.Windows.Forms.Label()
        Me.cmbcols = New System.Windows.Forms.ComboBox()
        Me.btncreate = New System.Windows.Forms.Button()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblheading
        '
        Me.lblheading.AutoSize = True
        Me.lblheading.Location = New System.Drawing.Point(15, 18)
        Me.lblheading.Text = "Heading"
        Me.lblheading.Name = "lblheading"
        Me.lblheading.TabIndex = 0
        '
        'txtheading
        '
        Me.txtheading.Location = New System.Drawing.Point(95, 15)
        Me.txtheading.Size = New System.Drawing.Size(285, 20)
        Me.txtheading.Name = "txtheading"
        Me.txtheading.TabIndex = 1
        '
        'lbllanguage
        '
        Me.lbllanguage.AutoSize = True
        Me.lbllanguage.Location = New System.Drawing.Point(15, 50)
        Me.lbllanguage.Text = "Language"
        Me.lbllanguage.Name = "lbllanguage"
        Me.lbllanguage.TabIndex = 2
        '
        'cmblanguage
        '
        Me.cmblanguage.FormattingEnabled = True
        Me.cmblanguage.Location = New System.Drawing.Point(95, 47)
        Me.cmblanguage.Size = New System.Drawing.Size(150, 21)
        Me.cmblanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmblanguage.Name = "cmblanguage"
        Me.cmblanguage.TabIndex = 3
        '
        'lblcategory
        '
        Me.lblcategory.AutoSize = True
        Me.lblcategory.Location = New System.Drawing.Point(15, 82)
        Me.lblcategory.Text = "Category"
        Me.lblcategory.Name = "lblcategory"
        Me.lblcategory.TabIndex = 4
        '
        'cmbcategory
        '
        Me.cmbcategory.FormattingEnabled = True
        Me.cmbcategory.Location = New System.Drawing.Point(95, 79)
        Me.cmbcategory.Size = New System.Drawing.Size(150, 21)
        Me.cmbcategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcategory.Name = "cmbcategory"
        Me.cmbcategory.TabIndex = 5
        '
        'lblpriority
        '
        Me.lblpriority.AutoSize = True
        Me.lblpriority.Location = New System.Drawing.Point(15, 114)
        Me.lblpriority.Text = "Priority"
        Me.lblpriority.Name = "lblpriority"
        Me.lblpriority.TabIndex = 6
        '
        'cmbpriority
        '
        Me.cmbpriority.FormattingEnabled = True
        Me.cmbpriority.Location = New System.Drawing.Point(95, 111)
        Me.cmbpriority.Size = New System.Drawing.Size(150, 21)
        Me.cmbpriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpriority.Items.AddRange(New Object() {"Low", "Medium", "High"})
        Me.cmbpriority.Name = "cmbpriority"
        Me.cmbpriority.TabIndex = 7
        '
        'lblcols
        '
        Me.lblcols.AutoSize = True
        Me.lblcols.Location = New System.Drawing.Point(260, 114)
        Me.lblcols.Text = "Cols"
        Me.lblcols.Name = "lblcols"
        Me.lblcols.TabIndex = 8
        '
        'cmbcols
        '
        Me.cmbcols.FormattingEnabled = True
        Me.cmbcols.Location = New System.Drawing.Point(300, 111)
        Me.cmbcols.Size = New System.Drawing.Size(80, 21)
        Me.cmbcols.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcols.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.cmbcols.Name = "cmbcols"
        Me.cmbcols.TabIndex = 9
        '
        'btncreate
        '
        Me.btncreate.Location = New System.Drawing.Point(224, 165)
        Me.btncreate.Size = New System.Drawing.Size(75, 23)
        Me.btncreate.Text = "Create"
        Me.btncreate.UseVisualStyleBackColor = True
        Me.btncreate.Name = "btncreate"
        Me.btncreate.TabIndex = 10
        '
        'btncancel
        '
        Me.btncancel.Location = New System.Drawing.Point(305, 165)
        Me.btncancel.Size = New System.Drawing.Size(75, 23)
        Me.btncancel.Text = "Cancel"
        Me.btncancel.UseVisualStyleBackColor = True
        Me.btncancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btncancel.Name = "btncancel"
        Me.btncancel.TabIndex = 11
        '
        'FrmNewStory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 205)
        Me.Text = "New Story"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.AcceptButton = Me.btncreate
        Me.CancelButton = Me.btncancel
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.btncreate)
        Me.Controls.Add(Me.cmbcols)
        Me.Controls.Add(Me.lblcols)
        Me.Controls.Add(Me.cmbpriority)
        Me.Controls.Add(Me.lblpriority)
        Me.Controls.Add(Me.cmbcategory)
        Me.Controls.Add(Me.lblcategory)
        Me.Controls.Add(Me.cmblanguage)
        Me.Controls.Add(Me.lbllanguage)
        Me.Controls.Add(Me.txtheading)
        Me.Controls.Add(Me.lblheading)
        Me.Name = "FrmNewStory"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblheading As System.Windows.Forms.Label
    Friend WithEvents txtheading As System.Windows.Forms.TextBox
    Friend WithEvents lbllanguage As System.Windows.Forms.Label
    Friend WithEvents cmblanguage As System.Windows.Forms.ComboBox
    Friend WithEvents lblcategory As System.Windows.Forms.Label
    Friend WithEvents cmbcategory As System.Windows.Forms.ComboBox
    Friend WithEvents lblpriority As System.Windows.Forms.Label
    Friend WithEvents cmbpriority As System.Windows.Forms.ComboBox
    Friend WithEvents lblcols As System.Windows.Forms.Label
    Friend WithEvents cmbcols As System.Windows.Forms.ComboBox
    Friend WithEvents btncreate As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
End Class
