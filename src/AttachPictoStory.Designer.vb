<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class attachPictoStory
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(attachPictoStory))
        Me.DgvScannedPic = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Labfilename = New System.Windows.Forms.Label
        Me.Txtfilenm = New System.Windows.Forms.TextBox
        Me.Labcap = New System.Windows.Forms.Label
        Me.RTBCaption = New System.Windows.Forms.RichTextBox
        Me.PicBoxPrev = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.BtnaptsSerch = New System.Windows.Forms.Button
        Me.Txtsrch = New System.Windows.Forms.TextBox
        Me.BtnAttach = New System.Windows.Forms.Button
        CType(Me.DgvScannedPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxPrev, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DgvScannedPic
        '
        Me.DgvScannedPic.BackgroundColor = System.Drawing.Color.White
        Me.DgvScannedPic.ColumnHeadersHeight = 22
        Me.DgvScannedPic.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1})
        Me.DgvScannedPic.Location = New System.Drawing.Point(0, 27)
        Me.DgvScannedPic.Name = "DgvScannedPic"
        Me.DgvScannedPic.ReadOnly = True
        Me.DgvScannedPic.RowHeadersWidth = 5
        Me.DgvScannedPic.Size = New System.Drawing.Size(472, 287)
        Me.DgvScannedPic.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.HeaderText = "A"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 30
        '
        'Labfilename
        '
        Me.Labfilename.BackColor = System.Drawing.Color.Gray
        Me.Labfilename.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labfilename.ForeColor = System.Drawing.Color.White
        Me.Labfilename.Location = New System.Drawing.Point(473, 27)
        Me.Labfilename.Name = "Labfilename"
        Me.Labfilename.Size = New System.Drawing.Size(76, 18)
        Me.Labfilename.TabIndex = 1
        Me.Labfilename.Text = "File Name         "
        '
        'Txtfilenm
        '
        Me.Txtfilenm.BackColor = System.Drawing.Color.White
        Me.Txtfilenm.Location = New System.Drawing.Point(549, 26)
        Me.Txtfilenm.Name = "Txtfilenm"
        Me.Txtfilenm.ReadOnly = True
        Me.Txtfilenm.Size = New System.Drawing.Size(233, 20)
        Me.Txtfilenm.TabIndex = 2
        '
        'Labcap
        '
        Me.Labcap.AutoSize = True
        Me.Labcap.BackColor = System.Drawing.Color.Gray
        Me.Labcap.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labcap.ForeColor = System.Drawing.Color.White
        Me.Labcap.Location = New System.Drawing.Point(305, 357)
        Me.Labcap.Name = "Labcap"
        Me.Labcap.Size = New System.Drawing.Size(111, 18)
        Me.Labcap.TabIndex = 3
        Me.Labcap.Text = "Caption             "
        '
        'RTBCaption
        '
        Me.RTBCaption.Location = New System.Drawing.Point(474, 251)
        Me.RTBCaption.Name = "RTBCaption"
        Me.RTBCaption.Size = New System.Drawing.Size(311, 64)
        Me.RTBCaption.TabIndex = 4
        Me.RTBCaption.Text = ""
        '
        'PicBoxPrev
        '
        Me.PicBoxPrev.BackColor = System.Drawing.Color.Transparent
        Me.PicBoxPrev.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PicBoxPrev.Location = New System.Drawing.Point(474, 50)
        Me.PicBoxPrev.Name = "PicBoxPrev"
        Me.PicBoxPrev.Size = New System.Drawing.Size(309, 198)
        Me.PicBoxPrev.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBoxPrev.TabIndex = 6
        Me.PicBoxPrev.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gray
        Me.Panel1.Controls.Add(Me.BtnaptsSerch)
        Me.Panel1.Controls.Add(Me.Txtsrch)
        Me.Panel1.Controls.Add(Me.BtnAttach)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(785, 27)
        Me.Panel1.TabIndex = 7
        '
        'BtnaptsSerch
        '
        Me.BtnaptsSerch.ForeColor = System.Drawing.Color.Black
        Me.BtnaptsSerch.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.BtnaptsSerch.Location = New System.Drawing.Point(164, 3)
        Me.BtnaptsSerch.Name = "BtnaptsSerch"
        Me.BtnaptsSerch.Size = New System.Drawing.Size(80, 22)
        Me.BtnaptsSerch.TabIndex = 2
        Me.BtnaptsSerch.Text = "Search"
        Me.BtnaptsSerch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnaptsSerch.UseVisualStyleBackColor = True
        '
        'Txtsrch
        '
        Me.Txtsrch.Location = New System.Drawing.Point(5, 4)
        Me.Txtsrch.Name = "Txtsrch"
        Me.Txtsrch.Size = New System.Drawing.Size(156, 20)
        Me.Txtsrch.TabIndex = 1
        '
        'BtnAttach
        '
        Me.BtnAttach.ForeColor = System.Drawing.Color.Black
        Me.BtnAttach.Location = New System.Drawing.Point(250, 2)
        Me.BtnAttach.Name = "BtnAttach"
        Me.BtnAttach.Size = New System.Drawing.Size(78, 24)
        Me.BtnAttach.TabIndex = 0
        Me.BtnAttach.Text = "Attach"
        Me.BtnAttach.UseVisualStyleBackColor = True
        '
        'attachPictoStory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(785, 321)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PicBoxPrev)
        Me.Controls.Add(Me.RTBCaption)
        Me.Controls.Add(Me.Labcap)
        Me.Controls.Add(Me.Txtfilenm)
        Me.Controls.Add(Me.Labfilename)
        Me.Controls.Add(Me.DgvScannedPic)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "attachPictoStory"
        Me.Text = "Scanned Images"
        CType(Me.DgvScannedPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxPrev, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DgvScannedPic As System.Windows.Forms.DataGridView
    Friend WithEvents Labfilename As System.Windows.Forms.Label
    Friend WithEvents Txtfilenm As System.Windows.Forms.TextBox
    Friend WithEvents Labcap As System.Windows.Forms.Label
    Friend WithEvents RTBCaption As System.Windows.Forms.RichTextBox
    Friend WithEvents PicBoxPrev As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnAttach As System.Windows.Forms.Button
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents BtnaptsSerch As System.Windows.Forms.Button
    Friend WithEvents Txtsrch As System.Windows.Forms.TextBox
End Class
