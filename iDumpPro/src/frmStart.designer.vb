Partial Class frmStart
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStart))
        Me.MenuTop = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileWizard = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuActionMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopy2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSearch2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchDrivesForAudioCDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLoadiTunesDB = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCopyMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopyModeBuffer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopyModeFull = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuActionArtwork = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuActionArtworkFromSource = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuActionArtworkFromAmazon = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSearchForIPodsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIgnoreIPodsNotFoundErrorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuListenForIPodConnectDisconnect = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPopupSelect = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPopUp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuSelect = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeselect = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeselectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLanguageMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEnglish2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGerman2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSpanish2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFrench2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRissian = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChinese = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuJapanese = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpDocumentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpdoc2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSupport2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGoClassicPro = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDebugOn2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAbout2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCheckForUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSendUsageData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSendAppLogs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAction = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLanguage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDebugOn = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabSrc = New System.Windows.Forms.TabControl()
        Me.TabSrcExplorer = New System.Windows.Forms.TabPage()
        Me.splitSrcExplorer = New System.Windows.Forms.SplitContainer()
        Me.ShellSrcExplorerFolders = New Jam.Shell.ShellTreeView()
        Me.ShellControlSrcExplorer = New Jam.Shell.ShellControlConnector()
        Me.shellSrcExplorerFiles = New Jam.Shell.ShellListView()
        Me.ContextSrcExplorerFiles = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextSrcFileSelect = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextSrcFileDeselect = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextSrcFileSelAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextSrcFileDeSelAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdSrcExplorerStart = New System.Windows.Forms.Button()
        Me.TabSrciTunes = New System.Windows.Forms.TabPage()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtSrcItunesSearch = New System.Windows.Forms.TextBox()
        Me.olvSrciTunes = New BrightIdeasSoftware.FastDataListView()
        Me.OlvColumn1 = New BrightIdeasSoftware.OLVColumn()
        Me.olvSrcItunesGetXTN = New BrightIdeasSoftware.OLVColumn()
        Me.OlvColumn36 = New BrightIdeasSoftware.OLVColumn()
        Me.OlvColumn37 = New BrightIdeasSoftware.OLVColumn()
        Me.OlvColumn38 = New BrightIdeasSoftware.OLVColumn()
        Me.OlvColumn39 = New BrightIdeasSoftware.OLVColumn()
        Me.OlvColumn40 = New BrightIdeasSoftware.OLVColumn()
        Me.iml16x16 = New System.Windows.Forms.ImageList(Me.components)
        Me.cboSrcITunes = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmdSrcStartiTunesCopy = New System.Windows.Forms.Button()
        Me.TabSrcDevice = New System.Windows.Forms.TabPage()
        Me.ButClearSearch = New System.Windows.Forms.PictureBox()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.olvSongs = New BrightIdeasSoftware.FastDataListView()
        Me.olvEmpty = New BrightIdeasSoftware.OLVColumn()
        Me.olvGetXTN = New BrightIdeasSoftware.OLVColumn()
        Me.olvTitle = New BrightIdeasSoftware.OLVColumn()
        Me.olvArtist = New BrightIdeasSoftware.OLVColumn()
        Me.olvAlbum = New BrightIdeasSoftware.OLVColumn()
        Me.olvGenre = New BrightIdeasSoftware.OLVColumn()
        Me.olvYear = New BrightIdeasSoftware.OLVColumn()
        Me.olvRating = New BrightIdeasSoftware.OLVColumn()
        Me.olvComment = New BrightIdeasSoftware.OLVColumn()
        Me.olvDescriptionText = New BrightIdeasSoftware.OLVColumn()
        Me.olvBitrate = New BrightIdeasSoftware.OLVColumn()
        Me.olvMediaType = New BrightIdeasSoftware.OLVColumn()
        Me.olvFileSize = New BrightIdeasSoftware.OLVColumn()
        Me.olvIsCompilation = New BrightIdeasSoftware.OLVColumn()
        Me.olvTrackNumber = New BrightIdeasSoftware.OLVColumn()
        Me.olvTotalTracks = New BrightIdeasSoftware.OLVColumn()
        Me.olvDiscNumber = New BrightIdeasSoftware.OLVColumn()
        Me.olvTotalDiscCount = New BrightIdeasSoftware.OLVColumn()
        Me.olvDateAdded = New BrightIdeasSoftware.OLVColumn()
        Me.olvLength = New BrightIdeasSoftware.OLVColumn()
        Me.olvFilePath = New BrightIdeasSoftware.OLVColumn()
        Me.olvId = New BrightIdeasSoftware.OLVColumn()
        Me.olvDBId = New BrightIdeasSoftware.OLVColumn()
        Me.olvFileType = New BrightIdeasSoftware.OLVColumn()
        Me.olvTag = New BrightIdeasSoftware.OLVColumn()
        Me.cboPlaylists = New System.Windows.Forms.ComboBox()
        Me.cboiDevices = New System.Windows.Forms.ComboBox()
        Me.lbliDevice = New System.Windows.Forms.Label()
        Me.lblPlaylist = New System.Windows.Forms.Label()
        Me.lblSearch = New System.Windows.Forms.Label()
        Me.cmdCopy = New System.Windows.Forms.Button()
        Me.TabSrcRipCD = New System.Windows.Forms.TabPage()
        Me.audioSoundRecorder1RipCD = New AudioSoundRecorder.AudioSoundRecorder()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.picSrcRipCd = New System.Windows.Forms.PictureBox()
        Me.chkCompilationCD = New System.Windows.Forms.CheckBox()
        Me.cmdRipCDRefresh = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblLabel12 = New System.Windows.Forms.Label()
        Me.cboRipCDdrives = New System.Windows.Forms.ComboBox()
        Me.txtRipCDYear = New System.Windows.Forms.TextBox()
        Me.txtRipCDArtist = New System.Windows.Forms.TextBox()
        Me.txtRipCDGenre = New System.Windows.Forms.TextBox()
        Me.txtRipCDAlbum = New System.Windows.Forms.TextBox()
        Me.olvSrcRipCD = New BrightIdeasSoftware.FastDataListView()
        Me.olvSrcRipCDCheck = New BrightIdeasSoftware.OLVColumn()
        Me.olvSrcRipCDGetXTN = New BrightIdeasSoftware.OLVColumn()
        Me.olvSrcRipCDTitle = New BrightIdeasSoftware.OLVColumn()
        Me.olvSrcRipCDDuration = New BrightIdeasSoftware.OLVColumn()
        Me.olvSrcRipCDIndex = New BrightIdeasSoftware.OLVColumn()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdSrcRipCDStart = New System.Windows.Forms.Button()
        Me.mnuPopUpRipCd = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.shellControlDestExplorer = New Jam.Shell.ShellControlConnector()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.unOpt2 = New System.Windows.Forms.RadioButton()
        Me.unOpt1 = New System.Windows.Forms.RadioButton()
        Me.optUnattended = New System.Windows.Forms.CheckBox()
        Me.lblUnattendedDescription = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.cboAudioFormat = New System.Windows.Forms.ComboBox()
        Me.chkCreateXML = New System.Windows.Forms.CheckBox()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.lblAudioConversionType = New System.Windows.Forms.Label()
        Me.lblAudioEncodeMode = New System.Windows.Forms.Label()
        Me.lblAudioQuality = New System.Windows.Forms.Label()
        Me.cboQuality = New System.Windows.Forms.ComboBox()
        Me.cboEncodeMode = New System.Windows.Forms.ComboBox()
        Me.lblYear = New System.Windows.Forms.Label()
        Me.lblTrackNbr = New System.Windows.Forms.Label()
        Me.lblGenre = New System.Windows.Forms.Label()
        Me.FRconversion = New System.Windows.Forms.GroupBox()
        Me.txtOutPutFormat = New System.Windows.Forms.ComboBox()
        Me.lblOutputFormatFile = New System.Windows.Forms.Label()
        Me.lblOutputPreView = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblArtist = New System.Windows.Forms.Label()
        Me.lblAlbum = New System.Windows.Forms.Label()
        Me.txtBrowsePath = New System.Windows.Forms.TextBox()
        Me.lblOutputFolder = New System.Windows.Forms.Label()
        Me.cmdDefault = New System.Windows.Forms.Button()
        Me.sBar = New System.Windows.Forms.StatusStrip()
        Me.sBarStatus2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sBarSongs2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sBarSelected2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sBarProgress2 = New System.Windows.Forms.ToolStripProgressBar()
        Me.sBarStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sBarSongs = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sBarSelected = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sBarProgress = New System.Windows.Forms.ToolStripProgressBar()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStartCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSearchForiPods = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEnglish = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGerman = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSpanish = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSupport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.GoClassicProToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrListenForDevices = New System.Windows.Forms.Timer(Me.components)
        Me.BGfindDevices = New System.ComponentModel.BackgroundWorker()
        Me.splitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TabDest = New System.Windows.Forms.TabControl()
        Me.TabDestPC = New System.Windows.Forms.TabPage()
        Me.ShellHistoryToolStrip2DestPC = New Jam.Shell.ShellHistoryToolStrip()
        Me.butPCNewFolder = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.LBLToolDestPath = New System.Windows.Forms.ToolStripLabel()
        Me.SplitDestPC = New System.Windows.Forms.SplitContainer()
        Me.shellTreeView1DestPC = New Jam.Shell.ShellTreeView()
        Me.shellListView1DestPC = New Jam.Shell.ShellListView()
        Me.TabDestiTunes = New System.Windows.Forms.TabPage()
        Me.olvSongsiTunesTracks = New BrightIdeasSoftware.FastDataListView()
        Me.OlvDestiTunesGetXTN = New BrightIdeasSoftware.OLVColumn()
        Me.OlvColumn4 = New BrightIdeasSoftware.OLVColumn()
        Me.OlvColumn5 = New BrightIdeasSoftware.OLVColumn()
        Me.OlvColumn8 = New BrightIdeasSoftware.OLVColumn()
        Me.OlvColumn22 = New BrightIdeasSoftware.OLVColumn()
        Me.OlvColumn23 = New BrightIdeasSoftware.OLVColumn()
        Me.butClearDestiTunesSearch = New System.Windows.Forms.PictureBox()
        Me.cboDestiTunesPlayList = New System.Windows.Forms.ComboBox()
        Me.TxtDestiTunesSearch = New System.Windows.Forms.TextBox()
        Me.picSelectiTle = New System.Windows.Forms.PictureBox()
        Me.txtITLpath = New System.Windows.Forms.TextBox()
        Me.LbliTleLabel = New System.Windows.Forms.Label()
        Me.cboDestiTunesConversion = New System.Windows.Forms.ComboBox()
        Me.lblDestiTunesPlaylist = New System.Windows.Forms.Label()
        Me.lblDestiTunesSearch = New System.Windows.Forms.Label()
        Me.lblDestiTunesQuality = New System.Windows.Forms.Label()
        Me.lblDestiTunesConversion = New System.Windows.Forms.Label()
        Me.cboDestiTunesQuality = New System.Windows.Forms.ComboBox()
        Me.TabDestDevice = New System.Windows.Forms.TabPage()
        Me.cboDestiDevices = New System.Windows.Forms.ComboBox()
        Me.cboDestPlaylists = New System.Windows.Forms.ComboBox()
        Me.olvDestSongs = New BrightIdeasSoftware.FastDataListView()
        Me.OlvDestGetXTN = New BrightIdeasSoftware.OLVColumn()
        Me.OlvDestTitle = New BrightIdeasSoftware.OLVColumn()
        Me.OlvDestArtist = New BrightIdeasSoftware.OLVColumn()
        Me.OlvDestAlbum = New BrightIdeasSoftware.OLVColumn()
        Me.OlvColumn10 = New BrightIdeasSoftware.OLVColumn()
        Me.OlvColumn11 = New BrightIdeasSoftware.OLVColumn()
        Me.OlvDestRating = New BrightIdeasSoftware.OLVColumn()
        Me.OlvColumn13 = New BrightIdeasSoftware.OLVColumn()
        Me.OlvColumn14 = New BrightIdeasSoftware.OLVColumn()
        Me.OlvColumn15 = New BrightIdeasSoftware.OLVColumn()
        Me.OlvColumn16 = New BrightIdeasSoftware.OLVColumn()
        Me.OlvColumn17 = New BrightIdeasSoftware.OLVColumn()
        Me.OlvColumn18 = New BrightIdeasSoftware.OLVColumn()
        Me.OlvColumn19 = New BrightIdeasSoftware.OLVColumn()
        Me.OlvColumn20 = New BrightIdeasSoftware.OLVColumn()
        Me.OlvColumn21 = New BrightIdeasSoftware.OLVColumn()
        Me.OlvColumn24 = New BrightIdeasSoftware.OLVColumn()
        Me.OlvColumn25 = New BrightIdeasSoftware.OLVColumn()
        Me.OlvColumn26 = New BrightIdeasSoftware.OLVColumn()
        Me.OlvColumn27 = New BrightIdeasSoftware.OLVColumn()
        Me.OlvColumn28 = New BrightIdeasSoftware.OLVColumn()
        Me.OlvColumn29 = New BrightIdeasSoftware.OLVColumn()
        Me.OlvColumn30 = New BrightIdeasSoftware.OLVColumn()
        Me.OlvColumn31 = New BrightIdeasSoftware.OLVColumn()
        Me.lblDestQuality = New System.Windows.Forms.Label()
        Me.cboDestConversion = New System.Windows.Forms.ComboBox()
        Me.lblDestConversion = New System.Windows.Forms.Label()
        Me.lblDestWriteMode = New System.Windows.Forms.Label()
        Me.lblDestDeviceMode = New System.Windows.Forms.Label()
        Me.butClearDestSearch = New System.Windows.Forms.PictureBox()
        Me.lblDestDevice = New System.Windows.Forms.Label()
        Me.lblDestPlaylist = New System.Windows.Forms.Label()
        Me.lblDestSearch = New System.Windows.Forms.Label()
        Me.txtDestSearch = New System.Windows.Forms.TextBox()
        Me.cboDestEncQuality = New System.Windows.Forms.ComboBox()
        Me.ShellControlConnector2 = New Jam.Shell.ShellControlConnector()
        Me.tmrCheckNewVersion = New System.Windows.Forms.Timer(Me.components)
        Me.backgroundWorkerMultiSelect = New System.ComponentModel.BackgroundWorker()
        Me.tmrUpdateSelected = New System.Windows.Forms.Timer(Me.components)
        Me.RatingRenderer = New BrightIdeasSoftware.MultiImageRenderer()
        Me.tmrButtons = New System.Windows.Forms.Timer(Me.components)
        Me.tmrResetStatusBar = New System.Windows.Forms.Timer(Me.components)
        Me.tmrResetCDactivity = New System.Windows.Forms.Timer(Me.components)
        Me.tmrCheckDataUsage = New System.Windows.Forms.Timer(Me.components)
        Me.MenuTop.SuspendLayout()
        Me.mnuPopUp.SuspendLayout()
        Me.TabSrc.SuspendLayout()
        Me.TabSrcExplorer.SuspendLayout()
        CType(Me.splitSrcExplorer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitSrcExplorer.Panel1.SuspendLayout()
        Me.splitSrcExplorer.Panel2.SuspendLayout()
        Me.splitSrcExplorer.SuspendLayout()
        CType(Me.ShellSrcExplorerFolders, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.shellSrcExplorerFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextSrcExplorerFiles.SuspendLayout()
        Me.TabSrciTunes.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.olvSrciTunes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabSrcDevice.SuspendLayout()
        CType(Me.ButClearSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.olvSongs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabSrcRipCD.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.picSrcRipCd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.olvSrcRipCD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuPopUpRipCd.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.FRconversion.SuspendLayout()
        Me.sBar.SuspendLayout()
        CType(Me.splitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitContainer1.Panel1.SuspendLayout()
        Me.splitContainer1.Panel2.SuspendLayout()
        Me.splitContainer1.SuspendLayout()
        Me.TabDest.SuspendLayout()
        Me.TabDestPC.SuspendLayout()
        CType(Me.ShellHistoryToolStrip2DestPC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ShellHistoryToolStrip2DestPC.SuspendLayout()
        CType(Me.SplitDestPC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitDestPC.Panel1.SuspendLayout()
        Me.SplitDestPC.Panel2.SuspendLayout()
        Me.SplitDestPC.SuspendLayout()
        CType(Me.shellTreeView1DestPC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.shellListView1DestPC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabDestiTunes.SuspendLayout()
        CType(Me.olvSongsiTunesTracks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.butClearDestiTunesSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSelectiTle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabDestDevice.SuspendLayout()
        CType(Me.olvDestSongs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.butClearDestSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuTop
        '
        Me.MenuTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.mnuActionMenu, Me.mnuLanguageMenu, Me.mnuHelpMenu})
        Me.MenuTop.Location = New System.Drawing.Point(0, 0)
        Me.MenuTop.Name = "MenuTop"
        Me.MenuTop.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
        Me.MenuTop.Size = New System.Drawing.Size(1046, 24)
        Me.MenuTop.TabIndex = 0
        Me.MenuTop.Text = "MainMenu"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileWizard, Me.ToolStripMenuItem16, Me.mnuExit2})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'mnuFileWizard
        '
        Me.mnuFileWizard.Image = CType(resources.GetObject("mnuFileWizard.Image"), System.Drawing.Image)
        Me.mnuFileWizard.Name = "mnuFileWizard"
        Me.mnuFileWizard.Size = New System.Drawing.Size(143, 22)
        Me.mnuFileWizard.Text = "File Wizard"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(140, 6)
        '
        'mnuExit2
        '
        Me.mnuExit2.Image = CType(resources.GetObject("mnuExit2.Image"), System.Drawing.Image)
        Me.mnuExit2.Name = "mnuExit2"
        Me.mnuExit2.Size = New System.Drawing.Size(143, 22)
        Me.mnuExit2.Text = "Exit"
        '
        'mnuActionMenu
        '
        Me.mnuActionMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCopy2, Me.mnuSearch2, Me.SearchDrivesForAudioCDToolStripMenuItem, Me.mnuLoadiTunesDB, Me.ToolStripMenuItem7, Me.mnuCopyMode, Me.mnuActionArtwork, Me.StartupToolStripMenuItem, Me.ToolStripMenuItem9, Me.mnuPopupSelect})
        Me.mnuActionMenu.Name = "mnuActionMenu"
        Me.mnuActionMenu.Size = New System.Drawing.Size(54, 20)
        Me.mnuActionMenu.Text = "Action"
        '
        'mnuCopy2
        '
        Me.mnuCopy2.Enabled = False
        Me.mnuCopy2.Image = My.Resources.Resources.Music_blue
        Me.mnuCopy2.Name = "mnuCopy2"
        Me.mnuCopy2.Size = New System.Drawing.Size(215, 22)
        Me.mnuCopy2.Text = "Start Copy"
        Me.mnuCopy2.Visible = False
        '
        'mnuSearch2
        '
        Me.mnuSearch2.Image = CType(resources.GetObject("mnuSearch2.Image"), System.Drawing.Image)
        Me.mnuSearch2.Name = "mnuSearch2"
        Me.mnuSearch2.Size = New System.Drawing.Size(215, 22)
        Me.mnuSearch2.Text = "Search"
        '
        'SearchDrivesForAudioCDToolStripMenuItem
        '
        Me.SearchDrivesForAudioCDToolStripMenuItem.Image = CType(resources.GetObject("SearchDrivesForAudioCDToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SearchDrivesForAudioCDToolStripMenuItem.Name = "SearchDrivesForAudioCDToolStripMenuItem"
        Me.SearchDrivesForAudioCDToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.SearchDrivesForAudioCDToolStripMenuItem.Text = "Search Drives for Audio CD"
        '
        'mnuLoadiTunesDB
        '
        Me.mnuLoadiTunesDB.Image = CType(resources.GetObject("mnuLoadiTunesDB.Image"), System.Drawing.Image)
        Me.mnuLoadiTunesDB.Name = "mnuLoadiTunesDB"
        Me.mnuLoadiTunesDB.Size = New System.Drawing.Size(215, 22)
        Me.mnuLoadiTunesDB.Text = "Load iTunes DB"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(212, 6)
        '
        'mnuCopyMode
        '
        Me.mnuCopyMode.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCopyModeBuffer, Me.mnuCopyModeFull})
        Me.mnuCopyMode.Name = "mnuCopyMode"
        Me.mnuCopyMode.Size = New System.Drawing.Size(215, 22)
        Me.mnuCopyMode.Text = "Copy Mode"
        '
        'mnuCopyModeBuffer
        '
        Me.mnuCopyModeBuffer.Checked = True
        Me.mnuCopyModeBuffer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuCopyModeBuffer.Name = "mnuCopyModeBuffer"
        Me.mnuCopyModeBuffer.Size = New System.Drawing.Size(106, 22)
        Me.mnuCopyModeBuffer.Text = "Buffer"
        '
        'mnuCopyModeFull
        '
        Me.mnuCopyModeFull.Name = "mnuCopyModeFull"
        Me.mnuCopyModeFull.Size = New System.Drawing.Size(106, 22)
        Me.mnuCopyModeFull.Text = "Full"
        '
        'mnuActionArtwork
        '
        Me.mnuActionArtwork.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuActionArtworkFromSource, Me.mnuActionArtworkFromAmazon})
        Me.mnuActionArtwork.Name = "mnuActionArtwork"
        Me.mnuActionArtwork.Size = New System.Drawing.Size(215, 22)
        Me.mnuActionArtwork.Text = "Get Album Artwork From"
        '
        'mnuActionArtworkFromSource
        '
        Me.mnuActionArtworkFromSource.Checked = True
        Me.mnuActionArtworkFromSource.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuActionArtworkFromSource.Name = "mnuActionArtworkFromSource"
        Me.mnuActionArtworkFromSource.Size = New System.Drawing.Size(178, 22)
        Me.mnuActionArtworkFromSource.Text = "Audio CD, iPod/iPhones"
        '
        'mnuActionArtworkFromAmazon
        '
        Me.mnuActionArtworkFromAmazon.Checked = True
        Me.mnuActionArtworkFromAmazon.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuActionArtworkFromAmazon.Name = "mnuActionArtworkFromAmazon"
        Me.mnuActionArtworkFromAmazon.Size = New System.Drawing.Size(178, 22)
        Me.mnuActionArtworkFromAmazon.Text = "Amazon"
        '
        'StartupToolStripMenuItem
        '
        Me.StartupToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSearchForIPodsToolStripMenuItem, Me.mnuIgnoreIPodsNotFoundErrorToolStripMenuItem, Me.mnuListenForIPodConnectDisconnect})
        Me.StartupToolStripMenuItem.Name = "StartupToolStripMenuItem"
        Me.StartupToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.StartupToolStripMenuItem.Text = "Startup"
        '
        'mnuSearchForIPodsToolStripMenuItem
        '
        Me.mnuSearchForIPodsToolStripMenuItem.Checked = True
        Me.mnuSearchForIPodsToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuSearchForIPodsToolStripMenuItem.Name = "mnuSearchForIPodsToolStripMenuItem"
        Me.mnuSearchForIPodsToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.mnuSearchForIPodsToolStripMenuItem.Text = "Search"
        '
        'mnuIgnoreIPodsNotFoundErrorToolStripMenuItem
        '
        Me.mnuIgnoreIPodsNotFoundErrorToolStripMenuItem.Name = "mnuIgnoreIPodsNotFoundErrorToolStripMenuItem"
        Me.mnuIgnoreIPodsNotFoundErrorToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.mnuIgnoreIPodsNotFoundErrorToolStripMenuItem.Text = "Ignore ""iPods Not Found"" Error"
        '
        'mnuListenForIPodConnectDisconnect
        '
        Me.mnuListenForIPodConnectDisconnect.Name = "mnuListenForIPodConnectDisconnect"
        Me.mnuListenForIPodConnectDisconnect.Size = New System.Drawing.Size(248, 22)
        Me.mnuListenForIPodConnectDisconnect.Text = "Listen For Docking / Ejecting"
        Me.mnuListenForIPodConnectDisconnect.Visible = False
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(212, 6)
        '
        'mnuPopupSelect
        '
        Me.mnuPopupSelect.DropDown = Me.mnuPopUp
        Me.mnuPopupSelect.Name = "mnuPopupSelect"
        Me.mnuPopupSelect.Size = New System.Drawing.Size(215, 22)
        Me.mnuPopupSelect.Text = "Select"
        '
        'mnuPopUp
        '
        Me.mnuPopUp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSelect, Me.mnuDeselect, Me.ToolStripMenuItem1, Me.mnuSelectAll, Me.mnuDeselectAll})
        Me.mnuPopUp.Name = "mnuPopUp"
        Me.mnuPopUp.OwnerItem = Me.mnuPopupSelect
        Me.mnuPopUp.Size = New System.Drawing.Size(138, 98)
        '
        'mnuSelect
        '
        Me.mnuSelect.Name = "mnuSelect"
        Me.mnuSelect.Size = New System.Drawing.Size(137, 22)
        Me.mnuSelect.Text = "Select"
        '
        'mnuDeselect
        '
        Me.mnuDeselect.Name = "mnuDeselect"
        Me.mnuDeselect.Size = New System.Drawing.Size(137, 22)
        Me.mnuDeselect.Text = "Deselect"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(134, 6)
        '
        'mnuSelectAll
        '
        Me.mnuSelectAll.Name = "mnuSelectAll"
        Me.mnuSelectAll.Size = New System.Drawing.Size(137, 22)
        Me.mnuSelectAll.Text = "Select All"
        '
        'mnuDeselectAll
        '
        Me.mnuDeselectAll.Name = "mnuDeselectAll"
        Me.mnuDeselectAll.Size = New System.Drawing.Size(137, 22)
        Me.mnuDeselectAll.Text = "Deselect All"
        '
        'mnuLanguageMenu
        '
        Me.mnuLanguageMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEnglish2, Me.mnuGerman2, Me.mnuSpanish2, Me.mnuFrench2, Me.mnuRissian, Me.mnuChinese, Me.mnuJapanese})
        Me.mnuLanguageMenu.Name = "mnuLanguageMenu"
        Me.mnuLanguageMenu.Size = New System.Drawing.Size(71, 20)
        Me.mnuLanguageMenu.Text = "Language"
        Me.mnuLanguageMenu.Visible = False
        '
        'mnuEnglish2
        '
        Me.mnuEnglish2.Image = My.Resources.Resources.flag__gb
        Me.mnuEnglish2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuEnglish2.Name = "mnuEnglish2"
        Me.mnuEnglish2.Size = New System.Drawing.Size(119, 22)
        Me.mnuEnglish2.Text = "English"
        '
        'mnuGerman2
        '
        Me.mnuGerman2.Image = My.Resources.Resources.flag_de
        Me.mnuGerman2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuGerman2.Name = "mnuGerman2"
        Me.mnuGerman2.Size = New System.Drawing.Size(119, 22)
        Me.mnuGerman2.Text = "German"
        '
        'mnuSpanish2
        '
        Me.mnuSpanish2.Image = My.Resources.Resources.Flag_spain1
        Me.mnuSpanish2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuSpanish2.Name = "mnuSpanish2"
        Me.mnuSpanish2.Size = New System.Drawing.Size(119, 22)
        Me.mnuSpanish2.Text = "Spanish"
        '
        'mnuFrench2
        '
        Me.mnuFrench2.Image = My.Resources.Resources.flag__fre
        Me.mnuFrench2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuFrench2.Name = "mnuFrench2"
        Me.mnuFrench2.Size = New System.Drawing.Size(119, 22)
        Me.mnuFrench2.Text = "French"
        '
        'mnuRissian
        '
        Me.mnuRissian.Image = CType(resources.GetObject("mnuRissian.Image"), System.Drawing.Image)
        Me.mnuRissian.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuRissian.Name = "mnuRissian"
        Me.mnuRissian.Size = New System.Drawing.Size(119, 22)
        Me.mnuRissian.Text = "Russian"
        '
        'mnuChinese
        '
        Me.mnuChinese.Image = CType(resources.GetObject("mnuChinese.Image"), System.Drawing.Image)
        Me.mnuChinese.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuChinese.Name = "mnuChinese"
        Me.mnuChinese.Size = New System.Drawing.Size(119, 22)
        Me.mnuChinese.Text = "Chinese"
        '
        'mnuJapanese
        '
        Me.mnuJapanese.Image = CType(resources.GetObject("mnuJapanese.Image"), System.Drawing.Image)
        Me.mnuJapanese.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuJapanese.Name = "mnuJapanese"
        Me.mnuJapanese.Size = New System.Drawing.Size(119, 22)
        Me.mnuJapanese.Text = "Japanese"
        '
        'mnuHelpMenu
        '
        Me.mnuHelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpDocumentToolStripMenuItem, Me.mnuHelpdoc2, Me.mnuSupport2, Me.mnuGoClassicPro, Me.ToolStripMenuItem5, Me.mnuDebugOn2, Me.ToolStripMenuItem6, Me.mnuAbout2, Me.ToolStripMenuItem8, Me.mnuCheckForUpdate, Me.mnuSendUsageData, Me.mnuSendAppLogs})
        Me.mnuHelpMenu.Name = "mnuHelpMenu"
        Me.mnuHelpMenu.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelpMenu.Text = "Help"
        '
        'HelpDocumentToolStripMenuItem
        '
        Me.HelpDocumentToolStripMenuItem.Image = CType(resources.GetObject("HelpDocumentToolStripMenuItem.Image"), System.Drawing.Image)
        Me.HelpDocumentToolStripMenuItem.Name = "HelpDocumentToolStripMenuItem"
        Me.HelpDocumentToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.HelpDocumentToolStripMenuItem.Text = "Quick Start Guide"
        '
        'mnuHelpdoc2
        '
        Me.mnuHelpdoc2.Image = CType(resources.GetObject("mnuHelpdoc2.Image"), System.Drawing.Image)
        Me.mnuHelpdoc2.Name = "mnuHelpdoc2"
        Me.mnuHelpdoc2.Size = New System.Drawing.Size(165, 22)
        Me.mnuHelpdoc2.Text = "Manual"
        '
        'mnuSupport2
        '
        Me.mnuSupport2.Image = CType(resources.GetObject("mnuSupport2.Image"), System.Drawing.Image)
        Me.mnuSupport2.Name = "mnuSupport2"
        Me.mnuSupport2.Size = New System.Drawing.Size(165, 22)
        Me.mnuSupport2.Text = "Support"
        '
        'mnuGoClassicPro
        '
        Me.mnuGoClassicPro.Image = My.Resources.Resources.Earth_blue
        Me.mnuGoClassicPro.Name = "mnuGoClassicPro"
        Me.mnuGoClassicPro.Size = New System.Drawing.Size(165, 22)
        Me.mnuGoClassicPro.Text = "Go To Website"
        Me.mnuGoClassicPro.Visible = False
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(162, 6)
        '
        'mnuDebugOn2
        '
        Me.mnuDebugOn2.Checked = True
        Me.mnuDebugOn2.CheckOnClick = True
        Me.mnuDebugOn2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuDebugOn2.Name = "mnuDebugOn2"
        Me.mnuDebugOn2.Size = New System.Drawing.Size(165, 22)
        Me.mnuDebugOn2.Text = "Debug"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(162, 6)
        '
        'mnuAbout2
        '
        Me.mnuAbout2.Image = CType(resources.GetObject("mnuAbout2.Image"), System.Drawing.Image)
        Me.mnuAbout2.Name = "mnuAbout2"
        Me.mnuAbout2.Size = New System.Drawing.Size(165, 22)
        Me.mnuAbout2.Text = "About.."
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(162, 6)
        '
        'mnuCheckForUpdate
        '
        Me.mnuCheckForUpdate.Image = CType(resources.GetObject("mnuCheckForUpdate.Image"), System.Drawing.Image)
        Me.mnuCheckForUpdate.Name = "mnuCheckForUpdate"
        Me.mnuCheckForUpdate.Size = New System.Drawing.Size(165, 22)
        Me.mnuCheckForUpdate.Text = "Check For Update"
        '
        'mnuSendUsageData
        '
        Me.mnuSendUsageData.Name = "mnuSendUsageData"
        Me.mnuSendUsageData.Size = New System.Drawing.Size(165, 22)
        Me.mnuSendUsageData.Text = "Send Usage Data"
        '
        'mnuSendAppLogs
        '
        Me.mnuSendAppLogs.Name = "mnuSendAppLogs"
        Me.mnuSendAppLogs.Size = New System.Drawing.Size(165, 22)
        Me.mnuSendAppLogs.Text = "Send Logs"
        '
        'mnuFile
        '
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "File"
        '
        'mnuAction
        '
        Me.mnuAction.Name = "mnuAction"
        Me.mnuAction.Size = New System.Drawing.Size(54, 20)
        Me.mnuAction.Text = "Action"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(156, 6)
        '
        'mnuLanguage
        '
        Me.mnuLanguage.Name = "mnuLanguage"
        Me.mnuLanguage.Size = New System.Drawing.Size(71, 20)
        Me.mnuLanguage.Text = "Language"
        '
        'mnuHelp
        '
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "Help"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(149, 6)
        '
        'mnuDebugOn
        '
        Me.mnuDebugOn.CheckOnClick = True
        Me.mnuDebugOn.Name = "mnuDebugOn"
        Me.mnuDebugOn.Size = New System.Drawing.Size(152, 22)
        Me.mnuDebugOn.Text = "Debug"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(149, 6)
        '
        'mnuTools
        '
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Size = New System.Drawing.Size(48, 20)
        Me.mnuTools.Text = "Tools"
        Me.mnuTools.Visible = False
        '
        'TabSrc
        '
        Me.TabSrc.Controls.Add(Me.TabSrcExplorer)
        Me.TabSrc.Controls.Add(Me.TabSrciTunes)
        Me.TabSrc.Controls.Add(Me.TabSrcDevice)
        Me.TabSrc.Controls.Add(Me.TabSrcRipCD)
        Me.TabSrc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabSrc.Location = New System.Drawing.Point(0, 0)
        Me.TabSrc.Name = "TabSrc"
        Me.TabSrc.SelectedIndex = 0
        Me.TabSrc.Size = New System.Drawing.Size(492, 608)
        Me.TabSrc.TabIndex = 2
        '
        'TabSrcExplorer
        '
        Me.TabSrcExplorer.Controls.Add(Me.splitSrcExplorer)
        Me.TabSrcExplorer.Controls.Add(Me.Label1)
        Me.TabSrcExplorer.Controls.Add(Me.cmdSrcExplorerStart)
        Me.TabSrcExplorer.Location = New System.Drawing.Point(4, 22)
        Me.TabSrcExplorer.Name = "TabSrcExplorer"
        Me.TabSrcExplorer.Size = New System.Drawing.Size(484, 582)
        Me.TabSrcExplorer.TabIndex = 1
        Me.TabSrcExplorer.Text = "Explorer"
        Me.TabSrcExplorer.UseVisualStyleBackColor = True
        '
        'splitSrcExplorer
        '
        Me.splitSrcExplorer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.splitSrcExplorer.Location = New System.Drawing.Point(6, 34)
        Me.splitSrcExplorer.Name = "splitSrcExplorer"
        Me.splitSrcExplorer.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitSrcExplorer.Panel1
        '
        Me.splitSrcExplorer.Panel1.Controls.Add(Me.ShellSrcExplorerFolders)
        '
        'splitSrcExplorer.Panel2
        '
        Me.splitSrcExplorer.Panel2.Controls.Add(Me.shellSrcExplorerFiles)
        Me.splitSrcExplorer.Size = New System.Drawing.Size(472, 544)
        Me.splitSrcExplorer.SplitterDistance = 176
        Me.splitSrcExplorer.TabIndex = 22
        '
        'ShellSrcExplorerFolders
        '
        Me.ShellSrcExplorerFolders.BackColor = System.Drawing.Color.White
        Me.ShellSrcExplorerFolders.ChangeDelay = 500
        Me.ShellSrcExplorerFolders.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ShellSrcExplorerFolders.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.ShellSrcExplorerFolders.ForeColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        Me.ShellSrcExplorerFolders.Location = New System.Drawing.Point(0, 0)
        Me.ShellSrcExplorerFolders.Name = "ShellSrcExplorerFolders"
        Me.ShellSrcExplorerFolders.RootedAt = Jam.Shell.ShellFolder.Desktop
        Me.ShellSrcExplorerFolders.RootedAtFileSystemFolder = ""
        Me.ShellSrcExplorerFolders.SelectedPath = ""
        Me.ShellSrcExplorerFolders.ShellControlConnector = Me.ShellControlSrcExplorer
        Me.ShellSrcExplorerFolders.ShowColorCompressed = System.Drawing.Color.Empty
        Me.ShellSrcExplorerFolders.ShowColorEncrypted = System.Drawing.Color.Empty
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()

    End Sub

End Class
