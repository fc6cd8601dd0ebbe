Partial Class Deskinchargeform
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Deskinchargeform))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Pending = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Del = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Assign = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SelfassignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuassign = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenutransfer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.PicturesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VideosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VersionDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CommentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StoryEditorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StoryLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecoverRejectedStoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MerageAssignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.PasswordProtectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasswordUnprotectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SendToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToWebToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripNewslist = New System.Windows.Forms.ToolStripMenuItem()
        Me.menurecover = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TransferToOtherPublicationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacebookCommentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.HoldStoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.MarkStoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MergeStoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegionalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnglishToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecoverToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.FileTransmisionReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.SetColumnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripprint = New System.Windows.Forms.ToolStripMenuItem()
        Me.AssignmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pbattachpic = New System.Windows.Forms.PictureBox()
        Me.DataGridViewStory = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewImageColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.assigncheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Assigncol = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.vedio = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.BottomToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.TopToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.RightToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.LeftToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.ContentPanel = New System.Windows.Forms.ToolStripContentPanel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.headerlbl = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton15 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton16 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton17 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton18 = New System.Windows.Forms.ToolStripButton()
        Me.Panelbottombar = New System.Windows.Forms.Panel()
        Me.Panelticker = New System.Windows.Forms.Panel()
        Me.lblticker = New System.Windows.Forms.Label()
        Me.lbl_marq = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFIleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateSuchiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseEditorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AttechVedioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MessAgeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsTool = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FrameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TheemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrayShadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YellowShadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlueShadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanicShadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LightGreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkyBlueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LanguageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnglishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HindiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LeftbarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpTopicToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeskInchargeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReporterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutMeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunDownToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GalveVoRunDownToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdminToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QueriesByUsersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddWordsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WordsRefrencesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CenterWordDictionaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddAutoCorrectedWordsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Splitertoobar = New System.Windows.Forms.SplitContainer()
        Me.Splittools = New System.Windows.Forms.SplitContainer()
        Me.assigntool = New System.Windows.Forms.ToolStrip()
        Me.comassign = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmbpriorty = New System.Windows.Forms.ToolStripComboBox()
        Me.Cmdassign = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.comtransfer = New System.Windows.Forms.ToolStripComboBox()
        Me.sepTransfer = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdtransfer = New System.Windows.Forms.ToolStripButton()
        Me.septransfer1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripcmbEdition = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStrippage = New System.Windows.Forms.ToolStripButton()
        Me.TsReject = New System.Windows.Forms.ToolStripButton()
        Me.sepReject = New System.Windows.Forms.ToolStripSeparator()
        Me.Cmddellete = New System.Windows.Forms.ToolStripButton()
        Me.sepDel = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdpending = New System.Windows.Forms.ToolStripButton()
        Me.sepPending = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdprint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdlocalsave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdnewslist = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdsendtoweb = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdsendtotv = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdpreferences = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdmis = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripbuttonevent = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnnewstory = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ch_pass = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSCh_desk = New System.Windows.Forms.ToolStripButton()
        Me.sepDeskch = New System.Windows.Forms.ToolStripSeparator()
        Me.ts_picTure = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnstorylibrary = New System.Windows.Forms.ToolStripButton()
        Me.bellevan_tool = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnmedia = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnpageprogress = New System.Windows.Forms.ToolStripButton()
        Me.toolchnagepub = New System.Windows.Forms.ToolStripButton()
        Me.Toolcenterstory = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.toolunlockpage = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripadstatus = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.DTPtodate = New System.Windows.Forms.DateTimePicker()
        Me.DTPfromdate = New System.Windows.Forms.DateTimePicker()
        Me.DTPfromtime = New System.Windows.Forms.DateTimePicker()
        Me.DTPtotime = New System.Windows.Forms.DateTimePicker()
        Me.searchingtool = New System.Windows.Forms.ToolStrip()
        Me.comsource = New System.Windows.Forms.ToolStripComboBox()
        Me.Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.comcategory = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.txtsearchtext = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdsavesearch = New System.Windows.Forms.ToolStripButton()
        Me.Separator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdadvsource = New System.Windows.Forms.ToolStripComboBox()
        Me.Separator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.comsavesearch = New System.Windows.Forms.ToolStripComboBox()
        Me.Separator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.comemployee = New System.Windows.Forms.ToolStripComboBox()
        Me.Separator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.comstatus = New System.Windows.Forms.ToolStripComboBox()
        Me.Separator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.txtdatefrom = New System.Windows.Forms.ToolStripTextBox()
        Me.Separator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.txtdateto = New System.Windows.Forms.ToolStripTextBox()
        Me.Separator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.comcategorylist = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.comgo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnclearsearch = New System.Windows.Forms.ToolStripButton()
        Me.Spliterpicturestools = New System.Windows.Forms.SplitContainer()
        Me.DTPpicturetodate = New System.Windows.Forms.DateTimePicker()
        Me.DTPpicturefromdate = New System.Windows.Forms.DateTimePicker()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.txtdate = New System.Windows.Forms.ToolStripTextBox()
        Me.txttodate = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.Refresh = New System.Windows.Forms.ToolStripButton()
        Me.Browse1 = New System.Windows.Forms.ToolStripButton()
        Me.lblcolumn = New System.Windows.Forms.ToolStripLabel()
        Me.comcolunm = New System.Windows.Forms.ToolStripComboBox()
        Me.Scaner = New System.Windows.Forms.ToolStripButton()
        Me.PullBack = New System.Windows.Forms.ToolStripButton()
        Me.PageAssign = New System.Windows.Forms.ToolStripButton()
        Me.Transfer = New System.Windows.Forms.ToolStripButton()
        Me.today = New System.Windows.Forms.ToolStripButton()
        Me.Relese = New System.Windows.Forms.ToolStripButton()
        Me.Save = New System.Windows.Forms.ToolStripButton()
        Me.Report = New System.Windows.Forms.ToolStripButton()
        Me.Browes = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cmddesk = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.cmdcenter = New System.Windows.Forms.ToolStripComboBox()
        Me.txtsearch = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.cmdadvsorting = New System.Windows.Forms.ToolStripComboBox()
        Me.Searchpic = New System.Windows.Forms.ToolStripButton()
        Me.Splittreeview = New System.Windows.Forms.SplitContainer()
        Me.lefttreeview = New System.Windows.Forms.TreeView()
        Me.Splitstoryview = New System.Windows.Forms.SplitContainer()
        Me.CustTabStory = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Pnl_capchange = New System.Windows.Forms.Panel()
        Me.comfontchange = New System.Windows.Forms.ComboBox()
        Me.Btn_cap_save = New System.Windows.Forms.Button()
        Me.Btn_Ccaption = New System.Windows.Forms.Button()
        Me.btn_history = New System.Windows.Forms.Button()
        Me.Splitmetadata = New System.Windows.Forms.SplitContainer()
        Me.groupmetadata = New System.Windows.Forms.Panel()
        Me.txtheading = New System.Windows.Forms.RichTextBox()
        Me.txtmsc = New System.Windows.Forms.TextBox()
        Me.lblmsc = New System.Windows.Forms.Label()
        Me.txtdateline = New System.Windows.Forms.TextBox()
        Me.lbldateline = New System.Windows.Forms.Label()
        Me.txtlines = New System.Windows.Forms.TextBox()
        Me.txtsource = New System.Windows.Forms.TextBox()
        Me.txtAuthor = New System.Windows.Forms.TextBox()
        Me.txtdepth = New System.Windows.Forms.TextBox()
        Me.txtchar = New System.Windows.Forms.TextBox()
        Me.txtwords = New System.Windows.Forms.TextBox()
        Me.lbllines = New System.Windows.Forms.Label()
        Me.lblsource = New System.Windows.Forms.Label()
        Me.lblauthor = New System.Windows.Forms.Label()
        Me.lbldepth = New System.Windows.Forms.Label()
        Me.lblcharater = New System.Windows.Forms.Label()
        Me.lblwords = New System.Windows.Forms.Label()
        Me.txtdesk = New System.Windows.Forms.TextBox()
        Me.lbldesk = New System.Windows.Forms.Label()
        Me.lblheading = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.StoryViewer = New System.Windows.Forms.RichTextBox()
        Me.Multitakeframe = New System.Windows.Forms.GroupBox()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.DGVmultyversionstory = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.comtakeassign = New System.Windows.Forms.ComboBox()
        Me.cmdallassign = New System.Windows.Forms.Button()
        Me.cmdmultymarge = New System.Windows.Forms.Button()
        Me.RichTextBoxPrintCtrl1 = New RichTextBoxPrintCtrl2.RichTextBoxPrintCtrl.RichTextBoxPrintCtrl()
        Me.SplitPicture = New System.Windows.Forms.SplitContainer()
        Me.DataGridViewPicture = New System.Windows.Forms.DataGridView()
        Me.colassign = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Pictures = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TrackBar2 = New System.Windows.Forms.TrackBar()
        Me.splitPicview = New System.Windows.Forms.SplitContainer()
        Me.txtchangecaption = New System.Windows.Forms.RichTextBox()
        Me.txtpage = New System.Windows.Forms.TextBox()
        Me.lblpage = New System.Windows.Forms.Label()
        Me.txtedition = New System.Windows.Forms.TextBox()
        Me.lbledition = New System.Windows.Forms.Label()
        Me.txtsource1 = New System.Windows.Forms.TextBox()
        Me.lblsource1 = New System.Windows.Forms.Label()
        Me.txtfilesize = New System.Windows.Forms.TextBox()
        Me.lblfilesize = New System.Windows.Forms.Label()
        Me.txtfilename = New System.Windows.Forms.TextBox()
        Me.lblfilename = New System.Windows.Forms.Label()
        Me.txtcountry = New System.Windows.Forms.TextBox()
        Me.txtcaption = New System.Windows.Forms.RichTextBox()
        Me.lblcaption = New System.Windows.Forms.Label()
        Me.txtcity = New System.Windows.Forms.TextBox()
        Me.txtcopyright = New System.Windows.Forms.TextBox()
        Me.txtpublishdate = New System.Windows.Forms.TextBox()
        Me.txtphotographer = New System.Windows.Forms.TextBox()
        Me.txtpersonality = New System.Windows.Forms.TextBox()
        Me.lblcountry = New System.Windows.Forms.Label()
        Me.lblcity = New System.Windows.Forms.Label()
        Me.lblcopyright = New System.Windows.Forms.Label()
        Me.lblpublishdate = New System.Windows.Forms.Label()
        Me.lblphotographer = New System.Windows.Forms.Label()
        Me.lblpersonality = New System.Windows.Forms.Label()
        Me.pbxPreview = New System.Windows.Forms.PictureBox()
        Me.mnuStrip_SGridHeader = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PicturePullbackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMenuPicPullCDNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMenuPullCDOrignal = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMenuPullCDModify = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMenuPhLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecoverRejectStoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMenuworkflow = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menunewfile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrfocus = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Cut = New System.Windows.Forms.ToolStripMenuItem()
        Me.Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.Paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.Print = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerFlashNews = New System.Windows.Forms.Timer(Me.components)
        Me.TimerTicker = New System.Windows.Forms.Timer(Me.components)
        Me.tmrloadpic = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PullStoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintDialog2 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument2 = New System.Drawing.Printing.PrintDocument()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.pbattachpic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewStory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.Panelbottombar.SuspendLayout()
        Me.Panelticker.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Splitertoobar.Panel1.SuspendLayout()
        Me.Splitertoobar.Panel2.SuspendLayout()
        Me.Splitertoobar.SuspendLayout()
        Me.Splittools.Panel1.SuspendLayout()
        Me.Splittools.Panel2.SuspendLayout()
        Me.Splittools.SuspendLayout()
        Me.assigntool.SuspendLayout()
        Me.searchingtool.SuspendLayout()
        Me.Spliterpicturestools.Panel1.SuspendLayout()
        Me.Spliterpicturestools.Panel2.SuspendLayout()
        Me.Spliterpicturestools.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.Splittreeview.Panel1.SuspendLayout()
        Me.Splittreeview.Panel2.SuspendLayout()
        Me.Splittreeview.SuspendLayout()
        Me.Splitstoryview.Panel1.SuspendLayout()
        Me.Splitstoryview.Panel2.SuspendLayout()
        Me.Splitstoryview.SuspendLayout()
        Me.CustTabStory.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Pnl_capchange.SuspendLayout()
        Me.Splitmetadata.Panel1.SuspendLayout()
        Me.Splitmetadata.Panel2.SuspendLayout()
        Me.Splitmetadata.SuspendLayout()
        Me.groupmetadata.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Multitakeframe.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.DGVmultyversionstory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SplitPicture.Panel1.SuspendLayout()
        Me.SplitPicture.Panel2.SuspendLayout()
        Me.SplitPicture.SuspendLayout()
        CType(Me.DataGridViewPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitPicview.Panel1.SuspendLayout()
        Me.splitPicview.Panel2.SuspendLayout()
        Me.splitPicview.SuspendLayout()
        CType(Me.pbxPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.ContextMenuStrip4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pending
        '
        Me.Pending.HeaderText = "Pending"
        Me.Pending.Name = "Pending"
        Me.Pending.ReadOnly = True
        Me.Pending.Width = 50
        '
        'Del
        '
        Me.Del.HeaderText = "Delete"
        Me.Del.Name = "Del"
        Me.Del.ReadOnly = True
        Me.Del.Width = 50
        '
        'Assign
        '
        Me.Assign.HeaderText = "Assign"
        Me.Assign.Name = "Assign"
        Me.Assign.Width = 50
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelfassignToolStripMenuItem, Me.ToolStripMenuassign, Me.ToolStripMenutransfer, Me.ToolStripSeparator24, Me.PicturesToolStripMenuItem, Me.VideosToolStripMenuItem, Me.VersionDetailsToolStripMenuItem, Me.ToolStripMenuItem7, Me.CommentsToolStripMenuItem, Me.StoryEditorToolStripMenuItem, Me.StoryLogToolStripMenuItem, Me.RecoverRejectedStoryToolStripMenuItem, Me.MerageAssignToolStripMenuItem, Me.ToolStripMenuItem4, Me.PasswordProtectToolStripMenuItem, Me.PasswordUnprotectToolStripMenuItem, Me.ToolStripMenuItem2, Me.SendToolStripMenuItem, Me.ToWebToolStripMenuItem, Me.ToolStripNewslist, Me.menurecover, Me.ToolStripMenuItem3, Me.TransferToOtherPublicationToolStripMenuItem, Me.FacebookCommentToolStripMenuItem, Me.ToolStripMenuItem5, Me.HoldStoryToolStripMenuItem, Me.MToolStripMenuItem, Me.ChangeCategoryToolStripMenuItem, Me.ToolStripSeparator23, Me.MarkStoryToolStripMenuItem, Me.MergeStoryToolStripMenuItem, Me.RecoverToolStripMenuItem, Me.ToolStripMenuItem6, Me.FileTransmisionReportToolStripMenuItem, Me.ToolStripMenuItem8, Me.SetColumnToolStripMenuItem, Me.ToolStripprint})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(231, 690)
        '
        'SelfassignToolStripMenuItem
        '
        Me.SelfassignToolStripMenuItem.Image = CType(resources.GetObject("SelfassignToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SelfassignToolStripMenuItem.Name = "SelfassignToolStripMenuItem"
        Me.SelfassignToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.SelfassignToolStripMenuItem.Text = "Selfassign"
        '
        'ToolStripMenuassign
        '
        Me.ToolStripMenuassign.Name = "ToolStripMenuassign"
        Me.ToolStripMenuassign.Size = New System.Drawing.Size(230, 22)
        Me.ToolStripMenuassign.Text = "Assign Story To User"
        '
        'ToolStripMenutransfer
        '
        Me.ToolStripMenutransfer.Name = "ToolStripMenutransfer"
        Me.ToolStripMenutransfer.Size = New System.Drawing.Size(230, 22)
        Me.ToolStripMenutransfer.Text = "Transfer Story To Desk"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(227, 6)
        '
        'PicturesToolStripMenuItem
        '
        Me.PicturesToolStripMenuItem.Image = CType(resources.GetObject("PicturesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PicturesToolStripMenuItem.Name = "PicturesToolStripMenuItem"
        Me.PicturesToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.PicturesToolStripMenuItem.Text = "Pictures"
        '
        'VideosToolStripMenuItem
        '
        Me.VideosToolStripMenuItem.Image = CType(resources.GetObject("VideosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VideosToolStripMenuItem.Name = "VideosToolStripMenuItem"
        Me.VideosToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.VideosToolStripMenuItem.Text = "Audio/Video"
        '
        'VersionDetailsToolStripMenuItem
        '
        Me.VersionDetailsToolStripMenuItem.Image = CType(resources.GetObject("VersionDetailsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VersionDetailsToolStripMenuItem.Name = "VersionDetailsToolStripMenuItem"
        Me.VersionDetailsToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.VersionDetailsToolStripMenuItem.Text = "Version Details"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(230, 22)
        Me.ToolStripMenuItem7.Text = "Compare Version"
        '
        'CommentsToolStripMenuItem
        '
        Me.CommentsToolStripMenuItem.Image = CType(resources.GetObject("CommentsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CommentsToolStripMenuItem.Name = "CommentsToolStripMenuItem"
        Me.CommentsToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.CommentsToolStripMenuItem.Text = "Comments"
        '
        'StoryEditorToolStripMenuItem
        '
        Me.StoryEditorToolStripMenuItem.Image = CType(resources.GetObject("StoryEditorToolStripMenuItem.Image"), System.Drawing.Image)
        Me.StoryEditorToolStripMenuItem.Name = "StoryEditorToolStripMenuItem"
        Me.StoryEditorToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.StoryEditorToolStripMenuItem.Text = "Story Editor"
        Me.StoryEditorToolStripMenuItem.Visible = False
        '
        'StoryLogToolStripMenuItem
        '
        Me.StoryLogToolStripMenuItem.Name = "StoryLogToolStripMenuItem"
        Me.StoryLogToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.StoryLogToolStripMenuItem.Text = "Story Log"
        '
        'RecoverRejectedStoryToolStripMenuItem
        '
        Me.RecoverRejectedStoryToolStripMenuItem.Name = "RecoverRejectedStoryToolStripMenuItem"
        Me.RecoverRejectedStoryToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.RecoverRejectedStoryToolStripMenuItem.Text = "Recover Rejected Story"
        '
        'MerageAssignToolStripMenuItem
        '
        Me.MerageAssignToolStripMenuItem.Name = "MerageAssignToolStripMenuItem"
        Me.MerageAssignToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.MerageAssignToolStripMenuItem.Text = "Merge Assign"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(227, 6)
        '
        'PasswordProtectToolStripMenuItem
        '
        Me.PasswordProtectToolStripMenuItem.Name = "PasswordProtectToolStripMenuItem"
        Me.PasswordProtectToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.PasswordProtectToolStripMenuItem.Text = "Private Story"
        '
        'PasswordUnprotectToolStripMenuItem
        '
        Me.PasswordUnprotectToolStripMenuItem.Name = "PasswordUnprotectToolStripMenuItem"
        Me.PasswordUnprotectToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.PasswordUnprotectToolStripMenuItem.Text = "Public Story"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(227, 6)
        '
        'SendToolStripMenuItem
        '
        Me.SendToolStripMenuItem.Name = "SendToolStripMenuItem"
        Me.SendToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.SendToolStripMenuItem.Text = "Send To Web"
        Me.SendToolStripMenuItem.Visible = False
        '
        'ToWebToolStripMenuItem
        '
        Me.ToWebToolStripMenuItem.Name = "ToWebToolStripMenuItem"
        Me.ToWebToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ToWebToolStripMenuItem.Text = "Send To Other Center"
        '
        'ToolStripNewslist
        '
        Me.ToolStripNewslist.Name = "ToolStripNewslist"
        Me.ToolStripNewslist.Size = New System.Drawing.Size(230, 22)
        Me.ToolStripNewslist.Text = "Send To NewsList"
        '
        'menurecover
        '
        Me.menurecover.Name = "menurecover"
        Me.menurecover.Size = New System.Drawing.Size(230, 22)
        Me.menurecover.Text = "Recover Story"
        Me.menurecover.Visible = False
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(227, 6)
        '
        'TransferToOtherPublicationToolStripMenuItem
        '
        Me.TransferToOtherPublicationToolStripMenuItem.Name = "TransferToOtherPublicationToolStripMenuItem"
        Me.TransferToOtherPublicationToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.TransferToOtherPublicationToolStripMenuItem.Text = "Transfer To Other Publication"
        '
        'FacebookCommentToolStripMenuItem
        '
        Me.FacebookCommentToolStripMenuItem.Name = "FacebookCommentToolStripMenuItem"
        Me.FacebookCommentToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.FacebookCommentToolStripMenuItem.Text = "Facebook Comment"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(227, 6)
        '
        'HoldStoryToolStripMenuItem
        '
        Me.HoldStoryToolStripMenuItem.Name = "HoldStoryToolStripMenuItem"
        Me.HoldStoryToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.HoldStoryToolStripMenuItem.Text = "Hold Story"
        Me.HoldStoryToolStripMenuItem.Visible = False
        '
        'MToolStripMenuItem
        '
        Me.MToolStripMenuItem.Name = "MToolStripMenuItem"
        Me.MToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.MToolStripMenuItem.Text = "Move Story"
        '
        'ChangeCategoryToolStripMenuItem
        '
        Me.ChangeCategoryToolStripMenuItem.Name = "ChangeCategoryToolStripMenuItem"
        Me.ChangeCategoryToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ChangeCategoryToolStripMenuItem.Text = "Change Category"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(227, 6)
        '
        'MarkStoryToolStripMenuItem
        '
        Me.MarkStoryToolStripMenuItem.Name = "MarkStoryToolStripMenuItem"
        Me.MarkStoryToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.MarkStoryToolStripMenuItem.Text = "Mark Story"
        '
        'MergeStoryToolStripMenuItem
        '
        Me.MergeStoryToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RegionalToolStripMenuItem, Me.EnglishToolStripMenuItem1})
        Me.MergeStoryToolStripMenuItem.Name = "MergeStoryToolStripMenuItem"
        Me.MergeStoryToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.MergeStoryToolStripMenuItem.Text = "Merge Story"
        '
        'RegionalToolStripMenuItem
        '
        Me.RegionalToolStripMenuItem.Name = "RegionalToolStripMenuItem"
        Me.RegionalToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.RegionalToolStripMenuItem.Text = "Regional"
        '
        'EnglishToolStripMenuItem1
        '
        Me.EnglishToolStripMenuItem1.Name = "EnglishToolStripMenuItem1"
        Me.EnglishToolStripMenuItem1.Size = New System.Drawing.Size(120, 22)
        Me.EnglishToolStripMenuItem1.Text = "Agency"
        '
        'RecoverToolStripMenuItem
        '
        Me.RecoverToolStripMenuItem.Name = "RecoverToolStripMenuItem"
        Me.RecoverToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.RecoverToolStripMenuItem.Text = "Recover"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(227, 6)
        '
        'FileTransmisionReportToolStripMenuItem
        '
        Me.FileTransmisionReportToolStripMenuItem.Name = "FileTransmisionReportToolStripMenuItem"
        Me.FileTransmisionReportToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.FileTransmisionReportToolStripMenuItem.Text = "File Transmision Report"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(227, 6)
        '
        'SetColumnToolStripMenuItem
        '
        Me.SetColumnToolStripMenuItem.Name = "SetColumnToolStripMenuItem"
        Me.SetColumnToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.SetColumnToolStripMenuItem.Text = "Set Column"
        '
        'ToolStripprint
        '
        Me.ToolStripprint.Name = "ToolStripprint"
        Me.ToolStripprint.Size = New System.Drawing.Size(230, 22)
        Me.ToolStripprint.Text = "Print Story List"
        '
        'AssignmentToolStripMenuItem
        '
        Me.AssignmentToolStripMenuItem.Name = "AssignmentToolStripMenuItem"
        Me.AssignmentToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AssignmentToolStripMenuItem.Text = "assignment"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 10
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "User's Tip"
        '
        'pbattachpic
        '
        Me.pbattachpic.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.pbattachpic.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbattachpic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbattachpic.Location = New System.Drawing.Point(3, 16)
        Me.pbattachpic.Name = "pbattachpic"
        Me.pbattachpic.Size = New System.Drawing.Size(308, 115)
        Me.pbattachpic.TabIndex = 4
        Me.pbattachpic.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbattachpic, "Play Slide")
        '
        'DataGridViewStory
        '
        Me.DataGridViewStory.AllowUserToAddRows = False
        Me.DataGridViewStory.AllowUserToDeleteRows = False
        Me.DataGridViewStory.AllowUserToOrderColumns = True
        Me.DataGridViewStory.BackgroundColor = System.Drawing.Color.SkyBlue
        Me.DataGridViewStory.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewStory.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewStory.ColumnHeadersHeight = 30
        Me.DataGridViewStory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.DataGridViewImageColumn3})
        Me.DataGridViewStory.Cursor = System.Windows.Forms.Cursors.Default
        Me.DataGridViewStory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewStory.GridColor = System.Drawing.Color.SkyBlue
        Me.DataGridViewStory.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewStory.Margin = New System.Windows.Forms.Padding(1)
        Me.DataGridViewStory.Name = "DataGridViewStory"
        Me.DataGridViewStory.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewStory.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewStory.RowHeadersWidth = 4
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewStory.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewStory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridViewStory.ShowCellToolTips = False
        Me.DataGridViewStory.Size = New System.Drawing.Size(1000, 169)
        Me.DataGridViewStory.TabIndex = 0
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.HeaderText = "Box"
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.ReadOnly = True
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn1.TrueValue = "Y"
        Me.DataGridViewCheckBoxColumn1.Width = 40
        '
        'DataGridViewImageColumn3
        '
        Me.DataGridViewImageColumn3.HeaderText = "Media"
        Me.DataGridViewImageColumn3.Name = "DataGridViewImageColumn3"
        Me.DataGridViewImageColumn3.ReadOnly = True
        Me.DataGridViewImageColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewImageColumn3.Width = 50
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 600000
        '
        'assigncheck
        '
        Me.assigncheck.HeaderText = "A"
        Me.assigncheck.Name = "assigncheck"
        Me.assigncheck.ReadOnly = True
        Me.assigncheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.assigncheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.assigncheck.Width = 60
        '
        'Assigncol
        '
        Me.Assigncol.HeaderText = "A"
        Me.Assigncol.Name = "Assigncol"
        Me.Assigncol.ReadOnly = True
        Me.Assigncol.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Assigncol.TrueValue = "Y"
        Me.Assigncol.Width = 20
        '
        'vedio
        '
        Me.vedio.HeaderText = "Media"
        Me.vedio.Name = "vedio"
        Me.vedio.ReadOnly = True
        Me.vedio.Width = 50
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = "Media"
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Width = 50
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(86, 86)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(65, 21)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Assign All"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(15, 86)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(65, 21)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = "Marge All"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'DataGridViewImageColumn2
        '
        Me.DataGridViewImageColumn2.HeaderText = "Media"
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.ReadOnly = True
        Me.DataGridViewImageColumn2.Width = 50
        '
        'BottomToolStripPanel
        '
        Me.BottomToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.BottomToolStripPanel.Name = "BottomToolStripPanel"
        Me.BottomToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.BottomToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.BottomToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'TopToolStripPanel
        '
        Me.TopToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.TopToolStripPanel.Name = "TopToolStripPanel"
        Me.TopToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.TopToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.TopToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'RightToolStripPanel
        '
        Me.RightToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.RightToolStripPanel.Name = "RightToolStripPanel"
        Me.RightToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RightToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.RightToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'LeftToolStripPanel
        '
        Me.LeftToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.LeftToolStripPanel.Name = "LeftToolStripPanel"
        Me.LeftToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.LeftToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.LeftToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'ContentPanel
        '
        Me.ContentPanel.AutoScroll = True
        Me.ContentPanel.Size = New System.Drawing.Size(1294, 722)
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.headerlbl, Me.ToolStripButton9, Me.ToolStripButton10, Me.ToolStripButton11, Me.ToolStripButton12, Me.ToolStripButton13, Me.ToolStripButton15, Me.ToolStripButton16, Me.ToolStripButton17, Me.ToolStripButton18})
        Me.ToolStrip2.Location = New System.Drawing.Point(12, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(1170, 25)
        Me.ToolStrip2.TabIndex = 11
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'headerlbl
        '
        Me.headerlbl.Name = "headerlbl"
        Me.headerlbl.Size = New System.Drawing.Size(0, 22)
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(52, 22)
        Me.ToolStripButton9.Text = "Print"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.Image = CType(resources.GetObject("ToolStripButton10.Image"), System.Drawing.Image)
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(82, 22)
        Me.ToolStripButton10.Text = "Local Save"
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.Image = CType(resources.GetObject("ToolStripButton11.Image"), System.Drawing.Image)
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(66, 22)
        Me.ToolStripButton11.Text = "Backup"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.Image = CType(resources.GetObject("ToolStripButton12.Image"), System.Drawing.Image)
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(71, 22)
        Me.ToolStripButton12.Text = "Newslist"
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.Image = CType(resources.GetObject("ToolStripButton13.Image"), System.Drawing.Image)
        Me.ToolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(89, 22)
        Me.ToolStripButton13.Text = "Send 2 Web"
        '
        'ToolStripButton15
        '
        Me.ToolStripButton15.Image = CType(resources.GetObject("ToolStripButton15.Image"), System.Drawing.Image)
        Me.ToolStripButton15.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton15.Name = "ToolStripButton15"
        Me.ToolStripButton15.Size = New System.Drawing.Size(79, 22)
        Me.ToolStripButton15.Text = "Send 2 TV"
        '
        'ToolStripButton16
        '
        Me.ToolStripButton16.Image = CType(resources.GetObject("ToolStripButton16.Image"), System.Drawing.Image)
        Me.ToolStripButton16.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton16.Name = "ToolStripButton16"
        Me.ToolStripButton16.Size = New System.Drawing.Size(88, 22)
        Me.ToolStripButton16.Text = "Preferences"
        '
        'ToolStripButton17
        '
        Me.ToolStripButton17.Image = CType(resources.GetObject("ToolStripButton17.Image"), System.Drawing.Image)
        Me.ToolStripButton17.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton17.Name = "ToolStripButton17"
        Me.ToolStripButton17.Size = New System.Drawing.Size(92, 22)
        Me.ToolStripButton17.Text = "MIS/Reports"
        '
        'ToolStripButton18
        '
        Me.ToolStripButton18.Image = CType(resources.GetObject("ToolStripButton18.Image"), System.Drawing.Image)
        Me.ToolStripButton18.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton18.Name = "ToolStripButton18"
        Me.ToolStripButton18.Size = New System.Drawing.Size(61, 22)
        Me.ToolStripButton18.Text = "Events"
        '
        'Panelbottombar
        '
        Me.Panelbottombar.BackColor = System.Drawing.Color.White
        Me.Panelbottombar.BackgroundImage = My.Resources.Resources.blue_bg1
        Me.Panelbottombar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panelbottombar.Controls.Add(Me.Panelticker)
        Me.Panelbottombar.Controls.Add(Me.Label2)
        Me.Panelbottombar.Controls.Add(Me.Label1)
        Me.Panelbottombar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panelbottombar.Location = New System.Drawing.Point(0, 508)
        Me.Panelbottombar.Name = "Panelbottombar"
        Me.Panelbottombar.Size = New System.Drawing.Size(1024, 34)
        Me.Panelbottombar.TabIndex = 39
        '
        'Panelticker
        '
        Me.Panelticker.BackColor = System.Drawing.Color.Transparent
        Me.Panelticker.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panelticker.Controls.Add(Me.lblticker)
        Me.Panelticker.Controls.Add(Me.lbl_marq)
        Me.Panelticker.Location = New System.Drawing.Point(5, 5)
        Me.Panelticker.Name = "Panelticker"
        Me.Panelticker.Size = New System.Drawing.Size(1015, 24)
        Me.Panelticker.TabIndex = 5
        '
        'lblticker
        '
        Me.lblticker.AutoSize = True
        Me.lblticker.BackColor = System.Drawing.Color.Transparent
        Me.lblticker.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblticker.Location = New System.Drawing.Point(14, 1)
        Me.lblticker.Name = "lblticker"
        Me.lblticker.Size = New System.Drawing.Size(73, 24)
        Me.lblticker.TabIndex = 1
        Me.lblticker.Text = "lblticker"
        '
        'lbl_marq
        '
        Me.lbl_marq.AutoSize = True
        Me.lbl_marq.Location = New System.Drawing.Point(377, 7)
        Me.lbl_marq.Name = "lbl_marq"
        Me.lbl_marq.Size = New System.Drawing.Size(0, 13)
        Me.lbl_marq.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(856, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Powered By :-"
        Me.Label2.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(2, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(217, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "® Copyright 2013. welrobex All Right Reserved"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "index.jpeg")
        Me.ImageList1.Images.SetKeyName(1, "index1.jpeg")
        Me.ImageList1.Images.SetKeyName(2, "story.jpg")
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub

    Friend WithEvents Pending As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Del As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Assign As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SelfassignToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuassign As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenutransfer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PicturesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VideosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VersionDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StoryEditorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StoryLogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecoverRejectedStoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MerageAssignToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PasswordProtectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasswordUnprotectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SendToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToWebToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripNewslist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menurecover As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TransferToOtherPublicationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FacebookCommentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents HoldStoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeCategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MarkStoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MergeStoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegionalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnglishToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecoverToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FileTransmisionReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SetColumnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripprint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents pbattachpic As System.Windows.Forms.PictureBox
    Friend WithEvents AssignmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents DataGridViewStory As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewImageColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents assigncheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Assigncol As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents vedio As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents BottomToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents TopToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents RightToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents LeftToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents ContentPanel As System.Windows.Forms.ToolStripContentPanel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents headerlbl As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton13 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton15 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton16 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton17 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton18 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panelbottombar As System.Windows.Forms.Panel
    Friend WithEvents Panelticker As System.Windows.Forms.Panel
    Friend WithEvents lblticker As System.Windows.Forms.Label
    Friend WithEvents lbl_marq As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFIleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateSuchiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseEditorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AttechVedioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MessAgeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TheemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GrayShadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YellowShadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BlueShadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanicShadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LightGreenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkyBlueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnglishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HindiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LeftbarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpTopicToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeskInchargeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReporterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutMeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunDownToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GalveVoRunDownToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdminToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QueriesByUsersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddWordsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WordsRefrencesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CenterWordDictionaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddAutoCorrectedWordsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Splitertoobar As System.Windows.Forms.SplitContainer
    Friend WithEvents Splittools As System.Windows.Forms.SplitContainer
    Friend WithEvents assigntool As System.Windows.Forms.ToolStrip
    Friend WithEvents comassign As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmbpriorty As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Cmdassign As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents comtransfer As System.Windows.Forms.ToolStripComboBox
    Public WithEvents sepTransfer As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdtransfer As System.Windows.Forms.ToolStripButton
    Public WithEvents septransfer1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripcmbEdition As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStrippage As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsReject As System.Windows.Forms.ToolStripButton
    Public WithEvents sepReject As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Cmddellete As System.Windows.Forms.ToolStripButton
    Public WithEvents sepDel As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdpending As System.Windows.Forms.ToolStripButton
    Public WithEvents sepPending As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdprint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdlocalsave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdnewslist As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdsendtoweb As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdsendtotv As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdpreferences As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdmis As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripbuttonevent As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnnewstory As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ch_pass As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSCh_desk As System.Windows.Forms.ToolStripButton
    Public WithEvents sepDeskch As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ts_picTure As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnstorylibrary As System.Windows.Forms.ToolStripButton
    Friend WithEvents bellevan_tool As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnmedia As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnpageprogress As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolchnagepub As System.Windows.Forms.ToolStripButton
    Friend WithEvents Toolcenterstory As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolunlockpage As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripadstatus As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents DTPtodate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTPfromdate As System.Windows.Forms.DateTimePicker
    Public WithEvents DTPfromtime As System.Windows.Forms.DateTimePicker
    Public WithEvents DTPtotime As System.Windows.Forms.DateTimePicker
    Friend WithEvents searchingtool As System.Windows.Forms.ToolStrip
    Friend WithEvents comsource As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents comcategory As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtsearchtext As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdsavesearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents Separator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdadvsource As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Separator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents comsavesearch As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents comemployee As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Separator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents comstatus As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Separator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtdatefrom As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents Separator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtdateto As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents Separator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents comcategorylist As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents comgo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnclearsearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents Spliterpicturestools As System.Windows.Forms.SplitContainer
    Friend WithEvents DTPpicturetodate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTPpicturefromdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents txtdate As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents txttodate As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Refresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents Browse1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblcolumn As System.Windows.Forms.ToolStripLabel
    Friend WithEvents comcolunm As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Scaner As System.Windows.Forms.ToolStripButton
    Friend WithEvents PullBack As System.Windows.Forms.ToolStripButton
    Friend WithEvents PageAssign As System.Windows.Forms.ToolStripButton
    Friend WithEvents Transfer As System.Windows.Forms.ToolStripButton
    Friend WithEvents today As System.Windows.Forms.ToolStripButton
    Friend WithEvents Relese As System.Windows.Forms.ToolStripButton
    Friend WithEvents Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents Report As System.Windows.Forms.ToolStripButton
    Friend WithEvents Browes As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmddesk As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmdcenter As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents txtsearch As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmdadvsorting As System.Windows.Forms.ToolStripComboBox
    Public WithEvents Searchpic As System.Windows.Forms.ToolStripButton
    Friend WithEvents Splittreeview As System.Windows.Forms.SplitContainer
    Friend WithEvents lefttreeview As System.Windows.Forms.TreeView
    Friend WithEvents Splitstoryview As System.Windows.Forms.SplitContainer
    Friend WithEvents CustTabStory As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Pnl_capchange As System.Windows.Forms.Panel
    Friend WithEvents comfontchange As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_cap_save As System.Windows.Forms.Button
    Friend WithEvents Btn_Ccaption As System.Windows.Forms.Button
    Friend WithEvents btn_history As System.Windows.Forms.Button
    Friend WithEvents Splitmetadata As System.Windows.Forms.SplitContainer
    Friend WithEvents groupmetadata As System.Windows.Forms.Panel
    Friend WithEvents txtheading As System.Windows.Forms.RichTextBox
    Friend WithEvents txtmsc As System.Windows.Forms.TextBox
    Friend WithEvents lblmsc As System.Windows.Forms.Label
    Friend WithEvents txtdateline As System.Windows.Forms.TextBox
    Friend WithEvents lbldateline As System.Windows.Forms.Label
    Friend WithEvents txtlines As System.Windows.Forms.TextBox
    Friend WithEvents txtsource As System.Windows.Forms.TextBox
    Friend WithEvents txtAuthor As System.Windows.Forms.TextBox
    Friend WithEvents txtdepth As System.Windows.Forms.TextBox
    Friend WithEvents txtchar As System.Windows.Forms.TextBox
    Friend WithEvents txtwords As System.Windows.Forms.TextBox
    Friend WithEvents lbllines As System.Windows.Forms.Label
    Friend WithEvents lblsource As System.Windows.Forms.Label
    Friend WithEvents lblauthor As System.Windows.Forms.Label
    Friend WithEvents lbldepth As System.Windows.Forms.Label
    Friend WithEvents lblcharater As System.Windows.Forms.Label
    Friend WithEvents lblwords As System.Windows.Forms.Label
    Friend WithEvents txtdesk As System.Windows.Forms.TextBox
    Friend WithEvents lbldesk As System.Windows.Forms.Label
    Friend WithEvents lblheading As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents StoryViewer As System.Windows.Forms.RichTextBox
    Friend WithEvents Multitakeframe As System.Windows.Forms.GroupBox
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents DGVmultyversionstory As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewCheckBoxColumn3 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents comtakeassign As System.Windows.Forms.ComboBox
    Friend WithEvents cmdallassign As System.Windows.Forms.Button
    Friend WithEvents cmdmultymarge As System.Windows.Forms.Button
    Friend WithEvents RichTextBoxPrintCtrl1 As RichTextBoxPrintCtrl2.RichTextBoxPrintCtrl.RichTextBoxPrintCtrl
    Friend WithEvents SplitPicture As System.Windows.Forms.SplitContainer
    Friend WithEvents DataGridViewPicture As System.Windows.Forms.DataGridView
    Friend WithEvents colassign As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Pictures As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TrackBar2 As System.Windows.Forms.TrackBar
    Friend WithEvents splitPicview As System.Windows.Forms.SplitContainer
    Friend WithEvents txtchangecaption As System.Windows.Forms.RichTextBox
    Friend WithEvents txtpage As System.Windows.Forms.TextBox
    Friend WithEvents lblpage As System.Windows.Forms.Label
    Friend WithEvents txtedition As System.Windows.Forms.TextBox
    Friend WithEvents lbledition As System.Windows.Forms.Label
    Friend WithEvents txtsource1 As System.Windows.Forms.TextBox
    Friend WithEvents lblsource1 As System.Windows.Forms.Label
    Friend WithEvents txtfilesize As System.Windows.Forms.TextBox
    Friend WithEvents lblfilesize As System.Windows.Forms.Label
    Friend WithEvents txtfilename As System.Windows.Forms.TextBox
    Friend WithEvents lblfilename As System.Windows.Forms.Label
    Friend WithEvents txtcountry As System.Windows.Forms.TextBox
    Friend WithEvents txtcaption As System.Windows.Forms.RichTextBox
    Friend WithEvents lblcaption As System.Windows.Forms.Label
    Friend WithEvents txtcity As System.Windows.Forms.TextBox
    Friend WithEvents txtcopyright As System.Windows.Forms.TextBox
    Friend WithEvents txtpublishdate As System.Windows.Forms.TextBox
    Friend WithEvents txtphotographer As System.Windows.Forms.TextBox
    Friend WithEvents txtpersonality As System.Windows.Forms.TextBox
    Friend WithEvents lblcountry As System.Windows.Forms.Label
    Friend WithEvents lblcity As System.Windows.Forms.Label
    Friend WithEvents lblcopyright As System.Windows.Forms.Label
    Friend WithEvents lblpublishdate As System.Windows.Forms.Label
    Friend WithEvents lblphotographer As System.Windows.Forms.Label
    Friend WithEvents lblpersonality As System.Windows.Forms.Label
    Friend WithEvents pbxPreview As System.Windows.Forms.PictureBox
    Friend WithEvents mnuStrip_SGridHeader As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PicturePullbackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuPicPullCDNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuPullCDOrignal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuPullCDModify As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuPhLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecoverRejectStoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuworkflow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menunewfile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrfocus As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Cut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Paste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Print As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Public WithEvents Timer3 As System.Windows.Forms.Timer
    Public WithEvents TimerFlashNews As System.Windows.Forms.Timer
    Public WithEvents TimerTicker As System.Windows.Forms.Timer
    Public WithEvents tmrloadpic As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip4 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PullStoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDialog2 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument2 As System.Drawing.Printing.PrintDocument
End Class
