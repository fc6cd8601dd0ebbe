Partial Class Deskinchargeform
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Deskinchargeform))
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Panel1.Size = New System.Drawing.Size(308, 34)
        Panel1.TabIndex = 0
        'comtakeassign
        comtakeassign.FormattingEnabled = True
        comtakeassign.Location = New System.Drawing.Point(8, 1)
        comtakeassign.Name = "comtakeassign"
        comtakeassign.Size = New System.Drawing.Size(141, 21)
        comtakeassign.TabIndex = 5
        comtakeassign.Text = "Select Employee"
        'cmdallassign
        cmdallassign.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmdallassign.Location = New System.Drawing.Point(8, 27)
        cmdallassign.Name = "cmdallassign"
        cmdallassign.Size = New System.Drawing.Size(65, 21)
        cmdallassign.TabIndex = 4
        cmdallassign.Text = "Assign All"
        cmdallassign.UseVisualStyleBackColor = True
        'cmdmultymarge
        cmdmultymarge.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmdmultymarge.Location = New System.Drawing.Point(84, 27)
        cmdmultymarge.Name = "cmdmultymarge"
        cmdmultymarge.Size = New System.Drawing.Size(65, 21)
        cmdmultymarge.TabIndex = 3
        cmdmultymarge.Text = "Merge All"
        cmdmultymarge.UseVisualStyleBackColor = True
        'RichTextBoxPrintCtrl1
        RichTextBoxPrintCtrl1.Location = New System.Drawing.Point(767, 69)
        RichTextBoxPrintCtrl1.Name = "RichTextBoxPrintCtrl1"
        RichTextBoxPrintCtrl1.Size = New System.Drawing.Size(100, 21)
        RichTextBoxPrintCtrl1.TabIndex = 43
        RichTextBoxPrintCtrl1.Text = ""
        RichTextBoxPrintCtrl1.Visible = False
        'SplitPicture
        SplitPicture.Dock = System.Windows.Forms.DockStyle.Fill
        SplitPicture.Location = New System.Drawing.Point(0, 0)
        SplitPicture.Name = "SplitPicture"
        '
        'SplitPicture.Panel1
        '
        SplitPicture.Panel1.Controls.Add(Me.DataGridViewPicture)
        SplitPicture.Panel1.Controls.Add(Me.Panel2)
        '
        'SplitPicture.Panel2
        '
        SplitPicture.Panel2.Controls.Add(Me.splitPicview)
        SplitPicture.Size = New System.Drawing.Size(1018, 404)
        SplitPicture.SplitterDistance = 597
        SplitPicture.TabIndex = 2
        'DataGridViewPicture
        '
        Me.DataGridViewPicture.AllowUserToAddRows = False
        Me.DataGridViewPicture.BackgroundColor = System.Drawing.Color.SkyBlue
        Me.DataGridViewPicture.ColumnHeadersHeight = 30
        Me.DataGridViewPicture.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colassign, Me.Pictures})
        Me.DataGridViewPicture.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewPicture.GridColor = System.Drawing.SystemColors.ActiveBorder
        Me.DataGridViewPicture.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewPicture.Name = "DataGridViewPicture"
        Me.DataGridViewPicture.ReadOnly = True
        Me.DataGridViewPicture.RowHeadersWidth = 4
        Me.DataGridViewPicture.Size = New System.Drawing.Size(597, 374)
        Me.DataGridViewPicture.TabIndex = 3
        '
        'colassign
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.NullValue = False
        Me.colassign.DefaultCellStyle = DataGridViewCellStyle10
        Me.colassign.HeaderText = "A"
        Me.colassign.Name = "colassign"
        Me.colassign.ReadOnly = True
        Me.colassign.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colassign.TrueValue = "True"
        Me.colassign.Width = 21
        '
        'Pictures
        '
        Me.Pictures.HeaderText = "Column1"
        Me.Pictures.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.Pictures.Name = "Pictures"
        Me.Pictures.ReadOnly = True
        Me.Pictures.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Pictures.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Pictures.Width = 50
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.TrackBar2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 374)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(597, 30)
        Me.Panel2.TabIndex = 2
        '
        'TrackBar2
        '
        Me.TrackBar2.BackColor = System.Drawing.Color.CadetBlue
        Me.TrackBar2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TrackBar2.LargeChange = 10
        Me.TrackBar2.Location = New System.Drawing.Point(0, 0)
        Me.TrackBar2.Maximum = 200
        Me.TrackBar2.Minimum = 50
        Me.TrackBar2.Name = "TrackBar2"
        Me.TrackBar2.Size = New System.Drawing.Size(593, 26)
        Me.TrackBar2.TabIndex = 0
        Me.TrackBar2.Value = 50
        '
        'splitPicview
        '
        Me.splitPicview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.splitPicview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitPicview.Location = New System.Drawing.Point(0, 0)
        Me.splitPicview.Name = "splitPicview"
        Me.splitPicview.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitPicview.Panel1
        '
        Me.splitPicview.Panel1.Controls.Add(Me.txtchangecaption)
        Me.splitPicview.Panel1.Controls.Add(Me.txtpage)
        Me.splitPicview.Panel1.Controls.Add(Me.lblpage)
        Me.splitPicview.Panel1.Controls.Add(Me.txtedition)
        Me.splitPicview.Panel1.Controls.Add(Me.lbledition)
        Me.splitPicview.Panel1.Controls.Add(Me.txtsource1)
        Me.splitPicview.Panel1.Controls.Add(Me.lblsource1)
        Me.splitPicview.Panel1.Controls.Add(Me.txtfilesize)
        Me.splitPicview.Panel1.Controls.Add(Me.lblfilesize)
        Me.splitPicview.Panel1.Controls.Add(Me.txtfilename)
        Me.splitPicview.Panel1.Controls.Add(Me.lblfilename)
        Me.splitPicview.Panel1.Controls.Add(Me.txtcountry)
        Me.splitPicview.Panel1.Controls.Add(Me.txtcaption)
        Me.splitPicview.Panel1.Controls.Add(Me.lblcaption)
        Me.splitPicview.Panel1.Controls.Add(Me.txtcity)
        Me.splitPicview.Panel1.Controls.Add(Me.txtcopyright)
        Me.splitPicview.Panel1.Controls.Add(Me.txtpublishdate)
        Me.splitPicview.Panel1.Controls.Add(Me.txtphotographer)
        Me.splitPicview.Panel1.Controls.Add(Me.txtpersonality)
        Me.splitPicview.Panel1.Controls.Add(Me.lblcountry)
        Me.splitPicview.Panel1.Controls.Add(Me.lblcity)
        Me.splitPicview.Panel1.Controls.Add(Me.lblcopyright)
        Me.splitPicview.Panel1.Controls.Add(Me.lblpublishdate)
        Me.splitPicview.Panel1.Controls.Add(Me.lblphotographer)
        Me.splitPicview.Panel1.Controls.Add(Me.lblpersonality)
        '
        'splitPicview.Panel2
        '
        Me.splitPicview.Panel2.Controls.Add(Me.pbxPreview)
        Me.splitPicview.Size = New System.Drawing.Size(417, 404)
        Me.splitPicview.SplitterDistance = 240
        Me.splitPicview.TabIndex = 1
        '
        'txtchangecaption
        '
        Me.txtchangecaption.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtchangecaption.Location = New System.Drawing.Point(2, 73)
        Me.txtchangecaption.Name = "txtchangecaption"
        Me.txtchangecaption.ReadOnly = True
        Me.txtchangecaption.Size = New System.Drawing.Size(392, 88)
        Me.txtchangecaption.TabIndex = 49
        Me.txtchangecaption.Text = ""
        Me.txtchangecaption.Visible = False
        '
        'txtpage
        '
        Me.txtpage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtpage.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpage.Location = New System.Drawing.Point(372, 99)
        Me.txtpage.Name = "txtpage"
        Me.txtpage.Size = New System.Drawing.Size(24, 20)
        Me.txtpage.TabIndex = 48
        '
        'lblpage
        '
        Me.lblpage.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblpage.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpage.ForeColor = System.Drawing.SystemColors.Window
        Me.lblpage.Location = New System.Drawing.Point(269, 92)
        Me.lblpage.Name = "lblpage"
        Me.lblpage.Size = New System.Drawing.Size(96, 19)
        Me.lblpage.TabIndex = 47
        Me.lblpage.Text = "Page"
        '
        'txtedition
        '
        Me.txtedition.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtedition.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtedition.Location = New System.Drawing.Point(104, 109)
        Me.txtedition.Name = "txtedition"
        Me.txtedition.Size = New System.Drawing.Size(154, 20)
        Me.txtedition.TabIndex = 46
        '
        'lbledition
        '
        Me.lbledition.BackColor = System.Drawing.Color.DodgerBlue
        Me.lbledition.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbledition.ForeColor = System.Drawing.SystemColors.Window
        Me.lbledition.Location = New System.Drawing.Point(3, 98)
        Me.lbledition.Name = "lbledition"
        Me.lbledition.Size = New System.Drawing.Size(96, 19)
        Me.lbledition.TabIndex = 45
        Me.lbledition.Text = "Edition"
        '
        'txtsource1
        '
        Me.txtsource1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtsource1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsource1.Location = New System.Drawing.Point(369, 78)
        Me.txtsource1.Name = "txtsource1"
        Me.txtsource1.Size = New System.Drawing.Size(29, 20)
        Me.txtsource1.TabIndex = 44
        '
        'lblsource1
        '
        Me.lblsource1.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblsource1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsource1.ForeColor = System.Drawing.SystemColors.Window
        Me.lblsource1.Location = New System.Drawing.Point(269, 73)
        Me.lblsource1.Name = "lblsource1"
        Me.lblsource1.Size = New System.Drawing.Size(96, 19)
        Me.lblsource1.TabIndex = 43
        Me.lblsource1.Text = "Source"
        '
        'txtfilesize
        '
        Me.txtfilesize.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtfilesize.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfilesize.Location = New System.Drawing.Point(104, 78)
        Me.txtfilesize.Name = "txtfilesize"
        Me.txtfilesize.Size = New System.Drawing.Size(156, 20)
        Me.txtfilesize.TabIndex = 42
        '
        'lblfilesize
        '
        Me.lblfilesize.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblfilesize.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfilesize.ForeColor = System.Drawing.SystemColors.Window
        Me.lblfilesize.Location = New System.Drawing.Point(3, 73)
        Me.lblfilesize.Name = "lblfilesize"
        Me.lblfilesize.Size = New System.Drawing.Size(96, 19)
        Me.lblfilesize.TabIndex = 41
        Me.lblfilesize.Text = "File Size"
        '
        'txtfilename
        '
        Me.txtfilename.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtfilename.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfilename.Location = New System.Drawing.Point(6, 142)
        Me.txtfilename.Multiline = True
        Me.txtfilename.Name = "txtfilename"
        Me.txtfilename.Size = New System.Drawing.Size(100, 20)
        Me.txtfilename.TabIndex = 40
        '
        'lblfilename
        '
        Me.lblfilename.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblfilename.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfilename.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lblfilename.Location = New System.Drawing.Point(3, 119)
        Me.lblfilename.Name = "lblfilename"
        Me.lblfilename.Size = New System.Drawing.Size(95, 19)
        Me.lblfilename.TabIndex = 39
        Me.lblfilename.Text = "File Name"
        '
        'txtcountry
        '
        Me.txtcountry.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtcountry.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcountry.Location = New System.Drawing.Point(371, 61)
        Me.txtcountry.Name = "txtcountry"
        Me.txtcountry.ReadOnly = True
        Me.txtcountry.Size = New System.Drawing.Size(62, 20)
        Me.txtcountry.TabIndex = 36
        '
        'txtcaption
        '
        Me.txtcaption.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtcaption.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcaption.Location = New System.Drawing.Point(-42, 187)
        Me.txtcaption.Name = "txtcaption"
        Me.txtcaption.ReadOnly = True
        Me.txtcaption.Size = New System.Drawing.Size(479, 130)
        Me.txtcaption.TabIndex = 38
        Me.txtcaption.Text = ""
        '
        'lblcaption
        '
        Me.lblcaption.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblcaption.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcaption.ForeColor = System.Drawing.SystemColors.Window
        Me.lblcaption.Location = New System.Drawing.Point(-3, 165)
        Me.lblcaption.Name = "lblcaption"
        Me.lblcaption.Size = New System.Drawing.Size(479, 19)
        Me.lblcaption.TabIndex = 37
        Me.lblcaption.Text = "Caption"
        '
        'txtcity
        '
        Me.txtcity.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtcity.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcity.Location = New System.Drawing.Point(104, 53)
        Me.txtcity.Name = "txtcity"
        Me.txtcity.ReadOnly = True
        Me.txtcity.Size = New System.Drawing.Size(158, 20)
        Me.txtcity.TabIndex = 35
        '
        'txtcopyright
        '
        Me.txtcopyright.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtcopyright.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcopyright.Location = New System.Drawing.Point(366, 35)
        Me.txtcopyright.Name = "txtcopyright"
        Me.txtcopyright.ReadOnly = True
        Me.txtcopyright.Size = New System.Drawing.Size(71, 20)
        Me.txtcopyright.TabIndex = 34
        '
        'txtpublishdate
        '
        Me.txtpublishdate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtpublishdate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpublishdate.Location = New System.Drawing.Point(104, 30)
        Me.txtpublishdate.Name = "txtpublishdate"
        Me.txtpublishdate.Size = New System.Drawing.Size(159, 20)
        Me.txtpublishdate.TabIndex = 33
        '
        'txtphotographer
        '
        Me.txtphotographer.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtphotographer.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtphotographer.Location = New System.Drawing.Point(366, 7)
        Me.txtphotographer.Name = "txtphotographer"
        Me.txtphotographer.Size = New System.Drawing.Size(52, 20)
        Me.txtphotographer.TabIndex = 32
        '
        'txtpersonality
        '
        Me.txtpersonality.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtpersonality.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpersonality.Location = New System.Drawing.Point(104, 6)
        Me.txtpersonality.Name = "txtpersonality"
        Me.txtpersonality.Size = New System.Drawing.Size(159, 20)
        Me.txtpersonality.TabIndex = 31
        '
        'lblcountry
        '
        Me.lblcountry.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblcountry.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcountry.ForeColor = System.Drawing.SystemColors.Window
        Me.lblcountry.Location = New System.Drawing.Point(269, 54)
        Me.lblcountry.Name = "lblcountry"
        Me.lblcountry.Size = New System.Drawing.Size(96, 19)
        Me.lblcountry.TabIndex = 30
        Me.lblcountry.Text = "Country"
        '
        'lblcity
        '
        Me.lblcity.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblcity.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcity.ForeColor = System.Drawing.SystemColors.Window
        Me.lblcity.Location = New System.Drawing.Point(3, 54)
        Me.lblcity.Name = "lblcity"
        Me.lblcity.Size = New System.Drawing.Size(96, 19)
        Me.lblcity.TabIndex = 29
        Me.lblcity.Text = "City"
        '
        'lblcopyright
        '
        Me.lblcopyright.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblcopyright.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcopyright.ForeColor = System.Drawing.SystemColors.Window
        Me.lblcopyright.Location = New System.Drawing.Point(269, 30)
        Me.lblcopyright.Name = "lblcopyright"
        Me.lblcopyright.Size = New System.Drawing.Size(96, 19)
        Me.lblcopyright.TabIndex = 28
        Me.lblcopyright.Text = "Copyright"
        '
        'lblpublishdate
        '
        Me.lblpublishdate.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblpublishdate.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpublishdate.ForeColor = System.Drawing.SystemColors.Window
        Me.lblpublishdate.Location = New System.Drawing.Point(3, 31)
        Me.lblpublishdate.Name = "lblpublishdate"
        Me.lblpublishdate.Size = New System.Drawing.Size(96, 19)
        Me.lblpublishdate.TabIndex = 27
        Me.lblpublishdate.Text = "PublishDate"
        '
        'lblphotographer
        '
        Me.lblphotographer.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblphotographer.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblphotographer.ForeColor = System.Drawing.SystemColors.Window
        Me.lblphotographer.Location = New System.Drawing.Point(269, 6)
        Me.lblphotographer.Name = "lblphotographer"
        Me.lblphotographer.Size = New System.Drawing.Size(96, 19)
        Me.lblphotographer.TabIndex = 26
        Me.lblphotographer.Text = "Photographer"
        '
        'lblpersonality
        '
        Me.lblpersonality.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblpersonality.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpersonality.ForeColor = System.Drawing.SystemColors.Window
        Me.lblpersonality.Location = New System.Drawing.Point(3, 7)
        Me.lblpersonality.Name = "lblpersonality"
        Me.lblpersonality.Size = New System.Drawing.Size(96, 19)
        Me.lblpersonality.TabIndex = 25
        Me.lblpersonality.Text = "Personality"
        '
        'pbxPreview
        '
        Me.pbxPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbxPreview.Location = New System.Drawing.Point(0, 0)
        Me.pbxPreview.Name = "pbxPreview"
        Me.pbxPreview.Size = New System.Drawing.Size(415, 158)
        Me.pbxPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxPreview.TabIndex = 0
        Me.pbxPreview.TabStop = False
        '
        'mnuStrip_SGridHeader
        '
        Me.mnuStrip_SGridHeader.Name = "mnuStrip_SGridHeader"
        Me.mnuStrip_SGridHeader.Size = New System.Drawing.Size(61, 4)
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PicturePullbackToolStripMenuItem, Me.TSMenuPicPullCDNew, Me.TSMenuPullCDOrignal, Me.TSMenuPullCDModify, Me.TSMenuPhLog, Me.RecoverRejectStoryToolStripMenuItem, Me.TSMenuworkflow, Me.Menunewfile})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(182, 180)
        '
        'PicturePullbackToolStripMenuItem
        '
        Me.PicturePullbackToolStripMenuItem.Name = "PicturePullbackToolStripMenuItem"
        Me.PicturePullbackToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.PicturePullbackToolStripMenuItem.Text = "Picture Pullback"
        '
        'TSMenuPicPullCDNew
        '
        Me.TSMenuPicPullCDNew.Name = "TSMenuPicPullCDNew"
        Me.TSMenuPicPullCDNew.Size = New System.Drawing.Size(181, 22)
        Me.TSMenuPicPullCDNew.Text = "Pull in Current Date"
        '
        'TSMenuPullCDOrignal
        '
        Me.TSMenuPullCDOrignal.Name = "TSMenuPullCDOrignal"
        Me.TSMenuPullCDOrignal.Size = New System.Drawing.Size(181, 22)
        Me.TSMenuPullCDOrignal.Text = "Pull Orignal Picture"
        '
        'TSMenuPullCDModify
        '
        Me.TSMenuPullCDModify.Name = "TSMenuPullCDModify"
        Me.TSMenuPullCDModify.Size = New System.Drawing.Size(181, 22)
        Me.TSMenuPullCDModify.Text = "Pull Modify Picture"
        '
        'TSMenuPhLog
        '
        Me.TSMenuPhLog.Name = "TSMenuPhLog"
        Me.TSMenuPhLog.Size = New System.Drawing.Size(181, 22)
        Me.TSMenuPhLog.Text = "Photo Log"
        '
        'RecoverRejectStoryToolStripMenuItem
        '
        Me.RecoverRejectStoryToolStripMenuItem.Name = "RecoverRejectStoryToolStripMenuItem"
        Me.RecoverRejectStoryToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.RecoverRejectStoryToolStripMenuItem.Text = "Recover Reject Story"
        Me.RecoverRejectStoryToolStripMenuItem.Visible = False
        '
        'TSMenuworkflow
        '
        Me.TSMenuworkflow.Name = "TSMenuworkflow"
        Me.TSMenuworkflow.Size = New System.Drawing.Size(181, 22)
        Me.TSMenuworkflow.Text = "Send To Workflow"
        '
        'Menunewfile
        '
        Me.Menunewfile.Name = "Menunewfile"
        Me.Menunewfile.Size = New System.Drawing.Size(181, 22)
        Me.Menunewfile.Text = "New Filename"
        '
        'tmrfocus
        '
        Me.tmrfocus.Interval = 8
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Cut, Me.Copy, Me.Paste, Me.Print})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(103, 92)
        '
        'Cut
        '
        Me.Cut.Name = "Cut"
        Me.Cut.Size = New System.Drawing.Size(102, 22)
        Me.Cut.Text = "Cut"
        '
        'Copy
        '
        Me.Copy.Name = "Copy"
        Me.Copy.Size = New System.Drawing.Size(102, 22)
        Me.Copy.Text = "Copy"
        '
        'Paste
        '
        Me.Paste.Name = "Paste"
        Me.Paste.Size = New System.Drawing.Size(102, 22)
        Me.Paste.Text = "Paste"
        '
        'Print
        '
        Me.Print.Name = "Print"
        Me.Print.Size = New System.Drawing.Size(102, 22)
        Me.Print.Text = "Print"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'Timer3
        '
        Me.Timer3.Interval = 40000
        '
        'TimerFlashNews
        '
        Me.TimerFlashNews.Interval = 1000
        '
        'tmrloadpic
        '
        Me.tmrloadpic.Interval = 10
        '
        'ContextMenuStrip4
        '
        Me.ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PullStoryToolStripMenuItem})
        Me.ContextMenuStrip4.Name = "ContextMenuStrip4"
        Me.ContextMenuStrip4.Size = New System.Drawing.Size(125, 26)
        '
        'PullStoryToolStripMenuItem
        '
        Me.PullStoryToolStripMenuItem.Name = "PullStoryToolStripMenuItem"
        Me.PullStoryToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.PullStoryToolStripMenuItem.Text = "Pull Story"
        '
        'PrintDialog2
        '
        Me.PrintDialog2.UseEXDialog = True
        '
        'Deskinchargeform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.BackgroundImage = My.Resources.Resources.blue_bg2
        Me.ClientSize = New System.Drawing.Size(1024, 542)
        Me.Controls.Add(Me.Splitertoobar)
        Me.Controls.Add(Me.Panelbottombar)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Deskinchargeform"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Deskinchargeform"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.pbattachpic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewStory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panelbottombar.ResumeLayout(False)
        Me.Panelbottombar.PerformLayout()
        Me.Panelticker.ResumeLayout(False)
        Me.Panelticker.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Splitertoobar.Panel1.ResumeLayout(False)
        Me.Splitertoobar.Panel2.ResumeLayout(False)
        Me.Splitertoobar.ResumeLayout(False)
        Me.Splittools.Panel1.ResumeLayout(False)
        Me.Splittools.Panel1.PerformLayout()
        Me.Splittools.Panel2.ResumeLayout(False)
        Me.Splittools.Panel2.PerformLayout()
        Me.Splittools.ResumeLayout(False)
        Me.assigntool.ResumeLayout(False)
        Me.assigntool.PerformLayout()
        Me.searchingtool.ResumeLayout(False)
        Me.searchingtool.PerformLayout()
        Me.Spliterpicturestools.Panel1.ResumeLayout(False)
        Me.Spliterpicturestools.Panel1.PerformLayout()
        Me.Spliterpicturestools.Panel2.ResumeLayout(False)
        Me.Spliterpicturestools.Panel2.PerformLayout()
        Me.Spliterpicturestools.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.Splittreeview.Panel1.ResumeLayout(False)
        Me.Splittreeview.Panel2.ResumeLayout(False)
        Me.Splittreeview.ResumeLayout(False)
        Me.Splitstoryview.Panel1.ResumeLayout(False)
        Me.Splitstoryview.Panel2.ResumeLayout(False)
        Me.Splitstoryview.ResumeLayout(False)
        Me.CustTabStory.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Pnl_capchange.ResumeLayout(False)
        Me.Splitmetadata.Panel1.ResumeLayout(False)
        Me.Splitmetadata.Panel2.ResumeLayout(False)
        Me.Splitmetadata.ResumeLayout(False)
        Me.groupmetadata.ResumeLayout(False)
        Me.groupmetadata.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.Multitakeframe.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.DGVmultyversionstory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.SplitPicture.Panel1.ResumeLayout(False)
        Me.SplitPicture.Panel2.ResumeLayout(False)
        Me.SplitPicture.ResumeLayout(False)
        CType(Me.DataGridViewPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitPicview.Panel1.ResumeLayout(False)
        Me.splitPicview.Panel1.PerformLayout()
        Me.splitPicview.Panel2.ResumeLayout(False)
        Me.splitPicview.ResumeLayout(False)
        CType(Me.pbxPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ContextMenuStrip4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
