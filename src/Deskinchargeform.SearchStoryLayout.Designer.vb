Partial Class Deskinchargeform
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Deskinchargeform))
        '
        'DTPfromdate
        '
        Me.DTPfromdate.Name = "DTPfromdate"
        Me.DTPfromdate.Size = New System.Drawing.Size(85, 20)
        Me.DTPfromdate.TabIndex = 20
        '
        'DTPfromtime
        '
        Me.DTPfromtime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTPfromtime.Location = New System.Drawing.Point(1152, 3)
        Me.DTPfromtime.Name = "DTPfromtime"
        Me.DTPfromtime.ShowUpDown = True
        Me.DTPfromtime.Size = New System.Drawing.Size(80, 20)
        Me.DTPfromtime.TabIndex = 18
        Me.DTPfromtime.Value = New Date(2009, 11, 10, 4, 0, 0, 0)
        Me.DTPfromtime.Visible = False
        '
        'DTPtotime
        '
        Me.DTPtotime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTPtotime.Location = New System.Drawing.Point(1243, 3)
        Me.DTPtotime.Name = "DTPtotime"
        Me.DTPtotime.ShowUpDown = True
        Me.DTPtotime.Size = New System.Drawing.Size(61, 20)
        Me.DTPtotime.TabIndex = 17
        Me.DTPtotime.Value = New Date(2009, 11, 16, 4, 0, 0, 0)
        Me.DTPtotime.Visible = False
        '
        'searchingtool
        '
        Me.searchingtool.BackColor = System.Drawing.Color.Transparent
        Me.searchingtool.BackgroundImage = My.Resources.Resources.drop_menu_bg
        Me.searchingtool.Dock = System.Windows.Forms.DockStyle.Fill
        Me.searchingtool.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.comsource, Me.Separator1, Me.comcategory, Me.ToolStripSeparator15, Me.txtsearchtext, Me.ToolStripSeparator16, Me.cmdsavesearch, Me.Separator6, Me.cmdadvsource, Me.Separator3, Me.comsavesearch, Me.Separator2, Me.comemployee, Me.Separator4, Me.comstatus, Me.Separator8, Me.txtdatefrom, Me.Separator5, Me.txtdateto, Me.Separator7, Me.comcategorylist, Me.ToolStripSeparator2, Me.comgo, Me.ToolStripSeparator17, Me.btnclearsearch})
        Me.searchingtool.Location = New System.Drawing.Point(0, 0)
        Me.searchingtool.Name = "searchingtool"
        Me.searchingtool.Size = New System.Drawing.Size(1024, 37)
        Me.searchingtool.TabIndex = 12
        Me.searchingtool.Text = "Toolpallet2"
        '
        'comsource
        '
        Me.comsource.Items.AddRange(New Object() {"Agency", "Center", "Both"})
        Me.comsource.Name = "comsource"
        Me.comsource.Size = New System.Drawing.Size(80, 37)
        Me.comsource.Text = "Source"
        '
        'Separator1
        '
        Me.Separator1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Size = New System.Drawing.Size(6, 37)
        '
        'comcategory
        '
        Me.comcategory.Name = "comcategory"
        Me.comcategory.Size = New System.Drawing.Size(90, 37)
        Me.comcategory.Text = "Desk-Agency"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 37)
        '
        'txtsearchtext
        '
        Me.txtsearchtext.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsearchtext.Name = "txtsearchtext"
        Me.txtsearchtext.Size = New System.Drawing.Size(100, 37)
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 37)
        '
        'cmdsavesearch
        '
        Me.cmdsavesearch.Image = CType(resources.GetObject("cmdsavesearch.Image"), System.Drawing.Image)
        Me.cmdsavesearch.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdsavesearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdsavesearch.Name = "cmdsavesearch"
        Me.cmdsavesearch.Size = New System.Drawing.Size(28, 34)
        '
        'Separator6
        '
        Me.Separator6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Separator6.Name = "Separator6"
        Me.Separator6.Size = New System.Drawing.Size(6, 37)
        Me.Separator6.Visible = False
        '
        'cmdadvsource
        '
        Me.cmdadvsource.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdadvsource.Name = "cmdadvsource"
        Me.cmdadvsource.Size = New System.Drawing.Size(115, 37)
        Me.cmdadvsource.Text = "Advanced Search"
        Me.cmdadvsource.Visible = False
        '
        'Separator3
        '
        Me.Separator3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Separator3.Name = "Separator3"
        Me.Separator3.Size = New System.Drawing.Size(6, 37)
        '
        'comsavesearch
        '
        Me.comsavesearch.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comsavesearch.Name = "comsavesearch"
        Me.comsavesearch.Size = New System.Drawing.Size(95, 37)
        Me.comsavesearch.Text = "Saved Search"
        '
        'Separator2
        '
        Me.Separator2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Separator2.Name = "Separator2"
        Me.Separator2.Size = New System.Drawing.Size(6, 37)
        '
        'comemployee
        '
        Me.comemployee.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comemployee.Name = "comemployee"
        Me.comemployee.Size = New System.Drawing.Size(80, 37)
        Me.comemployee.Text = "Loginby"
        '
        'Separator4
        '
        Me.Separator4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Separator4.Name = "Separator4"
        Me.Separator4.Size = New System.Drawing.Size(6, 37)
        '
        'comstatus
        '
        Me.comstatus.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comstatus.Items.AddRange(New Object() {"Approved", "Delete", "New", "Reject", "Submit", "Transfer", "Temp save"})
        Me.comstatus.Name = "comstatus"
        Me.comstatus.Size = New System.Drawing.Size(90, 37)
        Me.comstatus.Text = "Status"
        '
        'Separator8
        '
        Me.Separator8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Separator8.Name = "Separator8"
        Me.Separator8.Size = New System.Drawing.Size(6, 37)
        '
        'txtdatefrom
        '
        Me.txtdatefrom.Enabled = False
        Me.txtdatefrom.Name = "txtdatefrom"
        Me.txtdatefrom.Size = New System.Drawing.Size(85, 37)
        '
        'Separator5
        '
        Me.Separator5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Separator5.Name = "Separator5"
        Me.Separator5.Size = New System.Drawing.Size(6, 37)
        '
        'txtdateto
        '
        Me.txtdateto.Name = "txtdateto"
        Me.txtdateto.Size = New System.Drawing.Size(85, 37)
        '
        'Separator7
        '
        Me.Separator7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Separator7.Name = "Separator7"
        Me.Separator7.Size = New System.Drawing.Size(6, 37)
        '
        'comcategorylist
        '
        Me.comcategorylist.Name = "comcategorylist"
        Me.comcategorylist.Size = New System.Drawing.Size(121, 37)
        Me.comcategorylist.Text = "Select Category"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 37)
        '
        'comgo
        '
        Me.comgo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.comgo.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comgo.Image = CType(resources.GetObject("comgo.Image"), System.Drawing.Image)
        Me.comgo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.comgo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.comgo.Name = "comgo"
        Me.comgo.Size = New System.Drawing.Size(35, 35)
        Me.comgo.Text = "Search"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 6)
        '
        'btnclearsearch
        '
        Me.btnclearsearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnclearsearch.Image = CType(resources.GetObject("btnclearsearch.Image"), System.Drawing.Image)
        Me.btnclearsearch.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnclearsearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnclearsearch.Name = "btnclearsearch"
        Me.btnclearsearch.Size = New System.Drawing.Size(28, 28)
        Me.btnclearsearch.Text = "Clear Search"
        '
        'Spliterpicturestools
        '
        Me.Spliterpicturestools.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Spliterpicturestools.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Spliterpicturestools.Location = New System.Drawing.Point(0, 0)
        Me.Spliterpicturestools.Name = "Spliterpicturestools"
        '
        'Spliterpicturestools.Panel1
        '
        Me.Spliterpicturestools.Panel1.Controls.Add(Me.DTPpicturetodate)
        Me.Spliterpicturestools.Panel1.Controls.Add(Me.DTPpicturefromdate)
        Me.Spliterpicturestools.Panel1.Controls.Add(Me.ToolStrip1)
        '
        'Spliterpicturestools.Panel2
        '
        Me.Spliterpicturestools.Panel2.Controls.Add(Me.ToolStrip3)
        Me.Spliterpicturestools.Size = New System.Drawing.Size(1024, 76)
        Me.Spliterpicturestools.SplitterDistance = 566
        Me.Spliterpicturestools.TabIndex = 11
        '
        'DTPpicturetodate
        '
        Me.DTPpicturetodate.CustomFormat = "yyyy/MM/dd"
        Me.DTPpicturetodate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPpicturetodate.Location = New System.Drawing.Point(95, 3)
        Me.DTPpicturetodate.Name = "DTPpicturetodate"
        Me.DTPpicturetodate.Size = New System.Drawing.Size(80, 20)
        Me.DTPpicturetodate.TabIndex = 21
        '
        'DTPpicturefromdate
        '
        Me.DTPpicturefromdate.CustomFormat = "yyyy/MM/dd"
        Me.DTPpicturefromdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPpicturefromdate.Location = New System.Drawing.Point(11, 3)
        Me.DTPpicturefromdate.Name = "DTPpicturefromdate"
        Me.DTPpicturefromdate.Size = New System.Drawing.Size(80, 20)
        Me.DTPpicturefromdate.TabIndex = 20
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.top_icon_bg
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtdate, Me.txttodate, Me.ToolStripSeparator19, Me.Refresh, Me.Browse1, Me.lblcolumn, Me.comcolunm, Me.Scaner, Me.PullBack, Me.PageAssign, Me.Transfer, Me.today, Me.Relese, Me.Save, Me.Report, Me.Browes})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(564, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "Toolpictures"
        '
        'txtdate
        '
        Me.txtdate.Enabled = False
        Me.txtdate.Name = "txtdate"
        Me.txtdate.Size = New System.Drawing.Size(82, 25)
        '
        'txttodate
        '
        Me.txttodate.Enabled = False
        Me.txttodate.Name = "txttodate"
        Me.txttodate.Size = New System.Drawing.Size(82, 25)
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 25)
        '
        'Refresh
        '
        Me.Refresh.BackColor = System.Drawing.Color.Transparent
        Me.Refresh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Refresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Refresh.Image = CType(resources.GetObject("Refresh.Image"), System.Drawing.Image)
        Me.Refresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Refresh.Margin = New System.Windows.Forms.Padding(6, 1, 2, 2)
        Me.Refresh.Name = "Refresh"
        Me.Refresh.Size = New System.Drawing.Size(23, 22)
        Me.Refresh.ToolTipText = "Refresh"
        '
        'Browse1
        '
        Me.Browse1.BackColor = System.Drawing.Color.Transparent
        Me.Browse1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Browse1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Browse1.Image = CType(resources.GetObject("Browse1.Image"), System.Drawing.Image)
        Me.Browse1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Browse1.Margin = New System.Windows.Forms.Padding(3, 1, 2, 2)
        Me.Browse1.Name = "Browse1"
        Me.Browse1.Size = New System.Drawing.Size(23, 22)
        Me.Browse1.ToolTipText = "Browse Pictures"
        '
        'lblcolumn
        '
        Me.lblcolumn.ActiveLinkColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.lblcolumn.BackColor = System.Drawing.Color.Transparent
        Me.lblcolumn.Name = "lblcolumn"
        Me.lblcolumn.Size = New System.Drawing.Size(30, 22)
        Me.lblcolumn.Text = " Size"
        '
        'comcolunm
        '
        Me.comcolunm.BackColor = System.Drawing.SystemColors.Window
        Me.comcolunm.DropDownWidth = 75
        Me.comcolunm.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.comcolunm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.comcolunm.Items.AddRange(New Object() {"1.0", "1.5", "2.0", "2.5", "3.0", "3.5", "4.0", "4.5", "5.0", "5.5", "6.0", "6.5", "7.0", "7.5", "8.0"})
        Me.comcolunm.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.comcolunm.Name = "comcolunm"
        Me.comcolunm.Size = New System.Drawing.Size(75, 23)
        '
        'Scaner
        '
        Me.Scaner.BackColor = System.Drawing.Color.Transparent
        Me.Scaner.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Scaner.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Scaner.Image = CType(resources.GetObject("Scaner.Image"), System.Drawing.Image)
        Me.Scaner.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Scaner.Margin = New System.Windows.Forms.Padding(3, 1, 2, 2)
        Me.Scaner.Name = "Scaner"
        Me.Scaner.Size = New System.Drawing.Size(23, 22)
        Me.Scaner.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Scaner.ToolTipText = "To Scanner"
        '
        'PullBack
        '
        Me.PullBack.BackColor = System.Drawing.Color.Transparent
        Me.PullBack.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PullBack.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PullBack.Image = CType(resources.GetObject("PullBack.Image"), System.Drawing.Image)
        Me.PullBack.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PullBack.Margin = New System.Windows.Forms.Padding(3, 1, 2, 2)
        Me.PullBack.Name = "PullBack"
        Me.PullBack.Size = New System.Drawing.Size(23, 22)
        Me.PullBack.ToolTipText = "Pictures Pull Back"
        '
        'PageAssign
        '
        Me.PageAssign.BackColor = System.Drawing.Color.Transparent
        Me.PageAssign.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PageAssign.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PageAssign.Image = CType(resources.GetObject("PageAssign.Image"), System.Drawing.Image)
        Me.PageAssign.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PageAssign.Margin = New System.Windows.Forms.Padding(3, 1, 2, 2)
        Me.PageAssign.Name = "PageAssign"
        Me.PageAssign.Size = New System.Drawing.Size(23, 22)
        Me.PageAssign.ToolTipText = "Page Assignment"
        '
        'Transfer
        '
        Me.Transfer.BackColor = System.Drawing.Color.Transparent
        Me.Transfer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Transfer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Transfer.Image = CType(resources.GetObject("Transfer.Image"), System.Drawing.Image)
        Me.Transfer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Transfer.Margin = New System.Windows.Forms.Padding(3, 1, 2, 2)
        Me.Transfer.Name = "Transfer"
        Me.Transfer.Size = New System.Drawing.Size(23, 22)
        Me.Transfer.ToolTipText = "Transfer Pictures"
        '
        'today
        '
        Me.today.BackColor = System.Drawing.Color.Transparent
        Me.today.BackgroundImage = CType(resources.GetObject("today.BackgroundImage"), System.Drawing.Image)
        Me.today.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.today.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.today.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.today.Margin = New System.Windows.Forms.Padding(3, 1, 2, 2)
        Me.today.Name = "today"
        Me.today.Size = New System.Drawing.Size(23, 22)
        Me.today.Text = "13"
        Me.today.ToolTipText = "Pull Current Date"
        '
        'Relese
        '
        Me.Relese.BackColor = System.Drawing.Color.Transparent
        Me.Relese.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Relese.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Relese.Image = CType(resources.GetObject("Relese.Image"), System.Drawing.Image)
        Me.Relese.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Relese.Margin = New System.Windows.Forms.Padding(3, 1, 2, 2)
        Me.Relese.Name = "Relese"
        Me.Relese.Size = New System.Drawing.Size(23, 22)
        Me.Relese.ToolTipText = "Release Pictures"
        '
        'Save
        '
        Me.Save.BackColor = System.Drawing.Color.Transparent
        Me.Save.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Save.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Save.Image = CType(resources.GetObject("Save.Image"), System.Drawing.Image)
        Me.Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Save.Margin = New System.Windows.Forms.Padding(3, 1, 2, 2)
        Me.Save.Name = "Save"
        Me.Save.Size = New System.Drawing.Size(23, 20)
        Me.Save.ToolTipText = "save "
        '
        'Report
        '
        Me.Report.BackColor = System.Drawing.Color.Transparent
        Me.Report.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Report.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Report.Image = CType(resources.GetObject("Report.Image"), System.Drawing.Image)
        Me.Report.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Report.Margin = New System.Windows.Forms.Padding(3, 1, 2, 2)
        Me.Report.Name = "Report"
        Me.Report.Size = New System.Drawing.Size(23, 20)
        Me.Report.ToolTipText = "Report"
        '
        'Browes
        '
        Me.Browes.BackColor = System.Drawing.Color.Transparent
        Me.Browes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Browes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Browes.Image = CType(resources.GetObject("Browes.Image"), System.Drawing.Image)
        Me.Browes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Browes.Margin = New System.Windows.Forms.Padding(3, 1, 2, 2)
        Me.Browes.Name = "Browes"
        Me.Browes.Size = New System.Drawing.Size(23, 20)
        Me.Browes.ToolTipText = "Browes"
        Me.Browes.Visible = False
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip3.BackgroundImage = My.Resources.Resources.top_icon_bg
        Me.ToolStrip3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.cmddesk, Me.ToolStripLabel2, Me.cmdcenter, Me.txtsearch, Me.ToolStripLabel3, Me.cmdadvsorting, Me.Searchpic})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(452, 27)
        Me.ToolStrip3.TabIndex = 0
        Me.ToolStrip3.Text = "toolspicturesearch"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(37, 24)
        Me.ToolStripLabel1.Text = "Desks"
        '
        'cmddesk
        '
        Me.cmddesk.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.cmddesk.Name = "cmddesk"
        Me.cmddesk.Size = New System.Drawing.Size(75, 27)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(47, 24)
        Me.ToolStripLabel2.Text = "Centers"
        '
        'cmdcenter
        '
        Me.cmdcenter.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.cmdcenter.Items.AddRange(New Object() {"Center", "Agency"})
        Me.cmdcenter.Name = "cmdcenter"
        Me.cmdcenter.Size = New System.Drawing.Size(75, 27)
        '
        'txtsearch
        '
        Me.txtsearch.Margin = New System.Windows.Forms.Padding(4, 1, 4, 1)
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(100, 25)
        Me.txtsearch.Text = "Text Search"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(45, 24)
        Me.ToolStripLabel3.Text = "Sorting"
        '
        'cmdadvsorting
        '
        Me.cmdadvsorting.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.cmdadvsorting.Name = "cmdadvsorting"
        Me.cmdadvsorting.Size = New System.Drawing.Size(75, 23)
        '
        'Searchpic
        '
        Me.Searchpic.BackColor = System.Drawing.Color.Transparent
        Me.Searchpic.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Searchpic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Searchpic.Image = CType(resources.GetObject("Searchpic.Image"), System.Drawing.Image)
        Me.Searchpic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Searchpic.Margin = New System.Windows.Forms.Padding(3, 1, 5, 2)
        Me.Searchpic.Name = "Searchpic"
        Me.Searchpic.Size = New System.Drawing.Size(23, 20)
        Me.Searchpic.ToolTipText = "Search"
        '
        'Splittreeview
        '
        Me.Splittreeview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Splittreeview.Location = New System.Drawing.Point(0, 0)
        Me.Splittreeview.Margin = New System.Windows.Forms.Padding(0)
        Me.Splittreeview.Name = "Splittreeview"
        '
        'Splittreeview.Panel1
        '
        Me.Splittreeview.Panel1.Controls.Add(Me.lefttreeview)
        Me.Splittreeview.Panel1MinSize = 0
        '
        'Splittreeview.Panel2
        '
        Me.Splittreeview.Panel2.Controls.Add(Me.Splitstoryview)
        Me.Splittreeview.Panel2.Controls.Add(Me.SplitPicture)
        Me.Splittreeview.Size = New System.Drawing.Size(1024, 404)
        Me.Splittreeview.SplitterDistance = 2
        Me.Splittreeview.TabIndex = 0
        '
        'lefttreeview
        '
        Me.lefttreeview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lefttreeview.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lefttreeview.HotTracking = True
        Me.lefttreeview.LineColor = System.Drawing.Color.White
        Me.lefttreeview.Location = New System.Drawing.Point(0, 0)
        Me.lefttreeview.Name = "lefttreeview"
        Me.lefttreeview.ShowPlusMinus = False
        Me.lefttreeview.ShowRootLines = False
        Me.lefttreeview.Size = New System.Drawing.Size(2, 404)
        Me.lefttreeview.TabIndex = 10
        '
        'Splitstoryview
        '
        Me.Splitstoryview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Splitstoryview.Location = New System.Drawing.Point(0, 0)
        Me.Splitstoryview.Margin = New System.Windows.Forms.Padding(0)
        Me.Splitstoryview.Name = "Splitstoryview"
        Me.Splitstoryview.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'Splitstoryview.Panel1
        '
        Me.Splitstoryview.Panel1.Controls.Add(Me.CustTabStory)
        '
        'Splitstoryview.Panel2
        '
        Me.Splitstoryview.Panel2.Controls.Add(Me.Splitmetadata)
        Me.Splitstoryview.Size = New System.Drawing.Size(1018, 404)
        Me.Splitstoryview.SplitterDistance = 212
        Me.Splitstoryview.TabIndex = 0
        '
        'CustTabStory
        '
        Me.CustTabStory.Controls.Add(Me.TabPage1)
        Me.CustTabStory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CustTabStory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CustTabStory.ImageList = Me.ImageList1
        Me.CustTabStory.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.CustTabStory.ItemSize = New System.Drawing.Size(99, 25)
        Me.CustTabStory.Location = New System.Drawing.Point(0, 0)
        Me.CustTabStory.Margin = New System.Windows.Forms.Padding(0)
        Me.CustTabStory.Name = "CustTabStory"
        Me.CustTabStory.SelectedIndex = 0
        Me.CustTabStory.Size = New System.Drawing.Size(1018, 212)
        Me.CustTabStory.TabIndex = 17
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.BackgroundImage = My.Resources.Resources.blue_bg
        Me.TabPage1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage1.Controls.Add(Me.Pnl_capchange)
        Me.TabPage1.Controls.Add(Me.DataGridViewStory)
        Me.TabPage1.ImageKey = "(none)"
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1010, 179)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Story Assigner"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Pnl_capchange
        '
        Me.Pnl_capchange.BackColor = System.Drawing.Color.DodgerBlue
        Me.Pnl_capchange.Controls.Add(Me.comfontchange)
        Me.Pnl_capchange.Controls.Add(Me.Btn_cap_save)
        Me.Pnl_capchange.Controls.Add(Me.Btn_Ccaption)
        Me.Pnl_capchange.Controls.Add(Me.btn_history)
        Me.Pnl_capchange.Location = New System.Drawing.Point(741, 204)
        Me.Pnl_capchange.Name = "Pnl_capchange"
        Me.Pnl_capchange.Size = New System.Drawing.Size(327, 23)
        Me.Pnl_capchange.TabIndex = 20
        Me.Pnl_capchange.Visible = False
        '
        'comfontchange
        '
        Me.comfontchange.FormattingEnabled = True
        Me.comfontchange.Items.AddRange(New Object() {"English", "Bengali"})
        Me.comfontchange.Location = New System.Drawing.Point(11, 4)
        Me.comfontchange.Name = "comfontchange"
        Me.comfontchange.Size = New System.Drawing.Size(41, 24)
        Me.comfontchange.TabIndex = 3
        Me.comfontchange.Visible = False
        '
        'Btn_cap_save
        '
        Me.Btn_cap_save.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Btn_cap_save.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_cap_save.Location = New System.Drawing.Point(231, 0)
        Me.Btn_cap_save.Name = "Btn_cap_save"
        Me.Btn_cap_save.Size = New System.Drawing.Size(60, 23)
        Me.Btn_cap_save.TabIndex = 2
        Me.Btn_cap_save.Text = "Save"
        Me.Btn_cap_save.UseVisualStyleBackColor = False
        Me.Btn_cap_save.Visible = False
        '
        'Btn_Ccaption
        '
        Me.Btn_Ccaption.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Btn_Ccaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Ccaption.Location = New System.Drawing.Point(118, 0)
        Me.Btn_Ccaption.Name = "Btn_Ccaption"
        Me.Btn_Ccaption.Size = New System.Drawing.Size(107, 23)
        Me.Btn_Ccaption.TabIndex = 1
        Me.Btn_Ccaption.Text = "Change Caption"
        Me.Btn_Ccaption.UseVisualStyleBackColor = False
        '
        'btn_history
        '
        Me.btn_history.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_history.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_history.Location = New System.Drawing.Point(52, 0)
        Me.btn_history.Name = "btn_history"
        Me.btn_history.Size = New System.Drawing.Size(60, 23)
        Me.btn_history.TabIndex = 0
        Me.btn_history.Text = "History"
        Me.btn_history.UseVisualStyleBackColor = False
        '
        'Splitmetadata
        '
        Me.Splitmetadata.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Splitmetadata.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.Splitmetadata.Location = New System.Drawing.Point(0, 0)
        Me.Splitmetadata.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.Splitmetadata.Name = "Splitmetadata"
        Me.Splitmetadata.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'Splitmetadata.Panel1
        '
        Me.Splitmetadata.Panel1.Controls.Add(Me.groupmetadata)
        '
        'Splitmetadata.Panel2
        '
        Me.Splitmetadata.Panel2.Controls.Add(Me.SplitContainer1)
        Me.Splitmetadata.Panel2.Controls.Add(Me.RichTextBoxPrintCtrl1)
        Me.Splitmetadata.Size = New System.Drawing.Size(1018, 188)
        Me.Splitmetadata.TabIndex = 0
        '
        'groupmetadata
        '
        Me.groupmetadata.Controls.Add(Me.txtheading)
        Me.groupmetadata.Controls.Add(Me.txtmsc)
        Me.groupmetadata.Controls.Add(Me.lblmsc)
        Me.groupmetadata.Controls.Add(Me.txtdateline)
        Me.groupmetadata.Controls.Add(Me.lbldateline)
        Me.groupmetadata.Controls.Add(Me.txtlines)
        Me.groupmetadata.Controls.Add(Me.txtsource)
        Me.groupmetadata.Controls.Add(Me.txtAuthor)
        Me.groupmetadata.Controls.Add(Me.txtdepth)
        Me.groupmetadata.Controls.Add(Me.txtchar)
        Me.groupmetadata.Controls.Add(Me.txtwords)
        Me.groupmetadata.Controls.Add(Me.lbllines)
        Me.groupmetadata.Controls.Add(Me.lblsource)
        Me.groupmetadata.Controls.Add(Me.lblauthor)
        Me.groupmetadata.Controls.Add(Me.lbldepth)
        Me.groupmetadata.Controls.Add(Me.lblcharater)
        Me.groupmetadata.Controls.Add(Me.lblwords)
        Me.groupmetadata.Controls.Add(Me.txtdesk)
        Me.groupmetadata.Controls.Add(Me.lbldesk)
        Me.groupmetadata.Controls.Add(Me.lblheading)
        Me.groupmetadata.Dock = System.Windows.Forms.DockStyle.Fill
        Me.groupmetadata.Location = New System.Drawing.Point(0, 0)
        Me.groupmetadata.Name = "groupmetadata"
        Me.groupmetadata.Size = New System.Drawing.Size(1018, 50)
        Me.groupmetadata.TabIndex = 0
        '
        'txtheading
        '
        Me.txtheading.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtheading.Location = New System.Drawing.Point(11, 29)
        Me.txtheading.Name = "txtheading"
        Me.txtheading.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.txtheading.Size = New System.Drawing.Size(192, 21)
        Me.txtheading.TabIndex = 40
        Me.txtheading.Text = ""
        '
        'txtmsc
        '
        Me.txtmsc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtmsc.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmsc.Location = New System.Drawing.Point(892, 32)
        Me.txtmsc.Margin = New System.Windows.Forms.Padding(0)
        Me.txtmsc.Name = "txtmsc"
        Me.txtmsc.Size = New System.Drawing.Size(59, 21)
        Me.txtmsc.TabIndex = 39
        '
        'lblmsc
        '
        Me.lblmsc.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblmsc.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmsc.ForeColor = System.Drawing.SystemColors.Window
        Me.lblmsc.Location = New System.Drawing.Point(892, 9)
        Me.lblmsc.Name = "lblmsc"
        Me.lblmsc.Size = New System.Drawing.Size(59, 26)
        Me.lblmsc.TabIndex = 38
        Me.lblmsc.Text = "Misc"
        '
        'txtdateline
        '
        Me.txtdateline.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtdateline.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdateline.Location = New System.Drawing.Point(800, 32)
        Me.txtdateline.Margin = New System.Windows.Forms.Padding(0)
        Me.txtdateline.Name = "txtdateline"
        Me.txtdateline.Size = New System.Drawing.Size(89, 21)
        Me.txtdateline.TabIndex = 37
        '
        'lbldateline
        '
        Me.lbldateline.BackColor = System.Drawing.Color.DodgerBlue
        Me.lbldateline.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldateline.ForeColor = System.Drawing.SystemColors.Window
        Me.lbldateline.Location = New System.Drawing.Point(800, 9)
        Me.lbldateline.Margin = New System.Windows.Forms.Padding(0)
        Me.lbldateline.Name = "lbldateline"
        Me.lbldateline.Size = New System.Drawing.Size(89, 26)
        Me.lbldateline.TabIndex = 36
        Me.lbldateline.Text = "Date Line  "
        '
        'txtlines
        '
        Me.txtlines.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtlines.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlines.Location = New System.Drawing.Point(747, 32)
        Me.txtlines.Margin = New System.Windows.Forms.Padding(0)
        Me.txtlines.Name = "txtlines"
        Me.txtlines.Size = New System.Drawing.Size(53, 21)
        Me.txtlines.TabIndex = 35
        '
        'txtsource
        '
        Me.txtsource.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtsource.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsource.Location = New System.Drawing.Point(629, 32)
        Me.txtsource.Margin = New System.Windows.Forms.Padding(0)
        Me.txtsource.Name = "txtsource"
        Me.txtsource.Size = New System.Drawing.Size(118, 21)
        Me.txtsource.TabIndex = 34
        '
        'txtAuthor
        '
        Me.txtAuthor.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAuthor.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAuthor.Location = New System.Drawing.Point(502, 32)
        Me.txtAuthor.Margin = New System.Windows.Forms.Padding(0)
        Me.txtAuthor.Name = "txtAuthor"
        Me.txtAuthor.ReadOnly = True
        Me.txtAuthor.Size = New System.Drawing.Size(127, 21)
        Me.txtAuthor.TabIndex = 33
        '
        'txtdepth
        '
        Me.txtdepth.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtdepth.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdepth.Location = New System.Drawing.Point(452, 32)
        Me.txtdepth.Margin = New System.Windows.Forms.Padding(0)
        Me.txtdepth.Name = "txtdepth"
        Me.txtdepth.Size = New System.Drawing.Size(50, 21)
        Me.txtdepth.TabIndex = 32
        '
        'txtchar
        '
        Me.txtchar.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtchar.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtchar.Location = New System.Drawing.Point(369, 32)
        Me.txtchar.Margin = New System.Windows.Forms.Padding(0)
        Me.txtchar.Name = "txtchar"
        Me.txtchar.ReadOnly = True
        Me.txtchar.Size = New System.Drawing.Size(83, 21)
        Me.txtchar.TabIndex = 31
        '
        'txtwords
        '
        Me.txtwords.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtwords.Font = New System.Drawing.Font("Calibri", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtwords.Location = New System.Drawing.Point(316, 33)
        Me.txtwords.Margin = New System.Windows.Forms.Padding(0)
        Me.txtwords.Name = "txtwords"
        Me.txtwords.Size = New System.Drawing.Size(53, 21)
        Me.txtwords.TabIndex = 30
        '
        'lbllines
        '
        Me.lbllines.BackColor = System.Drawing.Color.DodgerBlue
        Me.lbllines.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllines.ForeColor = System.Drawing.SystemColors.Window
        Me.lbllines.Location = New System.Drawing.Point(747, 9)
        Me.lbllines.Margin = New System.Windows.Forms.Padding(0)
        Me.lbllines.Name = "lbllines"
        Me.lbllines.Size = New System.Drawing.Size(53, 26)
        Me.lbllines.TabIndex = 29
        Me.lbllines.Text = "Para"
        '
        'lblsource
        '
        Me.lblsource.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblsource.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsource.ForeColor = System.Drawing.SystemColors.Window
        Me.lblsource.Location = New System.Drawing.Point(629, 9)
        Me.lblsource.Margin = New System.Windows.Forms.Padding(0)
        Me.lblsource.Name = "lblsource"
        Me.lblsource.Size = New System.Drawing.Size(118, 26)
        Me.lblsource.TabIndex = 28
        Me.lblsource.Text = "Source        "
        '
        'lblauthor
        '
        Me.lblauthor.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblauthor.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblauthor.ForeColor = System.Drawing.SystemColors.Window
        Me.lblauthor.Location = New System.Drawing.Point(502, 9)
        Me.lblauthor.Margin = New System.Windows.Forms.Padding(0)
        Me.lblauthor.Name = "lblauthor"
        Me.lblauthor.Size = New System.Drawing.Size(127, 26)
        Me.lblauthor.TabIndex = 27
        Me.lblauthor.Text = "Author        "
        '
        'lbldepth
        '
        Me.lbldepth.BackColor = System.Drawing.Color.DodgerBlue
        Me.lbldepth.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldepth.ForeColor = System.Drawing.SystemColors.Window
        Me.lbldepth.Location = New System.Drawing.Point(452, 9)
        Me.lbldepth.Margin = New System.Windows.Forms.Padding(0)
        Me.lbldepth.Name = "lbldepth"
        Me.lbldepth.Size = New System.Drawing.Size(50, 26)
        Me.lbldepth.TabIndex = 26
        Me.lbldepth.Text = "Depth"
        '
        'lblcharater
        '
        Me.lblcharater.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblcharater.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcharater.ForeColor = System.Drawing.SystemColors.Window
        Me.lblcharater.Location = New System.Drawing.Point(369, 9)
        Me.lblcharater.Margin = New System.Windows.Forms.Padding(0)
        Me.lblcharater.Name = "lblcharater"
        Me.lblcharater.Size = New System.Drawing.Size(83, 26)
        Me.lblcharater.TabIndex = 25
        Me.lblcharater.Text = "Char Count"
        '
        'lblwords
        '
        Me.lblwords.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblwords.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblwords.ForeColor = System.Drawing.SystemColors.Window
        Me.lblwords.Location = New System.Drawing.Point(316, 10)
        Me.lblwords.Margin = New System.Windows.Forms.Padding(0)
        Me.lblwords.Name = "lblwords"
        Me.lblwords.Size = New System.Drawing.Size(53, 20)
        Me.lblwords.TabIndex = 24
        Me.lblwords.Text = "Words"
        '
        'txtdesk
        '
        Me.txtdesk.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtdesk.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdesk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtdesk.Location = New System.Drawing.Point(207, 32)
        Me.txtdesk.Margin = New System.Windows.Forms.Padding(0)
        Me.txtdesk.Name = "txtdesk"
        Me.txtdesk.Size = New System.Drawing.Size(106, 24)
        Me.txtdesk.TabIndex = 23
        '
        'lbldesk
        '
        Me.lbldesk.BackColor = System.Drawing.Color.DodgerBlue
        Me.lbldesk.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldesk.ForeColor = System.Drawing.SystemColors.Window
        Me.lbldesk.Location = New System.Drawing.Point(207, 10)
        Me.lbldesk.Margin = New System.Windows.Forms.Padding(0)
        Me.lbldesk.Name = "lbldesk"
        Me.lbldesk.Size = New System.Drawing.Size(107, 19)
        Me.lbldesk.TabIndex = 22
        Me.lbldesk.Text = "Category/Desk"
        '
        'lblheading
        '
        Me.lblheading.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblheading.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblheading.ForeColor = System.Drawing.SystemColors.Window
        Me.lblheading.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblheading.Location = New System.Drawing.Point(8, 9)
        Me.lblheading.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblheading.Name = "lblheading"
        Me.lblheading.Size = New System.Drawing.Size(196, 20)
        Me.lblheading.TabIndex = 20
        Me.lblheading.Text = "Heading                 "
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.StoryViewer)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Multitakeframe)
        Me.SplitContainer1.Panel2MinSize = 0
        Me.SplitContainer1.Size = New System.Drawing.Size(1018, 134)
        Me.SplitContainer1.SplitterDistance = 700
        Me.SplitContainer1.TabIndex = 44
        '
        'StoryViewer
        '
        Me.StoryViewer.BackColor = System.Drawing.SystemColors.Window
        Me.StoryViewer.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.StoryViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StoryViewer.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StoryViewer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StoryViewer.Location = New System.Drawing.Point(0, 0)
        Me.StoryViewer.Margin = New System.Windows.Forms.Padding(0)
        Me.StoryViewer.Name = "StoryViewer"
        Me.StoryViewer.ReadOnly = True
        Me.StoryViewer.Size = New System.Drawing.Size(700, 134)
        Me.StoryViewer.TabIndex = 43
        Me.StoryViewer.Text = ""
        Me.StoryViewer.ZoomFactor = 1.201!
        '
        'Multitakeframe
        '
        Me.Multitakeframe.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Multitakeframe.Controls.Add(Me.pbattachpic)
        Me.Multitakeframe.Controls.Add(Me.SplitContainer2)
        Me.Multitakeframe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Multitakeframe.Location = New System.Drawing.Point(0, 0)
        Me.Multitakeframe.Name = "Multitakeframe"
        Me.Multitakeframe.Size = New System.Drawing.Size(314, 134)
        Me.Multitakeframe.TabIndex = 46
        Me.Multitakeframe.TabStop = False
        Me.Multitakeframe.Visible = False
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(3, 16)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.DGVmultyversionstory)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer2.Size = New System.Drawing.Size(308, 115)
        Me.SplitContainer2.SplitterDistance = 77
        Me.SplitContainer2.TabIndex = 3
        '
        'DGVmultyversionstory
        '
        Me.DGVmultyversionstory.AllowUserToAddRows = False
        Me.DGVmultyversionstory.AllowUserToDeleteRows = False
        Me.DGVmultyversionstory.AllowUserToOrderColumns = True
        Me.DGVmultyversionstory.BackgroundColor = System.Drawing.Color.LightGray
        Me.DGVmultyversionstory.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVmultyversionstory.ColumnHeadersHeight = 24
        Me.DGVmultyversionstory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn3})
        Me.DGVmultyversionstory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVmultyversionstory.Location = New System.Drawing.Point(0, 0)
        Me.DGVmultyversionstory.Name = "DGVmultyversionstory"
        Me.DGVmultyversionstory.ReadOnly = True
        Me.DGVmultyversionstory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DGVmultyversionstory.RowHeadersWidth = 4
        Me.DGVmultyversionstory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGVmultyversionstory.ShowCellToolTips = False
        Me.DGVmultyversionstory.Size = New System.Drawing.Size(308, 77)
        Me.DGVmultyversionstory.TabIndex = 1
        '
        'DataGridViewCheckBoxColumn3
        '
        Me.DataGridViewCheckBoxColumn3.HeaderText = "A"
        Me.DataGridViewCheckBoxColumn3.Name = "DataGridViewCheckBoxColumn3"
        Me.DataGridViewCheckBoxColumn3.ReadOnly = True
        Me.DataGridViewCheckBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn3.TrueValue = "Y"
        Me.DataGridViewCheckBoxColumn3.Width = 20
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.comtakeassign)
        Me.Panel1.Controls.Add(Me.cmdallassign)
        Me.Panel1.Controls.Add(Me.cmdmultymarge)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
    End Sub

End Class
