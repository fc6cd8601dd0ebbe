<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SendToWeb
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtcontent = New System.Windows.Forms.RichTextBox()
        Me.btnPost = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.txthedden = New System.Windows.Forms.TextBox()
        Me.txthidden_head = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(480, 22)
        Me.Label3.Text = "Send To Web"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtcontent
        '
        Me.txtcontent.Location = New System.Drawing.Point(3, 25)
        Me.txtcontent.Name = "txtcontent"
        Me.txtcontent.Size = New System.Drawing.Size(475, 200)
        Me.txtcontent.TabIndex = 0
        Me.txtcontent.Text = ""
        '
        'btnPost
        '
        Me.btnPost.Location = New System.Drawing.Point(292, 231)
        Me.btnPost.Name = "btnPost"
        Me.btnPost.Size = New System.Drawing.Size(90, 27)
        Me.btnPost.TabIndex = 1
        Me.btnPost.Text = "Post"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(388, 231)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(90, 27)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        '
        'txthedden
        '
        Me.txthedden.Location = New System.Drawing.Point(3, 235)
        Me.txthedden.Name = "txthedden"
        Me.txthedden.Size = New System.Drawing.Size(45, 20)
        Me.txthedden.Visible = False
        '
        'txthidden_head
        '
        Me.txthidden_head.Location = New System.Drawing.Point(54, 235)
        Me.txthidden_head.Name = "txthidden_head"
        Me.txthidden_head.Size = New System.Drawing.Size(45, 20)
        Me.txthidden_head.Visible = False
        '
        'SendToWeb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(480, 262)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtcontent)
        Me.Controls.Add(Me.btnPost)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txthedden)
        Me.Controls.Add(Me.txthidden_head)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "SendToWeb"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Send To Web"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtcontent As System.Windows.Forms.RichTextBox
    Friend WithEvents btnPost As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txthedden As System.Windows.Forms.TextBox
    Friend WithEvents txthidden_head As System.Windows.Forms.TextBox
End Class
