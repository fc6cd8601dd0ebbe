<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmpagepreview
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmpagepreview))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btmreport = New System.Windows.Forms.Button
        Me.Btngo = New System.Windows.Forms.Button
        Me.cmbcenter = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbedition = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpeddate = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panelpage = New System.Windows.Forms.Panel
        Me.pbbg = New System.Windows.Forms.PictureBox
        Me.Panelbottom = New System.Windows.Forms.Panel
        Me.Btndownload = New System.Windows.Forms.Button
        Me.SCmaindata = New System.Windows.Forms.SplitContainer
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.zoomin = New System.Windows.Forms.PictureBox
        Me.zoomout = New System.Windows.Forms.PictureBox
        Me.pbpage = New System.Windows.Forms.PictureBox
        Me.RTBstory = New System.Windows.Forms.RichTextBox
        Me.pbstyimage = New System.Windows.Forms.PictureBox
        Me.DGstory = New System.Windows.Forms.DataGridView
        Me.Panel1.SuspendLayout()
        Me.Panelpage.SuspendLayout()
        CType(Me.pbbg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panelbottom.SuspendLayout()
        Me.SCmaindata.Panel1.SuspendLayout()
        Me.SCmaindata.Panel2.SuspendLayout()
        Me.SCmaindata.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.zoomin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.zoomout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbpage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbstyimage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGstory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Controls.Add(Me.btmreport)
        Me.Panel1.Controls.Add(Me.Btngo)
        Me.Panel1.Controls.Add(Me.cmbcenter)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.cmbedition)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.dtpeddate)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1083, 34)
        Me.Panel1.TabIndex = 0
        '
        'btmreport
        '
        Me.btmreport.Location = New System.Drawing.Point(599, 7)
        Me.btmreport.Name = "btmreport"
        Me.btmreport.Size = New System.Drawing.Size(105, 23)
        Me.btmreport.TabIndex = 7
        Me.btmreport.Text = "Report"
        Me.btmreport.UseVisualStyleBackColor = True
        Me.btmreport.Visible = False
        '
        'Btngo
        '
        Me.Btngo.Image = CType(resources.GetObject("Btngo.Image"), System.Drawing.Image)
        Me.Btngo.Location = New System.Drawing.Point(553, 7)
        Me.Btngo.Name = "Btngo"
        Me.Btngo.Size = New System.Drawing.Size(38, 23)
        Me.Btngo.TabIndex = 6
        Me.Btngo.UseVisualStyleBackColor = True
        '
        'cmbcenter
        '
        Me.cmbcenter.FormattingEnabled = True
        Me.cmbcenter.Location = New System.Drawing.Point(262, 8)
        Me.cmbcenter.Name = "cmbcenter"
        Me.cmbcenter.Size = New System.Drawing.Size(114, 21)
        Me.cmbcenter.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(212, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Center"
        '
        'cmbedition
        '
        Me.cmbedition.FormattingEnabled = True
        Me.cmbedition.Location = New System.Drawing.Point(433, 8)
        Me.cmbedition.Name = "cmbedition"
        Me.cmbedition.Size = New System.Drawing.Size(114, 21)
        Me.cmbedition.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(382, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Edition"
        '
        'dtpeddate
        '
        Me.dtpeddate.CustomFormat = "dd/MM/yyyy"
        Me.dtpeddate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpeddate.Location = New System.Drawing.Point(103, 8)
        Me.dtpeddate.Name = "dtpeddate"
        Me.dtpeddate.Size = New System.Drawing.Size(103, 20)
        Me.dtpeddate.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label1.Location = New System.Drawing.Point(23, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Edition Date"
        '
        'Panelpage
        '
        Me.Panelpage.AutoScroll = True
        Me.Panelpage.BackColor = System.Drawing.Color.Transparent
        Me.Panelpage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panelpage.Controls.Add(Me.pbbg)
        Me.Panelpage.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panelpage.Location = New System.Drawing.Point(0, 34)
        Me.Panelpage.Name = "Panelpage"
        Me.Panelpage.Size = New System.Drawing.Size(158, 528)
        Me.Panelpage.TabIndex = 2
        Me.Panelpage.Visible = False
        '
        'pbbg
        '
        Me.pbbg.BackColor = System.Drawing.Color.Lavender
        Me.pbbg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbbg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pbbg.Location = New System.Drawing.Point(29, 21)
        Me.pbbg.Name = "pbbg"
        Me.pbbg.Size = New System.Drawing.Size(95, 105)
        Me.pbbg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbbg.TabIndex = 0
        Me.pbbg.TabStop = False
        Me.pbbg.Visible = False
        '
        'Panelbottom
        '
        Me.Panelbottom.BackColor = System.Drawing.Color.Transparent
        Me.Panelbottom.Controls.Add(Me.Btndownload)
        Me.Panelbottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panelbottom.Location = New System.Drawing.Point(158, 537)
        Me.Panelbottom.Name = "Panelbottom"
        Me.Panelbottom.Size = New System.Drawing.Size(925, 25)
        Me.Panelbottom.TabIndex = 3
        '
        'Btndownload
        '
        Me.Btndownload.BackgroundImage = CType(resources.GetObject("Btndownload.BackgroundImage"), System.Drawing.Image)
        Me.Btndownload.ForeColor = System.Drawing.Color.White
        Me.Btndownload.Location = New System.Drawing.Point(273, 0)
        Me.Btndownload.Name = "Btndownload"
        Me.Btndownload.Size = New System.Drawing.Size(124, 23)
        Me.Btndownload.TabIndex = 0
        Me.Btndownload.Text = "Download Image"
        Me.Btndownload.UseVisualStyleBackColor = True
        Me.Btndownload.Visible = False
        '
        'SCmaindata
        '
        Me.SCmaindata.BackColor = System.Drawing.Color.Transparent
        Me.SCmaindata.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SCmaindata.Location = New System.Drawing.Point(158, 34)
        Me.SCmaindata.Name = "SCmaindata"
        '
        'SCmaindata.Panel1
        '
        Me.SCmaindata.Panel1.Controls.Add(Me.Panel2)
        Me.SCmaindata.Panel1.Controls.Add(Me.pbpage)
        '
        'SCmaindata.Panel2
        '
        Me.SCmaindata.Panel2.Controls.Add(Me.RTBstory)
        Me.SCmaindata.Panel2.Controls.Add(Me.pbstyimage)
        Me.SCmaindata.Panel2.Controls.Add(Me.DGstory)
        Me.SCmaindata.Size = New System.Drawing.Size(925, 503)
        Me.SCmaindata.SplitterDistance = 547
        Me.SCmaindata.TabIndex = 4
        Me.SCmaindata.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.zoomin)
        Me.Panel2.Controls.Add(Me.zoomout)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(547, 29)
        Me.Panel2.TabIndex = 3
        '
        'zoomin
        '
        Me.zoomin.Image = CType(resources.GetObject("zoomin.Image"), System.Drawing.Image)
        Me.zoomin.Location = New System.Drawing.Point(291, 1)
        Me.zoomin.Name = "zoomin"
        Me.zoomin.Size = New System.Drawing.Size(27, 29)
        Me.zoomin.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.zoomin.TabIndex = 1
        Me.zoomin.TabStop = False
        '
        'zoomout
        '
        Me.zoomout.Image = CType(resources.GetObject("zoomout.Image"), System.Drawing.Image)
        Me.zoomout.Location = New System.Drawing.Point(164, 3)
        Me.zoomout.Name = "zoomout"
        Me.zoomout.Size = New System.Drawing.Size(25, 28)
        Me.zoomout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.zoomout.TabIndex = 2
        Me.zoomout.TabStop = False
        '
        'pbpage
        '
        Me.pbpage.BackColor = System.Drawing.Color.White
        Me.pbpage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbpage.Location = New System.Drawing.Point(33, 22)
        Me.pbpage.Name = "pbpage"
        Me.pbpage.Size = New System.Drawing.Size(461, 462)
        Me.pbpage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbpage.TabIndex = 0
        Me.pbpage.TabStop = False
        '
        'RTBstory
        '
        Me.RTBstory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RTBstory.Location = New System.Drawing.Point(196, 233)
        Me.RTBstory.Name = "RTBstory"
        Me.RTBstory.Size = New System.Drawing.Size(178, 270)
        Me.RTBstory.TabIndex = 2
        Me.RTBstory.Text = ""
        '
        'pbstyimage
        '
        Me.pbstyimage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbstyimage.Dock = System.Windows.Forms.DockStyle.Left
        Me.pbstyimage.Location = New System.Drawing.Point(0, 233)
        Me.pbstyimage.Name = "pbstyimage"
        Me.pbstyimage.Size = New System.Drawing.Size(196, 270)
        Me.pbstyimage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbstyimage.TabIndex = 1
        Me.pbstyimage.TabStop = False
        Me.pbstyimage.Visible = False
        '
        'DGstory
        '
        Me.DGstory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGstory.Dock = System.Windows.Forms.DockStyle.Top
        Me.DGstory.Location = New System.Drawing.Point(0, 0)
        Me.DGstory.Name = "DGstory"
        Me.DGstory.Size = New System.Drawing.Size(374, 233)
        Me.DGstory.TabIndex = 0
        '
        'frmpagepreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1083, 562)
        Me.Controls.Add(Me.SCmaindata)
        Me.Controls.Add(Me.Panelbottom)
        Me.Controls.Add(Me.Panelpage)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.MinimumSize = New System.Drawing.Size(250, 200)
        Me.Name = "frmpagepreview"
        Me.Text = "Page Preview"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panelpage.ResumeLayout(False)
        CType(Me.pbbg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panelbottom.ResumeLayout(False)
        Me.SCmaindata.Panel1.ResumeLayout(False)
        Me.SCmaindata.Panel2.ResumeLayout(False)
        Me.SCmaindata.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.zoomin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.zoomout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbpage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbstyimage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGstory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbedition As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpeddate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panelpage As System.Windows.Forms.Panel
    Friend WithEvents cmbcenter As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panelbottom As System.Windows.Forms.Panel
    Friend WithEvents SCmaindata As System.Windows.Forms.SplitContainer
    Friend WithEvents pbpage As System.Windows.Forms.PictureBox
    Friend WithEvents DGstory As System.Windows.Forms.DataGridView
    Friend WithEvents RTBstory As System.Windows.Forms.RichTextBox
    Friend WithEvents pbstyimage As System.Windows.Forms.PictureBox
    Friend WithEvents Btndownload As System.Windows.Forms.Button
    Friend WithEvents zoomout As System.Windows.Forms.PictureBox
    Friend WithEvents zoomin As System.Windows.Forms.PictureBox
    Friend WithEvents Btngo As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents pbbg As System.Windows.Forms.PictureBox
    Friend WithEvents btmreport As System.Windows.Forms.Button
End Class
