Partial Class frmStart
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStart))
        '
        'ShellSrcExplorerFolders
        '
        Me.ShellSrcExplorerFolders.ShowErrorMessages = True
        Me.ShellSrcExplorerFolders.ShowHidden = False
        Me.ShellSrcExplorerFolders.ShowNetHood = False
        Me.ShellSrcExplorerFolders.ShowRecycleBin = False
        Me.ShellSrcExplorerFolders.Size = New System.Drawing.Size(472, 176)
        Me.ShellSrcExplorerFolders.Sorted = True
        Me.ShellSrcExplorerFolders.SpecialFolder = Jam.Shell.ShellFolder.Desktop
        Me.ShellSrcExplorerFolders.TabIndex = 0
        '
        'ShellControlSrcExplorer
        '
        Me.ShellControlSrcExplorer.Enabled = True
        '
        'shellSrcExplorerFiles
        '
        Me.shellSrcExplorerFiles.AutomaticRefresh = False
        Me.shellSrcExplorerFiles.AutoSizeColumn = -1
        Me.shellSrcExplorerFiles.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.shellSrcExplorerFiles.CheckBoxes = True
        Me.shellSrcExplorerFiles.ContextMenuStrip = Me.ContextSrcExplorerFiles
        Me.shellSrcExplorerFiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.shellSrcExplorerFiles.Filter = ""
        Me.shellSrcExplorerFiles.Font = New System.Drawing.Font(ModulationPublicBF.Decript(39142), 8.25!)
        Me.shellSrcExplorerFiles.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.shellSrcExplorerFiles.FullRowSelect = True
        Me.shellSrcExplorerFiles.IsDropTarget = False
        Me.shellSrcExplorerFiles.Location = New System.Drawing.Point(0, 0)
        Me.shellSrcExplorerFiles.Name = ModulationPublicBF.Decript(43534)
        Me.shellSrcExplorerFiles.Path = ModulationPublicBF.Decript(43580)
        Me.shellSrcExplorerFiles.ShellControlConnector = Me.ShellControlSrcExplorer
        Me.shellSrcExplorerFiles.ShowColorCompressed = System.Drawing.Color.Empty
        Me.shellSrcExplorerFiles.ShowColorEncrypted = System.Drawing.Color.Empty
        Me.shellSrcExplorerFiles.ShowFolders = False
        Me.shellSrcExplorerFiles.ShowGroups = False
        Me.shellSrcExplorerFiles.ShowHidden = False
        Me.shellSrcExplorerFiles.ShowNetHood = False
        Me.shellSrcExplorerFiles.ShowRecycleBin = False
        Me.shellSrcExplorerFiles.Size = New System.Drawing.Size(472, 364)
        Me.shellSrcExplorerFiles.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.shellSrcExplorerFiles.SpecialFolder = Jam.Shell.ShellFolder.Desktop
        Me.shellSrcExplorerFiles.TabIndex = 66
        Me.shellSrcExplorerFiles.ThumbnailBorderColor = System.Drawing.Color.LightGray
        Me.shellSrcExplorerFiles.ThumbnailSize = New System.Drawing.Size(96, 96)
        Me.shellSrcExplorerFiles.UseCompatibleStateImageBehavior = False
        Me.shellSrcExplorerFiles.UseSystemFont = False
        '
        'ContextSrcExplorerFiles
        '
        Me.ContextSrcExplorerFiles.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextSrcFileSelect, Me.ContextSrcFileDeselect, Me.ToolStripSeparator2, Me.ContextSrcFileSelAll, Me.ContextSrcFileDeSelAll, Me.ToolStripMenuItem11})
        Me.ContextSrcExplorerFiles.Name = ModulationPublicBF.Decript(41562)
        Me.ContextSrcExplorerFiles.Size = New System.Drawing.Size(138, 104)
        '
        'ContextSrcFileSelect
        '
        Me.ContextSrcFileSelect.Image = Global.iDumpPro.My.Resources.Resources.Select_blue
        Me.ContextSrcFileSelect.Name = ModulationPublicBF.Decript(43630)
        Me.ContextSrcFileSelect.Size = New System.Drawing.Size(137, 22)
        Me.ContextSrcFileSelect.Text = ModulationPublicBF.Decript(41546)
        '
        'ContextSrcFileDeselect
        '
        Me.ContextSrcFileDeselect.Name = ModulationPublicBF.Decript(43674)
        Me.ContextSrcFileDeselect.Size = New System.Drawing.Size(137, 22)
        Me.ContextSrcFileDeselect.Text = ModulationPublicBF.Decript(41630)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = ModulationPublicBF.Decript(43722)
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(134, 6)
        '
        'ContextSrcFileSelAll
        '
        Me.ContextSrcFileSelAll.Image = Global.iDumpPro.My.Resources.Resources.SelectAll_blue
        Me.ContextSrcFileSelAll.Name = ModulationPublicBF.Decript(43764)
        Me.ContextSrcFileSelAll.Size = New System.Drawing.Size(137, 22)
        Me.ContextSrcFileSelAll.Text = ModulationPublicBF.Decript(41718)
        '
        'ContextSrcFileDeSelAll
        '
        Me.ContextSrcFileDeSelAll.Name = ModulationPublicBF.Decript(43808)
        Me.ContextSrcFileDeSelAll.Size = New System.Drawing.Size(137, 22)
        Me.ContextSrcFileDeSelAll.Text = ModulationPublicBF.Decript(41774)
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = ModulationPublicBF.Decript(43856)
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(134, 6)
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font(ModulationPublicBF.Decript(1238), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(2, 10)
        Me.Label1.Name = ModulationPublicBF.Decript(1318)
        Me.Label1.Size = New System.Drawing.Size(293, 20)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = ModulationPublicBF.Decript(43898)
        '
        'cmdSrcExplorerStart
        '
        Me.cmdSrcExplorerStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSrcExplorerStart.Enabled = False
        Me.cmdSrcExplorerStart.Location = New System.Drawing.Point(314, 5)
        Me.cmdSrcExplorerStart.Name = ModulationPublicBF.Decript(43976)
        Me.cmdSrcExplorerStart.Size = New System.Drawing.Size(164, 25)
        Me.cmdSrcExplorerStart.TabIndex = 19
        Me.cmdSrcExplorerStart.Text = ModulationPublicBF.Decript(40136)
        Me.cmdSrcExplorerStart.UseVisualStyleBackColor = True
        '
        'TabSrciTunes
        '
        Me.TabSrciTunes.Controls.Add(Me.PictureBox1)
        Me.TabSrciTunes.Controls.Add(Me.txtSrcItunesSearch)
        Me.TabSrciTunes.Controls.Add(Me.olvSrciTunes)
        Me.TabSrciTunes.Controls.Add(Me.cboSrcITunes)
        Me.TabSrciTunes.Controls.Add(Me.Label10)
        Me.TabSrciTunes.Controls.Add(Me.Label11)
        Me.TabSrciTunes.Controls.Add(Me.cmdSrcStartiTunesCopy)
        Me.TabSrciTunes.Location = New System.Drawing.Point(4, 22)
        Me.TabSrciTunes.Name = ModulationPublicBF.Decript(44018)
        Me.TabSrciTunes.Size = New System.Drawing.Size(484, 582)
        Me.TabSrciTunes.TabIndex = 3
        Me.TabSrciTunes.Text = ModulationPublicBF.Decript(44046)
        Me.TabSrciTunes.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = Global.iDumpPro.My.Resources.Resources.search_clear_normalB
        Me.PictureBox1.Location = New System.Drawing.Point(459, 41)
        Me.PictureBox1.Name = ModulationPublicBF.Decript(24862)
        Me.PictureBox1.Size = New System.Drawing.Size(16, 17)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 48
        Me.PictureBox1.TabStop = False
        '
        'txtSrcItunesSearch
        '
        Me.txtSrcItunesSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSrcItunesSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSrcItunesSearch.Location = New System.Drawing.Point(64, 39)
        Me.txtSrcItunesSearch.Name = ModulationPublicBF.Decript(44062)
        Me.txtSrcItunesSearch.Size = New System.Drawing.Size(413, 21)
        Me.txtSrcItunesSearch.TabIndex = 47
        '
        'olvSrciTunes
        '
        Me.olvSrciTunes.AllColumns.Add(Me.OlvColumn1)
        Me.olvSrciTunes.AllColumns.Add(Me.olvSrcItunesGetXTN)
        Me.olvSrciTunes.AllColumns.Add(Me.OlvColumn36)
        Me.olvSrciTunes.AllColumns.Add(Me.OlvColumn37)
        Me.olvSrciTunes.AllColumns.Add(Me.OlvColumn38)
        Me.olvSrciTunes.AllColumns.Add(Me.OlvColumn39)
        Me.olvSrciTunes.AllColumns.Add(Me.OlvColumn40)
        Me.olvSrciTunes.AlternateRowBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.olvSrciTunes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.olvSrciTunes.BackColor = System.Drawing.Color.White
        Me.olvSrciTunes.CheckBoxes = True
        Me.olvSrciTunes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.OlvColumn1, Me.olvSrcItunesGetXTN, Me.OlvColumn36, Me.OlvColumn37, Me.OlvColumn38, Me.OlvColumn39, Me.OlvColumn40})
        Me.olvSrciTunes.DataSource = Nothing
        Me.olvSrciTunes.EmptyListMsg = ModulationPublicBF.Decript(44102)
        Me.olvSrciTunes.EmptyListMsgFont = New System.Drawing.Font(ModulationPublicBF.Decript(1238), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.olvSrciTunes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.olvSrciTunes.FullRowSelect = True
        Me.olvSrciTunes.HideSelection = False
        Me.olvSrciTunes.LargeImageList = Me.iml16x16
        Me.olvSrciTunes.Location = New System.Drawing.Point(6, 67)
        Me.olvSrciTunes.Name = ModulationPublicBF.Decript(44140)
        Me.olvSrciTunes.OwnerDraw = True
        Me.olvSrciTunes.SelectedColumnTint = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.olvSrciTunes.ShowGroups = False
        Me.olvSrciTunes.ShowImagesOnSubItems = True
        Me.olvSrciTunes.Size = New System.Drawing.Size(472, 511)
        Me.olvSrciTunes.SmallImageList = Me.iml16x16
        Me.olvSrciTunes.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.olvSrciTunes.TabIndex = 55
        Me.olvSrciTunes.Tag = ""
        Me.olvSrciTunes.TintSortColumn = True
        Me.olvSrciTunes.UseAlternatingBackColors = True
        Me.olvSrciTunes.UseCompatibleStateImageBehavior = False
        Me.olvSrciTunes.UseFilterIndicator = True
        Me.olvSrciTunes.UseFiltering = True
        Me.olvSrciTunes.View = System.Windows.Forms.View.Details
        Me.olvSrciTunes.VirtualMode = True
        '
        'OlvColumn1
        '
        Me.OlvColumn1.AspectName = ModulationPublicBF.Decript(44168)
        Me.OlvColumn1.Text = ""
        Me.OlvColumn1.Width = 20
        '
        'olvSrcItunesGetXTN
        '
        Me.olvSrcItunesGetXTN.AspectName = ModulationPublicBF.Decript(44186)
        Me.olvSrcItunesGetXTN.IsEditable = False
        Me.olvSrcItunesGetXTN.Text = ""
        Me.olvSrcItunesGetXTN.Width = 20
        '
        'OlvColumn36
        '
        Me.OlvColumn36.AspectName = ModulationPublicBF.Decript(44202)
        Me.OlvColumn36.ImageAspectName = ModulationPublicBF.Decript(44202)
        Me.OlvColumn36.IsEditable = False
        Me.OlvColumn36.Text = ModulationPublicBF.Decript(44202)
        Me.OlvColumn36.Width = 240
        '
        'OlvColumn37
        '
        Me.OlvColumn37.AspectName = ModulationPublicBF.Decript(44216)
        Me.OlvColumn37.ImageAspectName = ModulationPublicBF.Decript(44216)
        Me.OlvColumn37.IsEditable = False
        Me.OlvColumn37.Text = ModulationPublicBF.Decript(44216)
        Me.OlvColumn37.Width = 240
        '
        'OlvColumn38
        '
        Me.OlvColumn38.AspectName = ModulationPublicBF.Decript(44232)
        Me.OlvColumn38.ImageAspectName = ModulationPublicBF.Decript(44232)
        Me.OlvColumn38.IsEditable = False
        Me.OlvColumn38.Text = ModulationPublicBF.Decript(44232)
        Me.OlvColumn38.Width = 240
        '
        'OlvColumn39
        '
        Me.OlvColumn39.AspectName = ModulationPublicBF.Decript(44246)
        Me.OlvColumn39.IsEditable = False
        Me.OlvColumn39.Text = ModulationPublicBF.Decript(44246)
        Me.OlvColumn39.Width = 130
        '
        'OlvColumn40
        '
        Me.OlvColumn40.AspectName = ModulationPublicBF.Decript(44260)
        Me.OlvColumn40.IsEditable = False
        Me.OlvColumn40.Text = ModulationPublicBF.Decript(44260)
        '
        'iml16x16
        '
        Me.iml16x16.ImageStream = CType(resources.GetObject(ModulationPublicBF.Decript(44272)), System.Windows.Forms.ImageListStreamer)
        Me.iml16x16.TransparentColor = System.Drawing.Color.Transparent
        Me.iml16x16.Images.SetKeyName(0, ModulationPublicBF.Decript(44316))
        Me.iml16x16.Images.SetKeyName(1, ModulationPublicBF.Decript(44334))
        Me.iml16x16.Images.SetKeyName(2, ModulationPublicBF.Decript(44352))
        Me.iml16x16.Images.SetKeyName(3, ModulationPublicBF.Decript(44370))
        Me.iml16x16.Images.SetKeyName(4, ModulationPublicBF.Decript(44388))
        Me.iml16x16.Images.SetKeyName(5, ModulationPublicBF.Decript(44410))
        Me.iml16x16.Images.SetKeyName(6, ModulationPublicBF.Decript(44436))
        Me.iml16x16.Images.SetKeyName(7, ModulationPublicBF.Decript(44458))
        Me.iml16x16.Images.SetKeyName(8, ModulationPublicBF.Decript(44478))
        Me.iml16x16.Images.SetKeyName(9, ModulationPublicBF.Decript(44498))
        Me.iml16x16.Images.SetKeyName(10, ModulationPublicBF.Decript(44514))
        Me.iml16x16.Images.SetKeyName(11, ModulationPublicBF.Decript(44544))
        Me.iml16x16.Images.SetKeyName(12, ModulationPublicBF.Decript(44582))
        Me.iml16x16.Images.SetKeyName(13, ModulationPublicBF.Decript(44626))
        Me.iml16x16.Images.SetKeyName(14, ModulationPublicBF.Decript(44646))
        Me.iml16x16.Images.SetKeyName(15, ModulationPublicBF.Decript(44672))
        Me.iml16x16.Images.SetKeyName(16, ModulationPublicBF.Decript(44692))
        Me.iml16x16.Images.SetKeyName(17, ModulationPublicBF.Decript(44720))
        Me.iml16x16.Images.SetKeyName(18, ModulationPublicBF.Decript(44754))
        Me.iml16x16.Images.SetKeyName(19, ModulationPublicBF.Decript(44780))
        Me.iml16x16.Images.SetKeyName(20, ModulationPublicBF.Decript(44798))
        '
        'cboSrcITunes
        '
        Me.cboSrcITunes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSrcITunes.FormattingEnabled = True
        Me.cboSrcITunes.Location = New System.Drawing.Point(64, 14)
        Me.cboSrcITunes.Name = ModulationPublicBF.Decript(44826)
        Me.cboSrcITunes.Size = New System.Drawing.Size(186, 21)
        Me.cboSrcITunes.TabIndex = 34
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font(ModulationPublicBF.Decript(1238), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Location = New System.Drawing.Point(2, 16)
        Me.Label10.Name = ModulationPublicBF.Decript(44854)
        Me.Label10.Size = New System.Drawing.Size(87, 16)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = ModulationPublicBF.Decript(44872)
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font(ModulationPublicBF.Decript(1238), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label11.Location = New System.Drawing.Point(2, 41)
        Me.Label11.Name = ModulationPublicBF.Decript(44892)
        Me.Label11.Size = New System.Drawing.Size(70, 16)
        Me.Label11.TabIndex = 41
        Me.Label11.Text = ModulationPublicBF.Decript(44910)
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdSrcStartiTunesCopy
        '
        Me.cmdSrcStartiTunesCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSrcStartiTunesCopy.Location = New System.Drawing.Point(314, 5)
        Me.cmdSrcStartiTunesCopy.Name = ModulationPublicBF.Decript(44926)
        Me.cmdSrcStartiTunesCopy.Size = New System.Drawing.Size(164, 25)
        Me.cmdSrcStartiTunesCopy.TabIndex = 17
        Me.cmdSrcStartiTunesCopy.Text = ModulationPublicBF.Decript(40136)
        Me.cmdSrcStartiTunesCopy.UseVisualStyleBackColor = True
        '
        'TabSrcDevice
        '
        Me.TabSrcDevice.Controls.Add(Me.ButClearSearch)
        Me.TabSrcDevice.Controls.Add(Me.txtSearch)
        Me.TabSrcDevice.Controls.Add(Me.olvSongs)
        Me.TabSrcDevice.Controls.Add(Me.cboPlaylists)
        Me.TabSrcDevice.Controls.Add(Me.cboiDevices)
        Me.TabSrcDevice.Controls.Add(Me.lbliDevice)
        Me.TabSrcDevice.Controls.Add(Me.lblPlaylist)
        Me.TabSrcDevice.Controls.Add(Me.lblSearch)
        Me.TabSrcDevice.Controls.Add(Me.cmdCopy)
        Me.TabSrcDevice.Location = New System.Drawing.Point(4, 22)
        Me.TabSrcDevice.Name = ModulationPublicBF.Decript(44972)
        Me.TabSrcDevice.Padding = New System.Windows.Forms.Padding(3)
        Me.TabSrcDevice.Size = New System.Drawing.Size(484, 582)
        Me.TabSrcDevice.TabIndex = 0
        Me.TabSrcDevice.Text = ModulationPublicBF.Decript(45000)
        Me.TabSrcDevice.UseVisualStyleBackColor = True
        '
        'ButClearSearch
        '
        Me.ButClearSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButClearSearch.Enabled = False
        Me.ButClearSearch.Image = Global.iDumpPro.My.Resources.Resources.search_clear_normalB
        Me.ButClearSearch.Location = New System.Drawing.Point(460, 66)
        Me.ButClearSearch.Name = ModulationPublicBF.Decript(45012)
        Me.ButClearSearch.Size = New System.Drawing.Size(16, 17)
        Me.ButClearSearch.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ButClearSearch.TabIndex = 13
        Me.ButClearSearch.TabStop = False
        '
        'txtSearch
        '
        Me.txtSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearch.Location = New System.Drawing.Point(64, 64)
        Me.txtSearch.Name = ModulationPublicBF.Decript(45044)
        Me.txtSearch.Size = New System.Drawing.Size(414, 21)
        Me.txtSearch.TabIndex = 48
        '
        'olvSongs
        '
        Me.olvSongs.AllColumns.Add(Me.olvEmpty)
        Me.olvSongs.AllColumns.Add(Me.olvGetXTN)
        Me.olvSongs.AllColumns.Add(Me.olvTitle)
        Me.olvSongs.AllColumns.Add(Me.olvArtist)
        Me.olvSongs.AllColumns.Add(Me.olvAlbum)
        Me.olvSongs.AllColumns.Add(Me.olvGenre)
        Me.olvSongs.AllColumns.Add(Me.olvYear)
        Me.olvSongs.AllColumns.Add(Me.olvRating)
        Me.olvSongs.AllColumns.Add(Me.olvComment)
        Me.olvSongs.AllColumns.Add(Me.olvDescriptionText)
        Me.olvSongs.AllColumns.Add(Me.olvBitrate)
        Me.olvSongs.AllColumns.Add(Me.olvMediaType)
        Me.olvSongs.AllColumns.Add(Me.olvFileSize)
        Me.olvSongs.AllColumns.Add(Me.olvIsCompilation)
        Me.olvSongs.AllColumns.Add(Me.olvTrackNumber)
        Me.olvSongs.AllColumns.Add(Me.olvTotalTracks)
        Me.olvSongs.AllColumns.Add(Me.olvDiscNumber)
        Me.olvSongs.AllColumns.Add(Me.olvTotalDiscCount)
        Me.olvSongs.AllColumns.Add(Me.olvDateAdded)
        Me.olvSongs.AllColumns.Add(Me.olvLength)
        Me.olvSongs.AllColumns.Add(Me.olvFilePath)
        Me.olvSongs.AllColumns.Add(Me.olvId)
        Me.olvSongs.AllColumns.Add(Me.olvDBId)
        Me.olvSongs.AllColumns.Add(Me.olvFileType)
        Me.olvSongs.AllColumns.Add(Me.olvTag)
        Me.olvSongs.AlternateRowBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.olvSongs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.olvSongs.BackColor = System.Drawing.Color.White
        Me.olvSongs.CheckBoxes = True
        Me.olvSongs.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.olvEmpty, Me.olvGetXTN, Me.olvTitle, Me.olvArtist, Me.olvAlbum, Me.olvGenre, Me.olvYear, Me.olvRating, Me.olvComment, Me.olvDescriptionText, Me.olvBitrate, Me.olvMediaType, Me.olvFileSize, Me.olvIsCompilation, Me.olvTrackNumber, Me.olvTotalTracks, Me.olvDiscNumber, Me.olvTotalDiscCount, Me.olvDateAdded, Me.olvLength, Me.olvFilePath, Me.olvId, Me.olvDBId, Me.olvFileType, Me.olvTag})
        Me.olvSongs.DataSource = Nothing
        Me.olvSongs.EmptyListMsg = ModulationPublicBF.Decript(44102)
        Me.olvSongs.EmptyListMsgFont = New System.Drawing.Font(ModulationPublicBF.Decript(1238), 12.0!, System.Drawing.FontStyle.Bold)
        Me.olvSongs.Enabled = False
        Me.olvSongs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.olvSongs.FullRowSelect = True
        Me.olvSongs.HideSelection = False
        Me.olvSongs.LargeImageList = Me.iml16x16
        Me.olvSongs.Location = New System.Drawing.Point(6, 91)
        Me.olvSongs.Name = ModulationPublicBF.Decript(45066)
        Me.olvSongs.OwnerDraw = True
        Me.olvSongs.SelectedColumnTint = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.olvSongs.ShowGroups = False
        Me.olvSongs.ShowImagesOnSubItems = True
        Me.olvSongs.Size = New System.Drawing.Size(473, 486)
        Me.olvSongs.SmallImageList = Me.iml16x16
        Me.olvSongs.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.olvSongs.TabIndex = 54
        Me.olvSongs.TintSortColumn = True
        Me.olvSongs.UseAlternatingBackColors = True
        Me.olvSongs.UseCompatibleStateImageBehavior = False
        Me.olvSongs.UseFilterIndicator = True
        Me.olvSongs.UseFiltering = True
        Me.olvSongs.View = System.Windows.Forms.View.Details
        Me.olvSongs.VirtualMode = True
        '
        'olvEmpty
        '
        Me.olvEmpty.Text = ""
        Me.olvEmpty.Width = 20
        '
        'olvGetXTN
        '
        Me.olvGetXTN.AspectName = ModulationPublicBF.Decript(44186)
        Me.olvGetXTN.IsEditable = False
        Me.olvGetXTN.Text = ""
        Me.olvGetXTN.Width = 20
        '
        'olvTitle
        '
        Me.olvTitle.AspectName = ModulationPublicBF.Decript(45086)
        Me.olvTitle.ImageAspectName = ModulationPublicBF.Decript(44202)
        Me.olvTitle.IsEditable = False
        Me.olvTitle.Text = ModulationPublicBF.Decript(44202)
        Me.olvTitle.Width = 240
        '
        'olvArtist
        '
        Me.olvArtist.AspectName = ModulationPublicBF.Decript(45108)
        Me.olvArtist.ImageAspectName = ModulationPublicBF.Decript(44216)
        Me.olvArtist.IsEditable = False
        Me.olvArtist.Text = ModulationPublicBF.Decript(44216)
        Me.olvArtist.Width = 240
        '
        'olvAlbum
        '
        Me.olvAlbum.AspectName = ModulationPublicBF.Decript(45132)
        Me.olvAlbum.ImageAspectName = ModulationPublicBF.Decript(44232)
        Me.olvAlbum.IsEditable = False
        Me.olvAlbum.Text = ModulationPublicBF.Decript(44232)
        Me.olvAlbum.Width = 240
        '
        'olvGenre
        '
        Me.olvGenre.AspectName = ModulationPublicBF.Decript(44246)
        Me.olvGenre.IsEditable = False
        Me.olvGenre.Text = ModulationPublicBF.Decript(44246)
        Me.olvGenre.Width = 130
        '
        'olvYear
        '
        Me.olvYear.AspectName = ModulationPublicBF.Decript(44260)
        Me.olvYear.IsEditable = False
        Me.olvYear.Text = ModulationPublicBF.Decript(44260)
        '
        'olvRating
        '
        Me.olvRating.AspectName = ModulationPublicBF.Decript(45154)
        Me.olvRating.IsEditable = False
        Me.olvRating.Text = ModulationPublicBF.Decript(45154)
        Me.olvRating.Width = 80
        '
        'olvComment
        '
        Me.olvComment.AspectName = ModulationPublicBF.Decript(45170)
        Me.olvComment.IsEditable = False
        Me.olvComment.Text = ModulationPublicBF.Decript(45170)
        Me.olvComment.Width = 85
        '
        'olvDescriptionText
        '
        Me.olvDescriptionText.AspectName = ModulationPublicBF.Decript(45188)
        Me.olvDescriptionText.IsEditable = False
        Me.olvDescriptionText.Text = ModulationPublicBF.Decript(45222)
        Me.olvDescriptionText.Width = 95
        '
        'olvBitrate
        '
        Me.olvBitrate.AspectName = ModulationPublicBF.Decript(45248)
        Me.olvBitrate.IsEditable = False
        Me.olvBitrate.Text = ModulationPublicBF.Decript(45248)
        Me.olvBitrate.Width = 75
        '
        'olvMediaType
        '
        Me.olvMediaType.AspectName = ModulationPublicBF.Decript(45266)
        Me.olvMediaType.ImageAspectName = ModulationPublicBF.Decript(45266)
        Me.olvMediaType.IsEditable = False
        Me.olvMediaType.Text = ModulationPublicBF.Decript(45288)
        Me.olvMediaType.Width = 120
        '
        'olvFileSize
        '
        Me.olvFileSize.AspectName = ModulationPublicBF.Decript(45312)
        Me.olvFileSize.IsEditable = False
        Me.olvFileSize.Text = ModulationPublicBF.Decript(45312)
        Me.olvFileSize.Width = 78
        '
        'olvIsCompilation
        '
        Me.olvIsCompilation.AspectName = ModulationPublicBF.Decript(45332)
        Me.olvIsCompilation.CheckBoxes = True
        Me.olvIsCompilation.IsEditable = False
        Me.olvIsCompilation.Text = ModulationPublicBF.Decript(45362)
        Me.olvIsCompilation.Width = 100
        '
        'olvTrackNumber
        '
        Me.olvTrackNumber.AspectName = ModulationPublicBF.Decript(45388)
        Me.olvTrackNumber.IsEditable = False
        Me.olvTrackNumber.Text = ModulationPublicBF.Decript(45414)
        Me.olvTrackNumber.Width = 80
        '
        'olvTotalTracks
        '
        Me.olvTotalTracks.AspectName = ModulationPublicBF.Decript(45436)
        Me.olvTotalTracks.IsEditable = False
        Me.olvTotalTracks.Text = ModulationPublicBF.Decript(45470)
        Me.olvTotalTracks.Width = 80
        '
        'olvDiscNumber
        '
        Me.olvDiscNumber.AspectName = ModulationPublicBF.Decript(45498)
        Me.olvDiscNumber.IsEditable = False
        Me.olvDiscNumber.Text = ModulationPublicBF.Decript(45522)
        Me.olvDiscNumber.Width = 100
        '
        'olvTotalDiscCount
        '
        Me.olvTotalDiscCount.AspectName = ModulationPublicBF.Decript(45548)
        Me.olvTotalDiscCount.IsEditable = False
        Me.olvTotalDiscCount.Text = ModulationPublicBF.Decript(45580)
        Me.olvTotalDiscCount.Width = 100
        '
        'olvDateAdded
        '
        Me.olvDateAdded.AspectName = ModulationPublicBF.Decript(45604)
        Me.olvDateAdded.IsEditable = False
        Me.olvDateAdded.Text = ModulationPublicBF.Decript(45626)
        Me.olvDateAdded.Width = 140
        '
        'olvLength
        '
        Me.olvLength.AspectName = ModulationPublicBF.Decript(45650)
        Me.olvLength.IsEditable = False
        Me.olvLength.Text = ModulationPublicBF.Decript(45650)
        Me.olvLength.Width = 74
        '
        'olvFilePath
        '
        Me.olvFilePath.AspectName = ModulationPublicBF.Decript(45666)
        Me.olvFilePath.IsEditable = False
        Me.olvFilePath.Text = ModulationPublicBF.Decript(45686)
        '
        'olvId
        '
        Me.olvId.AspectName = ModulationPublicBF.Decript(45708)
        Me.olvId.IsEditable = False
        Me.olvId.Text = ModulationPublicBF.Decript(45708)
        '
        'olvDBId
        '
        Me.olvDBId.AspectName = ModulationPublicBF.Decript(45716)
        Me.olvDBId.IsEditable = False
        Me.olvDBId.Text = ModulationPublicBF.Decript(45716)
        '
        'olvFileType
        '
        Me.olvFileType.AspectName = ModulationPublicBF.Decript(45728)
        Me.olvFileType.IsEditable = False
        Me.olvFileType.Text = ModulationPublicBF.Decript(45748)
        '
        'olvTag
        '
        Me.olvTag.AspectName = ModulationPublicBF.Decript(45760)
        Me.olvTag.IsEditable = False
        Me.olvTag.Text = ""
        Me.olvTag.Width = 1
        '
        'cboPlaylists
        '
        Me.cboPlaylists.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPlaylists.Enabled = False
        Me.cboPlaylists.FormattingEnabled = True
        Me.cboPlaylists.Location = New System.Drawing.Point(64, 39)
        Me.cboPlaylists.Name = ModulationPublicBF.Decript(45770)
        Me.cboPlaylists.Size = New System.Drawing.Size(186, 21)
        Me.cboPlaylists.TabIndex = 33
        '
        'cboiDevices
        '
        Me.cboiDevices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboiDevices.Font = New System.Drawing.Font(ModulationPublicBF.Decript(1238), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboiDevices.FormattingEnabled = True
        Me.cboiDevices.Location = New System.Drawing.Point(64, 14)
        Me.cboiDevices.Name = ModulationPublicBF.Decript(45798)
        Me.cboiDevices.Size = New System.Drawing.Size(186, 21)
        Me.cboiDevices.TabIndex = 12
        Me.cboiDevices.Tag = ModulationPublicBF.Decript(45824)
        '
        'lbliDevice
        '
        Me.lbliDevice.Font = New System.Drawing.Font(ModulationPublicBF.Decript(1238), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbliDevice.Location = New System.Drawing.Point(2, 16)
        Me.lbliDevice.Name = ModulationPublicBF.Decript(45832)
        Me.lbliDevice.Size = New System.Drawing.Size(65, 16)
        Me.lbliDevice.TabIndex = 10
        Me.lbliDevice.Text = ModulationPublicBF.Decript(45000)
        Me.lbliDevice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPlaylist
        '
        Me.lblPlaylist.Font = New System.Drawing.Font(ModulationPublicBF.Decript(1238), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaylist.Location = New System.Drawing.Point(2, 41)
        Me.lblPlaylist.Name = ModulationPublicBF.Decript(45856)
        Me.lblPlaylist.Size = New System.Drawing.Size(87, 16)
        Me.lblPlaylist.TabIndex = 29
        Me.lblPlaylist.Text = ModulationPublicBF.Decript(44872)
        Me.lblPlaylist.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSearch
        '
        Me.lblSearch.Font = New System.Drawing.Font(ModulationPublicBF.Decript(1238), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearch.Location = New System.Drawing.Point(2, 65)
        Me.lblSearch.Name = ModulationPublicBF.Decript(45882)
        Me.lblSearch.Size = New System.Drawing.Size(56, 16)
        Me.lblSearch.TabIndex = 42
        Me.lblSearch.Text = ModulationPublicBF.Decript(44910)
        Me.lblSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdCopy
        '
        Me.cmdCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCopy.Enabled = False
        Me.cmdCopy.Location = New System.Drawing.Point(314, 5)
        Me.cmdCopy.Name = ModulationPublicBF.Decript(45904)
        Me.cmdCopy.Size = New System.Drawing.Size(164, 25)
        Me.cmdCopy.TabIndex = 16
        Me.cmdCopy.Text = ModulationPublicBF.Decript(40136)
        Me.cmdCopy.UseVisualStyleBackColor = True
        '
        'TabSrcRipCD
        '
        Me.TabSrcRipCD.Controls.Add(Me.audioSoundRecorder1RipCD)
        Me.TabSrcRipCD.Controls.Add(Me.GroupBox1)
        Me.TabSrcRipCD.Controls.Add(Me.olvSrcRipCD)
        Me.TabSrcRipCD.Controls.Add(Me.Label8)
        Me.TabSrcRipCD.Controls.Add(Me.cmdSrcRipCDStart)
        Me.TabSrcRipCD.Location = New System.Drawing.Point(4, 22)
        Me.TabSrcRipCD.Name = ModulationPublicBF.Decript(45922)
        Me.TabSrcRipCD.Size = New System.Drawing.Size(484, 582)
        Me.TabSrcRipCD.TabIndex = 2
        Me.TabSrcRipCD.Text = ModulationPublicBF.Decript(45948)
        Me.TabSrcRipCD.UseVisualStyleBackColor = True
        '
        'audioSoundRecorder1RipCD
        '
        Me.audioSoundRecorder1RipCD.EncodeAacCustomString = Nothing
        Me.audioSoundRecorder1RipCD.EncodeAacMode = CType(0, AudioSoundRecorder.enumAacEncodeModes)
        Me.audioSoundRecorder1RipCD.EncodeAacQuality = 0.0!
        Me.audioSoundRecorder1RipCD.EncodeAacWrapInMP4 = False
        Me.audioSoundRecorder1RipCD.EncodeFormatForCdRipping = CType(1, AudioSoundRecorder.enumEncodingFormats)
        Me.audioSoundRecorder1RipCD.EncodeFormatForExporting = CType(1, AudioSoundRecorder.enumEncodingFormats)
        Me.audioSoundRecorder1RipCD.EncodeFormatForRecording = CType(1, AudioSoundRecorder.enumEncodingFormats)
        Me.audioSoundRecorder1RipCD.EncodeMp3ABR = 0
        Me.audioSoundRecorder1RipCD.EncodeMp3CBR = 0
        Me.audioSoundRecorder1RipCD.EncodeMp3CustomString = Nothing
        Me.audioSoundRecorder1RipCD.EncodeMp3Downmix = False
        Me.audioSoundRecorder1RipCD.EncodeMp3Mode = CType(0, AudioSoundRecorder.enumMp3EncodeModes)
        Me.audioSoundRecorder1RipCD.EncodeMp3Presets = CType(0, AudioSoundRecorder.enumMp3EncodePresets)
        Me.audioSoundRecorder1RipCD.EncodeOggBitrate = -1
        Me.audioSoundRecorder1RipCD.EncodeOggCustomString = ""
        Me.audioSoundRecorder1RipCD.EncodeOggDownmix = False
        Me.audioSoundRecorder1RipCD.EncodeOggMode = CType(0, AudioSoundRecorder.enumOggEncodeModes)
        Me.audioSoundRecorder1RipCD.EncodeOggQuality = 3.0!
        Me.audioSoundRecorder1RipCD.EncodeOggResampleFreq = -1
        Me.audioSoundRecorder1RipCD.EncodeWmaCBR = -1
        Me.audioSoundRecorder1RipCD.EncodeWmaMode = CType(0, AudioSoundRecorder.enumWmaEncodeModes)
        Me.audioSoundRecorder1RipCD.EncodeWmaVBRQuality = 100
        Me.audioSoundRecorder1RipCD.Location = New System.Drawing.Point(364, 260)
        Me.audioSoundRecorder1RipCD.Name = ModulationPublicBF.Decript(35768)
        Me.audioSoundRecorder1RipCD.SilenceThreshold = CType(0, Short)
        Me.audioSoundRecorder1RipCD.Size = New System.Drawing.Size(48, 48)
        Me.audioSoundRecorder1RipCD.TabIndex = 49
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.picSrcRipCd)
        Me.GroupBox1.Controls.Add(Me.chkCompilationCD)
        Me.GroupBox1.Controls.Add(Me.cmdRipCDRefresh)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.lblLabel12)
        Me.GroupBox1.Controls.Add(Me.cboRipCDdrives)
        Me.GroupBox1.Controls.Add(Me.txtRipCDYear)
        Me.GroupBox1.Controls.Add(Me.txtRipCDArtist)
        Me.GroupBox1.Controls.Add(Me.txtRipCDGenre)
        Me.GroupBox1.Controls.Add(Me.txtRipCDAlbum)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 30)
        Me.GroupBox1.Name = ModulationPublicBF.Decript(45964)
        Me.GroupBox1.Size = New System.Drawing.Size(471, 207)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = ModulationPublicBF.Decript(45986)
        '
        'picSrcRipCd
        '
        Me.picSrcRipCd.Image = Global.iDumpPro.My.Resources.Resources.AQUA_ICONS_DRIVE_AUDIO_CD
        Me.picSrcRipCd.Location = New System.Drawing.Point(293, 25)
        Me.picSrcRipCd.Name = ModulationPublicBF.Decript(46022)
        Me.picSrcRipCd.Size = New System.Drawing.Size(160, 160)
        Me.picSrcRipCd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picSrcRipCd.TabIndex = 56
        Me.picSrcRipCd.TabStop = False
        '
        'chkCompilationCD
        '
        Me.chkCompilationCD.AutoSize = True
        Me.chkCompilationCD.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCompilationCD.Location = New System.Drawing.Point(150, 166)
        Me.chkCompilationCD.Name = ModulationPublicBF.Decript(46048)
        Me.chkCompilationCD.Size = New System.Drawing.Size(116, 17)
        Me.chkCompilationCD.TabIndex = 64
        Me.chkCompilationCD.Text = ModulationPublicBF.Decript(46084)
        Me.chkCompilationCD.UseVisualStyleBackColor = True
        '
        'cmdRipCDRefresh
        '
        Me.cmdRipCDRefresh.Location = New System.Drawing.Point(67, 160)
        Me.cmdRipCDRefresh.Name = ModulationPublicBF.Decript(46116)
        Me.cmdRipCDRefresh.Size = New System.Drawing.Size(63, 26)
        Me.cmdRipCDRefresh.TabIndex = 63
        Me.cmdRipCDRefresh.Text = ModulationPublicBF.Decript(46150)
        Me.cmdRipCDRefresh.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(16, 135)
        Me.Label15.Name = ModulationPublicBF.Decript(46168)
        Me.Label15.Size = New System.Drawing.Size(33, 13)
        Me.Label15.TabIndex = 61
        Me.Label15.Text = ModulationPublicBF.Decript(44260)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(16, 108)
        Me.Label14.Name = ModulationPublicBF.Decript(46186)
        Me.Label14.Size = New System.Drawing.Size(42, 13)
        Me.Label14.TabIndex = 59
        Me.Label14.Text = ModulationPublicBF.Decript(44246)
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(16, 81)
        Me.Label13.Name = ModulationPublicBF.Decript(46204)
        Me.Label13.Size = New System.Drawing.Size(43, 13)
        Me.Label13.TabIndex = 52
        Me.Label13.Text = ModulationPublicBF.Decript(44232)
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(16, 54)
        Me.Label12.Name = ModulationPublicBF.Decript(46222)
        Me.Label12.Size = New System.Drawing.Size(37, 13)
        Me.Label12.TabIndex = 39
        Me.Label12.Text = ModulationPublicBF.Decript(44216)
        '
        'lblLabel12
        '
        Me.lblLabel12.AutoSize = True
        Me.lblLabel12.Location = New System.Drawing.Point(15, 27)
        Me.lblLabel12.Name = ModulationPublicBF.Decript(46240)
        Me.lblLabel12.Size = New System.Drawing.Size(38, 13)
        Me.lblLabel12.TabIndex = 24
        Me.lblLabel12.Text = ModulationPublicBF.Decript(46264)
        '
        'cboRipCDdrives
        '
        Me.cboRipCDdrives.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRipCDdrives.FormattingEnabled = True
        Me.cboRipCDdrives.Location = New System.Drawing.Point(67, 25)
        Me.cboRipCDdrives.Name = ModulationPublicBF.Decript(46278)
        Me.cboRipCDdrives.Size = New System.Drawing.Size(199, 21)
        Me.cboRipCDdrives.TabIndex = 26
    End Sub

End Class
