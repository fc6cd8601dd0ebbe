<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmsrch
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frmsrch))
		Me.cmdsearch = New System.Windows.Forms.Button()
		Me.txthindi = New System.Windows.Forms.TextBox()
		Me.txtgen = New System.Windows.Forms.TextBox()
		Me.txtcom = New System.Windows.Forms.TextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.txtwrd = New System.Windows.Forms.TextBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.txtmean = New System.Windows.Forms.TextBox()
		Me.SuspendLayout()
		'
		'cmdsearch
		'
		Me.cmdsearch.BackColor = System.Drawing.SystemColors.Control
		Me.cmdsearch.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdsearch.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdsearch.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdsearch.Location = New System.Drawing.Point(244, 24)
		Me.cmdsearch.Name = "cmdsearch"
		Me.cmdsearch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdsearch.Size = New System.Drawing.Size(70, 22)
		Me.cmdsearch.TabIndex = 9
		Me.cmdsearch.Text = "Search"
		Me.cmdsearch.UseVisualStyleBackColor = False
		'
		'txthindi
		'
		Me.txthindi.Location = New System.Drawing.Point(77, 101)
		Me.txthindi.Name = "txthindi"
		Me.txthindi.Size = New System.Drawing.Size(237, 20)
		Me.txthindi.TabIndex = 10
		'
		'txtgen
		'
		Me.txtgen.Location = New System.Drawing.Point(77, 141)
		Me.txtgen.Name = "txtgen"
		Me.txtgen.Size = New System.Drawing.Size(237, 20)
		Me.txtgen.TabIndex = 11
		'
		'txtcom
		'
		Me.txtcom.Location = New System.Drawing.Point(77, 179)
		Me.txtcom.Name = "txtcom"
		Me.txtcom.Size = New System.Drawing.Size(237, 20)
		Me.txtcom.TabIndex = 12
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!)
		Me.Label1.Location = New System.Drawing.Point(12, 102)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(37, 16)
		Me.Label1.TabIndex = 13
		Me.Label1.Text = "Hindi"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!)
		Me.Label2.Location = New System.Drawing.Point(10, 142)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(50, 16)
		Me.Label2.TabIndex = 14
		Me.Label2.Text = "Gender"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!)
		Me.Label3.Location = New System.Drawing.Point(3, 179)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(64, 16)
		Me.Label3.TabIndex = 15
		Me.Label3.Text = "Comment"
		'
		'txtwrd
		'
		Me.txtwrd.AllowDrop = True
		Me.txtwrd.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
		Me.txtwrd.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
		Me.txtwrd.Location = New System.Drawing.Point(77, 24)
		Me.txtwrd.Name = "txtwrd"
		Me.txtwrd.Size = New System.Drawing.Size(161, 20)
		Me.txtwrd.TabIndex = 16
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!)
		Me.Label4.Location = New System.Drawing.Point(10, 24)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(39, 16)
		Me.Label4.TabIndex = 17
		Me.Label4.Text = "Word"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!)
		Me.Label5.Location = New System.Drawing.Point(10, 62)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(57, 16)
		Me.Label5.TabIndex = 18
		Me.Label5.Text = "Meaning"
		'
		'txtmean
		'
		Me.txtmean.Location = New System.Drawing.Point(77, 61)
		Me.txtmean.Name = "txtmean"
		Me.txtmean.ReadOnly = True
		Me.txtmean.Size = New System.Drawing.Size(237, 20)
		Me.txtmean.TabIndex = 19
		'
		'Frmsrch
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.LightSteelBlue
		Me.ClientSize = New System.Drawing.Size(326, 215)
		Me.Controls.Add(Me.txtmean)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.txtwrd)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.txtcom)
		Me.Controls.Add(Me.txtgen)
		Me.Controls.Add(Me.txthindi)
		Me.Controls.Add(Me.cmdsearch)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Frmsrch"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Search Form"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public WithEvents cmdsearch As System.Windows.Forms.Button
	Friend WithEvents txthindi As System.Windows.Forms.TextBox
	Friend WithEvents txtgen As System.Windows.Forms.TextBox
	Friend WithEvents txtcom As System.Windows.Forms.TextBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents txtwrd As System.Windows.Forms.TextBox
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents txtmean As System.Windows.Forms.TextBox
End Class
