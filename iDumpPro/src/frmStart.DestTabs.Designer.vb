Partial Class frmStart
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStart))
        '
        'shellTreeView1DestPC
        '
        Me.shellTreeView1DestPC.ShowRecycleBin = False
        Me.shellTreeView1DestPC.Size = New System.Drawing.Size(530, 169)
        Me.shellTreeView1DestPC.Sorted = True
        Me.shellTreeView1DestPC.SpecialFolder = Jam.Shell.ShellFolder.Desktop
        Me.shellTreeView1DestPC.TabIndex = 1
        '
        'shellListView1DestPC
        '
        Me.shellListView1DestPC.AutoSizeColumn = -1
        Me.shellListView1DestPC.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.shellListView1DestPC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.shellListView1DestPC.Filter = ""
        Me.shellListView1DestPC.Font = New System.Drawing.Font(clsAppSettingsF5.LanguagePack.Item(514), 9.0!)
        Me.shellListView1DestPC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.shellListView1DestPC.FullRowSelect = True
        Me.shellListView1DestPC.IsDropTarget = False
        Me.shellListView1DestPC.Location = New System.Drawing.Point(109, 0)
        Me.shellListView1DestPC.Name = clsAppSettingsF5.LanguagePack.Item(50412)
        Me.shellListView1DestPC.Path = clsAppSettingsF5.LanguagePack.Item(43580)
        Me.shellListView1DestPC.ShellControlConnector = Me.shellControlDestExplorer
        Me.shellListView1DestPC.ShowColorCompressed = System.Drawing.Color.Empty
        Me.shellListView1DestPC.ShowColorEncrypted = System.Drawing.Color.Empty
        Me.shellListView1DestPC.Size = New System.Drawing.Size(146, 98)
        Me.shellListView1DestPC.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.shellListView1DestPC.SpecialFolder = Jam.Shell.ShellFolder.Desktop
        Me.shellListView1DestPC.TabIndex = 3
        Me.shellListView1DestPC.ThumbnailBorderColor = System.Drawing.Color.LightGray
        Me.shellListView1DestPC.ThumbnailSize = New System.Drawing.Size(96, 96)
        Me.shellListView1DestPC.UseCompatibleStateImageBehavior = False
        Me.shellListView1DestPC.UseSystemFont = False
        '
        'TabDestiTunes
        '
        Me.TabDestiTunes.Controls.Add(Me.olvSongsiTunesTracks)
        Me.TabDestiTunes.Controls.Add(Me.butClearDestiTunesSearch)
        Me.TabDestiTunes.Controls.Add(Me.cboDestiTunesPlayList)
        Me.TabDestiTunes.Controls.Add(Me.TxtDestiTunesSearch)
        Me.TabDestiTunes.Controls.Add(Me.picSelectiTle)
        Me.TabDestiTunes.Controls.Add(Me.txtITLpath)
        Me.TabDestiTunes.Controls.Add(Me.LbliTleLabel)
        Me.TabDestiTunes.Controls.Add(Me.cboDestiTunesConversion)
        Me.TabDestiTunes.Controls.Add(Me.lblDestiTunesPlaylist)
        Me.TabDestiTunes.Controls.Add(Me.lblDestiTunesSearch)
        Me.TabDestiTunes.Controls.Add(Me.lblDestiTunesQuality)
        Me.TabDestiTunes.Controls.Add(Me.lblDestiTunesConversion)
        Me.TabDestiTunes.Controls.Add(Me.cboDestiTunesQuality)
        Me.TabDestiTunes.Location = New System.Drawing.Point(4, 22)
        Me.TabDestiTunes.Name = clsAppSettingsF5.LanguagePack.Item(50456)
        Me.TabDestiTunes.Size = New System.Drawing.Size(542, 582)
        Me.TabDestiTunes.TabIndex = 2
        Me.TabDestiTunes.Text = clsAppSettingsF5.LanguagePack.Item(44046)
        Me.TabDestiTunes.UseVisualStyleBackColor = True
        '
        'olvSongsiTunesTracks
        '
        Me.olvSongsiTunesTracks.AllColumns.Add(Me.OlvDestiTunesGetXTN)
        Me.olvSongsiTunesTracks.AllColumns.Add(Me.OlvColumn4)
        Me.olvSongsiTunesTracks.AllColumns.Add(Me.OlvColumn5)
        Me.olvSongsiTunesTracks.AllColumns.Add(Me.OlvColumn8)
        Me.olvSongsiTunesTracks.AllColumns.Add(Me.OlvColumn22)
        Me.olvSongsiTunesTracks.AllColumns.Add(Me.OlvColumn23)
        Me.olvSongsiTunesTracks.AlternateRowBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.olvSongsiTunesTracks.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.olvSongsiTunesTracks.BackColor = System.Drawing.Color.White
        Me.olvSongsiTunesTracks.CheckBoxes = True
        Me.olvSongsiTunesTracks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.OlvDestiTunesGetXTN, Me.OlvColumn4, Me.OlvColumn5, Me.OlvColumn8, Me.OlvColumn22, Me.OlvColumn23})
        Me.olvSongsiTunesTracks.DataSource = Nothing
        Me.olvSongsiTunesTracks.EmptyListMsg = clsAppSettingsF5.LanguagePack.Item(44102)
        Me.olvSongsiTunesTracks.EmptyListMsgFont = New System.Drawing.Font(clsAppSettingsF5.LanguagePack.Item(1238), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.olvSongsiTunesTracks.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.olvSongsiTunesTracks.FullRowSelect = True
        Me.olvSongsiTunesTracks.HideSelection = False
        Me.olvSongsiTunesTracks.LargeImageList = Me.iml16x16
        Me.olvSongsiTunesTracks.Location = New System.Drawing.Point(6, 68)
        Me.olvSongsiTunesTracks.Name = clsAppSettingsF5.LanguagePack.Item(50486)
        Me.olvSongsiTunesTracks.OwnerDraw = True
        Me.olvSongsiTunesTracks.SelectedColumnTint = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.olvSongsiTunesTracks.ShowGroups = False
        Me.olvSongsiTunesTracks.ShowImagesOnSubItems = True
        Me.olvSongsiTunesTracks.Size = New System.Drawing.Size(528, 510)
        Me.olvSongsiTunesTracks.SmallImageList = Me.iml16x16
        Me.olvSongsiTunesTracks.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.olvSongsiTunesTracks.TabIndex = 56
        Me.olvSongsiTunesTracks.Tag = ""
        Me.olvSongsiTunesTracks.TintSortColumn = True
        Me.olvSongsiTunesTracks.UseAlternatingBackColors = True
        Me.olvSongsiTunesTracks.UseCompatibleStateImageBehavior = False
        Me.olvSongsiTunesTracks.UseFilterIndicator = True
        Me.olvSongsiTunesTracks.UseFiltering = True
        Me.olvSongsiTunesTracks.View = System.Windows.Forms.View.Details
        Me.olvSongsiTunesTracks.VirtualMode = True
        '
        'OlvDestiTunesGetXTN
        '
        Me.OlvDestiTunesGetXTN.AspectName = clsAppSettingsF5.LanguagePack.Item(44186)
        Me.OlvDestiTunesGetXTN.IsEditable = False
        Me.OlvDestiTunesGetXTN.Text = ""
        Me.OlvDestiTunesGetXTN.Width = 20
        '
        'OlvColumn4
        '
        Me.OlvColumn4.AspectName = clsAppSettingsF5.LanguagePack.Item(44202)
        Me.OlvColumn4.ImageAspectName = clsAppSettingsF5.LanguagePack.Item(44202)
        Me.OlvColumn4.IsEditable = False
        Me.OlvColumn4.Text = clsAppSettingsF5.LanguagePack.Item(44202)
        Me.OlvColumn4.Width = 240
        '
        'OlvColumn5
        '
        Me.OlvColumn5.AspectName = clsAppSettingsF5.LanguagePack.Item(44216)
        Me.OlvColumn5.ImageAspectName = clsAppSettingsF5.LanguagePack.Item(44216)
        Me.OlvColumn5.IsEditable = False
        Me.OlvColumn5.Text = clsAppSettingsF5.LanguagePack.Item(44216)
        Me.OlvColumn5.Width = 240
        '
        'OlvColumn8
        '
        Me.OlvColumn8.AspectName = clsAppSettingsF5.LanguagePack.Item(44232)
        Me.OlvColumn8.ImageAspectName = clsAppSettingsF5.LanguagePack.Item(44232)
        Me.OlvColumn8.IsEditable = False
        Me.OlvColumn8.Text = clsAppSettingsF5.LanguagePack.Item(44232)
        Me.OlvColumn8.Width = 240
        '
        'OlvColumn22
        '
        Me.OlvColumn22.AspectName = clsAppSettingsF5.LanguagePack.Item(44246)
        Me.OlvColumn22.IsEditable = False
        Me.OlvColumn22.Text = clsAppSettingsF5.LanguagePack.Item(44246)
        Me.OlvColumn22.Width = 130
        '
        'OlvColumn23
        '
        Me.OlvColumn23.AspectName = clsAppSettingsF5.LanguagePack.Item(44260)
        Me.OlvColumn23.IsEditable = False
        Me.OlvColumn23.Text = clsAppSettingsF5.LanguagePack.Item(44260)
        '
        'butClearDestiTunesSearch
        '
        Me.butClearDestiTunesSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butClearDestiTunesSearch.Image = My.Resources.Resources.search_clear_normalB
        Me.butClearDestiTunesSearch.Location = New System.Drawing.Point(197, 41)
        Me.butClearDestiTunesSearch.Name = clsAppSettingsF5.LanguagePack.Item(50530)
        Me.butClearDestiTunesSearch.Size = New System.Drawing.Size(16, 17)
        Me.butClearDestiTunesSearch.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.butClearDestiTunesSearch.TabIndex = 32
        Me.butClearDestiTunesSearch.TabStop = False
        '
        'cboDestiTunesPlayList
        '
        Me.cboDestiTunesPlayList.FormattingEnabled = True
        Me.cboDestiTunesPlayList.Location = New System.Drawing.Point(74, 14)
        Me.cboDestiTunesPlayList.Name = clsAppSettingsF5.LanguagePack.Item(50582)
        Me.cboDestiTunesPlayList.Size = New System.Drawing.Size(141, 21)
        Me.cboDestiTunesPlayList.TabIndex = 13
        '
        'TxtDestiTunesSearch
        '
        Me.TxtDestiTunesSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtDestiTunesSearch.Location = New System.Drawing.Point(74, 39)
        Me.TxtDestiTunesSearch.Name = clsAppSettingsF5.LanguagePack.Item(50628)
        Me.TxtDestiTunesSearch.Size = New System.Drawing.Size(141, 21)
        Me.TxtDestiTunesSearch.TabIndex = 36
        '
        'picSelectiTle
        '
        Me.picSelectiTle.BackColor = System.Drawing.Color.Transparent
        Me.picSelectiTle.Image = My.Resources.Resources.Music_blue1
        Me.picSelectiTle.Location = New System.Drawing.Point(496, 66)
        Me.picSelectiTle.Name = clsAppSettingsF5.LanguagePack.Item(50670)
        Me.picSelectiTle.Size = New System.Drawing.Size(16, 17)
        Me.picSelectiTle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picSelectiTle.TabIndex = 45
        Me.picSelectiTle.TabStop = False
        Me.picSelectiTle.Visible = False
        '
        'txtITLpath
        '
        Me.txtITLpath.BackColor = System.Drawing.Color.White
        Me.txtITLpath.Location = New System.Drawing.Point(468, 64)
        Me.txtITLpath.Name = clsAppSettingsF5.LanguagePack.Item(50700)
        Me.txtITLpath.Size = New System.Drawing.Size(46, 21)
        Me.txtITLpath.TabIndex = 49
        Me.txtITLpath.Visible = False
        '
        'LbliTleLabel
        '
        Me.LbliTleLabel.Font = New System.Drawing.Font(clsAppSettingsF5.LanguagePack.Item(1238), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbliTleLabel.Location = New System.Drawing.Point(444, 67)
        Me.LbliTleLabel.Name = clsAppSettingsF5.LanguagePack.Item(50724)
        Me.LbliTleLabel.Size = New System.Drawing.Size(70, 18)
        Me.LbliTleLabel.TabIndex = 43
        Me.LbliTleLabel.Text = clsAppSettingsF5.LanguagePack.Item(50752)
        Me.LbliTleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LbliTleLabel.Visible = False
        '
        'cboDestiTunesConversion
        '
        Me.cboDestiTunesConversion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboDestiTunesConversion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDestiTunesConversion.FormattingEnabled = True
        Me.cboDestiTunesConversion.Location = New System.Drawing.Point(307, 14)
        Me.cboDestiTunesConversion.Name = clsAppSettingsF5.LanguagePack.Item(50772)
        Me.cboDestiTunesConversion.Size = New System.Drawing.Size(227, 21)
        Me.cboDestiTunesConversion.TabIndex = 32
        '
        'lblDestiTunesPlaylist
        '
        Me.lblDestiTunesPlaylist.Font = New System.Drawing.Font(clsAppSettingsF5.LanguagePack.Item(1238), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestiTunesPlaylist.Location = New System.Drawing.Point(2, 16)
        Me.lblDestiTunesPlaylist.Name = clsAppSettingsF5.LanguagePack.Item(50822)
        Me.lblDestiTunesPlaylist.Size = New System.Drawing.Size(81, 16)
        Me.lblDestiTunesPlaylist.TabIndex = 9
        Me.lblDestiTunesPlaylist.Text = clsAppSettingsF5.LanguagePack.Item(44872)
        Me.lblDestiTunesPlaylist.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDestiTunesSearch
        '
        Me.lblDestiTunesSearch.Font = New System.Drawing.Font(clsAppSettingsF5.LanguagePack.Item(1238), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestiTunesSearch.Location = New System.Drawing.Point(2, 41)
        Me.lblDestiTunesSearch.Name = clsAppSettingsF5.LanguagePack.Item(50868)
        Me.lblDestiTunesSearch.Size = New System.Drawing.Size(70, 18)
        Me.lblDestiTunesSearch.TabIndex = 28
        Me.lblDestiTunesSearch.Text = clsAppSettingsF5.LanguagePack.Item(44910)
        Me.lblDestiTunesSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDestiTunesQuality
        '
        Me.lblDestiTunesQuality.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDestiTunesQuality.Font = New System.Drawing.Font(clsAppSettingsF5.LanguagePack.Item(1238), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestiTunesQuality.Location = New System.Drawing.Point(240, 39)
        Me.lblDestiTunesQuality.Name = clsAppSettingsF5.LanguagePack.Item(50910)
        Me.lblDestiTunesQuality.Size = New System.Drawing.Size(61, 18)
        Me.lblDestiTunesQuality.TabIndex = 37
        Me.lblDestiTunesQuality.Text = clsAppSettingsF5.LanguagePack.Item(47978)
        Me.lblDestiTunesQuality.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDestiTunesConversion
        '
        Me.lblDestiTunesConversion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDestiTunesConversion.Font = New System.Drawing.Font(clsAppSettingsF5.LanguagePack.Item(1238), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestiTunesConversion.Location = New System.Drawing.Point(229, 14)
        Me.lblDestiTunesConversion.Name = clsAppSettingsF5.LanguagePack.Item(50954)
        Me.lblDestiTunesConversion.Size = New System.Drawing.Size(72, 18)
        Me.lblDestiTunesConversion.TabIndex = 21
        Me.lblDestiTunesConversion.Text = clsAppSettingsF5.LanguagePack.Item(47914)
        Me.lblDestiTunesConversion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboDestiTunesQuality
        '
        Me.cboDestiTunesQuality.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboDestiTunesQuality.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDestiTunesQuality.FormattingEnabled = True
        Me.cboDestiTunesQuality.Items.AddRange(New Object() {clsAppSettingsF5.LanguagePack.Item(17770), clsAppSettingsF5.LanguagePack.Item(17782), clsAppSettingsF5.LanguagePack.Item(17798)})
        Me.cboDestiTunesQuality.Location = New System.Drawing.Point(307, 39)
        Me.cboDestiTunesQuality.Name = clsAppSettingsF5.LanguagePack.Item(51004)
        Me.cboDestiTunesQuality.Size = New System.Drawing.Size(227, 21)
        Me.cboDestiTunesQuality.TabIndex = 45
        '
        'TabDestDevice
        '
        Me.TabDestDevice.Controls.Add(Me.cboDestiDevices)
        Me.TabDestDevice.Controls.Add(Me.cboDestPlaylists)
        Me.TabDestDevice.Controls.Add(Me.olvDestSongs)
        Me.TabDestDevice.Controls.Add(Me.lblDestQuality)
        Me.TabDestDevice.Controls.Add(Me.cboDestConversion)
        Me.TabDestDevice.Controls.Add(Me.lblDestConversion)
        Me.TabDestDevice.Controls.Add(Me.lblDestWriteMode)
        Me.TabDestDevice.Controls.Add(Me.lblDestDeviceMode)
        Me.TabDestDevice.Controls.Add(Me.butClearDestSearch)
        Me.TabDestDevice.Controls.Add(Me.lblDestDevice)
        Me.TabDestDevice.Controls.Add(Me.lblDestPlaylist)
        Me.TabDestDevice.Controls.Add(Me.lblDestSearch)
        Me.TabDestDevice.Controls.Add(Me.txtDestSearch)
        Me.TabDestDevice.Controls.Add(Me.cboDestEncQuality)
        Me.TabDestDevice.Location = New System.Drawing.Point(4, 22)
        Me.TabDestDevice.Name = clsAppSettingsF5.LanguagePack.Item(51048)
        Me.TabDestDevice.Padding = New System.Windows.Forms.Padding(3)
        Me.TabDestDevice.Size = New System.Drawing.Size(542, 582)
        Me.TabDestDevice.TabIndex = 1
        Me.TabDestDevice.Text = clsAppSettingsF5.LanguagePack.Item(45000)
        Me.TabDestDevice.UseVisualStyleBackColor = True
        '
        'cboDestiDevices
        '
        Me.cboDestiDevices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDestiDevices.Font = New System.Drawing.Font(clsAppSettingsF5.LanguagePack.Item(1238), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDestiDevices.FormattingEnabled = True
        Me.cboDestiDevices.Location = New System.Drawing.Point(74, 14)
        Me.cboDestiDevices.Name = clsAppSettingsF5.LanguagePack.Item(51078)
        Me.cboDestiDevices.Size = New System.Drawing.Size(141, 21)
        Me.cboDestiDevices.TabIndex = 55
        Me.cboDestiDevices.Tag = clsAppSettingsF5.LanguagePack.Item(45824)
        '
        'cboDestPlaylists
        '
        Me.cboDestPlaylists.FormattingEnabled = True
        Me.cboDestPlaylists.Location = New System.Drawing.Point(74, 39)
        Me.cboDestPlaylists.Name = clsAppSettingsF5.LanguagePack.Item(51112)
        Me.cboDestPlaylists.Size = New System.Drawing.Size(141, 21)
        Me.cboDestPlaylists.TabIndex = 35
        '
        'olvDestSongs
        '
        Me.olvDestSongs.AllColumns.Add(Me.OlvDestGetXTN)
        Me.olvDestSongs.AllColumns.Add(Me.OlvDestTitle)
        Me.olvDestSongs.AllColumns.Add(Me.OlvDestArtist)
        Me.olvDestSongs.AllColumns.Add(Me.OlvDestAlbum)
        Me.olvDestSongs.AllColumns.Add(Me.OlvColumn10)
        Me.olvDestSongs.AllColumns.Add(Me.OlvColumn11)
        Me.olvDestSongs.AllColumns.Add(Me.OlvDestRating)
        Me.olvDestSongs.AllColumns.Add(Me.OlvColumn13)
        Me.olvDestSongs.AllColumns.Add(Me.OlvColumn14)
        Me.olvDestSongs.AllColumns.Add(Me.OlvColumn15)
        Me.olvDestSongs.AllColumns.Add(Me.OlvColumn16)
        Me.olvDestSongs.AllColumns.Add(Me.OlvColumn17)
        Me.olvDestSongs.AllColumns.Add(Me.OlvColumn18)
        Me.olvDestSongs.AllColumns.Add(Me.OlvColumn19)
        Me.olvDestSongs.AllColumns.Add(Me.OlvColumn20)
        Me.olvDestSongs.AllColumns.Add(Me.OlvColumn21)
        Me.olvDestSongs.AllColumns.Add(Me.OlvColumn24)
        Me.olvDestSongs.AllColumns.Add(Me.OlvColumn25)
        Me.olvDestSongs.AllColumns.Add(Me.OlvColumn26)
        Me.olvDestSongs.AllColumns.Add(Me.OlvColumn27)
        Me.olvDestSongs.AllColumns.Add(Me.OlvColumn28)
        Me.olvDestSongs.AllColumns.Add(Me.OlvColumn29)
        Me.olvDestSongs.AllColumns.Add(Me.OlvColumn30)
        Me.olvDestSongs.AllColumns.Add(Me.OlvColumn31)
        Me.olvDestSongs.AlternateRowBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.olvDestSongs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.olvDestSongs.BackColor = System.Drawing.Color.White
        Me.olvDestSongs.CheckBoxes = True
        Me.olvDestSongs.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.OlvDestGetXTN, Me.OlvDestTitle, Me.OlvDestArtist, Me.OlvDestAlbum, Me.OlvColumn10, Me.OlvColumn11, Me.OlvDestRating, Me.OlvColumn13, Me.OlvColumn14, Me.OlvColumn15, Me.OlvColumn16, Me.OlvColumn17, Me.OlvColumn18, Me.OlvColumn19, Me.OlvColumn20, Me.OlvColumn21, Me.OlvColumn24, Me.OlvColumn25, Me.OlvColumn26, Me.OlvColumn27, Me.OlvColumn28, Me.OlvColumn29, Me.OlvColumn30, Me.OlvColumn31})
        Me.olvDestSongs.DataSource = Nothing
        Me.olvDestSongs.EmptyListMsg = clsAppSettingsF5.LanguagePack.Item(44102)
        Me.olvDestSongs.EmptyListMsgFont = New System.Drawing.Font(clsAppSettingsF5.LanguagePack.Item(1238), 12.0!, System.Drawing.FontStyle.Bold)
        Me.olvDestSongs.Enabled = False
        Me.olvDestSongs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.olvDestSongs.FullRowSelect = True
        Me.olvDestSongs.HideSelection = False
        Me.olvDestSongs.LargeImageList = Me.iml16x16
        Me.olvDestSongs.Location = New System.Drawing.Point(6, 91)
        Me.olvDestSongs.Name = clsAppSettingsF5.LanguagePack.Item(51148)
        Me.olvDestSongs.OwnerDraw = True
        Me.olvDestSongs.SelectedColumnTint = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.olvDestSongs.ShowGroups = False
        Me.olvDestSongs.ShowImagesOnSubItems = True
        Me.olvDestSongs.Size = New System.Drawing.Size(528, 485)
        Me.olvDestSongs.SmallImageList = Me.iml16x16
        Me.olvDestSongs.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.olvDestSongs.TabIndex = 68
        Me.olvDestSongs.TintSortColumn = True
        Me.olvDestSongs.UseAlternatingBackColors = True
        Me.olvDestSongs.UseCompatibleStateImageBehavior = False
        Me.olvDestSongs.UseFilterIndicator = True
        Me.olvDestSongs.UseFiltering = True
        Me.olvDestSongs.View = System.Windows.Forms.View.Details
        Me.olvDestSongs.VirtualMode = True
        '
        'OlvDestGetXTN
        '
        Me.OlvDestGetXTN.AspectName = clsAppSettingsF5.LanguagePack.Item(44186)
        Me.OlvDestGetXTN.IsEditable = False
        Me.OlvDestGetXTN.Text = ""
        Me.OlvDestGetXTN.Width = 20
        '
        'OlvDestTitle
        '
        Me.OlvDestTitle.AspectName = clsAppSettingsF5.LanguagePack.Item(45086)
        Me.OlvDestTitle.ImageAspectName = clsAppSettingsF5.LanguagePack.Item(44202)
        Me.OlvDestTitle.IsEditable = False
        Me.OlvDestTitle.Text = clsAppSettingsF5.LanguagePack.Item(44202)
        Me.OlvDestTitle.Width = 240
        '
        'OlvDestArtist
        '
        Me.OlvDestArtist.AspectName = clsAppSettingsF5.LanguagePack.Item(45108)
        Me.OlvDestArtist.ImageAspectName = clsAppSettingsF5.LanguagePack.Item(44216)
        Me.OlvDestArtist.IsEditable = False
        Me.OlvDestArtist.Text = clsAppSettingsF5.LanguagePack.Item(44216)
        Me.OlvDestArtist.Width = 240
        '
        'OlvDestAlbum
        '
        Me.OlvDestAlbum.AspectName = clsAppSettingsF5.LanguagePack.Item(45132)
        Me.OlvDestAlbum.ImageAspectName = clsAppSettingsF5.LanguagePack.Item(44232)
        Me.OlvDestAlbum.IsEditable = False
        Me.OlvDestAlbum.Text = clsAppSettingsF5.LanguagePack.Item(44232)
        Me.OlvDestAlbum.Width = 240
        '
        'OlvColumn10
        '
        Me.OlvColumn10.AspectName = clsAppSettingsF5.LanguagePack.Item(44246)
        Me.OlvColumn10.IsEditable = False
        Me.OlvColumn10.Text = clsAppSettingsF5.LanguagePack.Item(44246)
        Me.OlvColumn10.Width = 130
        '
        'OlvColumn11
        '
        Me.OlvColumn11.AspectName = clsAppSettingsF5.LanguagePack.Item(44260)
        Me.OlvColumn11.IsEditable = False
        Me.OlvColumn11.Text = clsAppSettingsF5.LanguagePack.Item(44260)
        '
        'OlvDestRating
        '
        Me.OlvDestRating.AspectName = clsAppSettingsF5.LanguagePack.Item(45154)
        Me.OlvDestRating.IsEditable = False
        Me.OlvDestRating.Text = clsAppSettingsF5.LanguagePack.Item(45154)
        Me.OlvDestRating.Width = 80
        '
        'OlvColumn13
        '
        Me.OlvColumn13.AspectName = clsAppSettingsF5.LanguagePack.Item(45170)
        Me.OlvColumn13.IsEditable = False
        Me.OlvColumn13.Text = clsAppSettingsF5.LanguagePack.Item(45170)
        Me.OlvColumn13.Width = 85
        '
        'OlvColumn14
        '
        Me.OlvColumn14.AspectName = clsAppSettingsF5.LanguagePack.Item(45188)
        Me.OlvColumn14.IsEditable = False
        Me.OlvColumn14.Text = clsAppSettingsF5.LanguagePack.Item(45222)
        Me.OlvColumn14.Width = 95
        '
        'OlvColumn15
        '
        Me.OlvColumn15.AspectName = clsAppSettingsF5.LanguagePack.Item(45248)
        Me.OlvColumn15.IsEditable = False
        Me.OlvColumn15.Text = clsAppSettingsF5.LanguagePack.Item(45248)
        Me.OlvColumn15.Width = 75
        '
        'OlvColumn16
        '
        Me.OlvColumn16.AspectName = clsAppSettingsF5.LanguagePack.Item(45266)
        Me.OlvColumn16.ImageAspectName = clsAppSettingsF5.LanguagePack.Item(45266)
        Me.OlvColumn16.IsEditable = False
        Me.OlvColumn16.Text = clsAppSettingsF5.LanguagePack.Item(45288)
        Me.OlvColumn16.Width = 120
        '
        'OlvColumn17
        '
        Me.OlvColumn17.AspectName = clsAppSettingsF5.LanguagePack.Item(45312)
        Me.OlvColumn17.IsEditable = False
        Me.OlvColumn17.Text = clsAppSettingsF5.LanguagePack.Item(45312)
        Me.OlvColumn17.Width = 78
        '
        'OlvColumn18
        '
        Me.OlvColumn18.AspectName = clsAppSettingsF5.LanguagePack.Item(45332)
        Me.OlvColumn18.CheckBoxes = True
        Me.OlvColumn18.IsEditable = False
        Me.OlvColumn18.Text = clsAppSettingsF5.LanguagePack.Item(45362)
        Me.OlvColumn18.Width = 100
        '
        'OlvColumn19
        '
        Me.OlvColumn19.AspectName = clsAppSettingsF5.LanguagePack.Item(45388)
        Me.OlvColumn19.IsEditable = False
        Me.OlvColumn19.Text = clsAppSettingsF5.LanguagePack.Item(45414)
        Me.OlvColumn19.Width = 80
        '
        'OlvColumn20
        '
        Me.OlvColumn20.AspectName = clsAppSettingsF5.LanguagePack.Item(45436)
        Me.OlvColumn20.IsEditable = False
        Me.OlvColumn20.Text = clsAppSettingsF5.LanguagePack.Item(45470)
        Me.OlvColumn20.Width = 80
        '
        'OlvColumn21
        '
        Me.OlvColumn21.AspectName = clsAppSettingsF5.LanguagePack.Item(45498)
        Me.OlvColumn21.IsEditable = False
        Me.OlvColumn21.Text = clsAppSettingsF5.LanguagePack.Item(45522)
        Me.OlvColumn21.Width = 100
        '
        'OlvColumn24
        '
        Me.OlvColumn24.AspectName = clsAppSettingsF5.LanguagePack.Item(45548)
        Me.OlvColumn24.IsEditable = False
        Me.OlvColumn24.Text = clsAppSettingsF5.LanguagePack.Item(45580)
        Me.OlvColumn24.Width = 100
        '
        'OlvColumn25
        '
        Me.OlvColumn25.AspectName = clsAppSettingsF5.LanguagePack.Item(45604)
        Me.OlvColumn25.IsEditable = False
        Me.OlvColumn25.Text = clsAppSettingsF5.LanguagePack.Item(45626)
        Me.OlvColumn25.Width = 140
        '
        'OlvColumn26
        '
        Me.OlvColumn26.AspectName = clsAppSettingsF5.LanguagePack.Item(45650)
        Me.OlvColumn26.IsEditable = False
        Me.OlvColumn26.Text = clsAppSettingsF5.LanguagePack.Item(45650)
        Me.OlvColumn26.Width = 74
        '
        'OlvColumn27
        '
        Me.OlvColumn27.AspectName = clsAppSettingsF5.LanguagePack.Item(45666)
        Me.OlvColumn27.IsEditable = False
        Me.OlvColumn27.Text = clsAppSettingsF5.LanguagePack.Item(45686)
        '
        'OlvColumn28
        '
        Me.OlvColumn28.AspectName = clsAppSettingsF5.LanguagePack.Item(45708)
        Me.OlvColumn28.IsEditable = False
        Me.OlvColumn28.Text = clsAppSettingsF5.LanguagePack.Item(45708)
        '
        'OlvColumn29
        '
        Me.OlvColumn29.AspectName = clsAppSettingsF5.LanguagePack.Item(45716)
        Me.OlvColumn29.IsEditable = False
        Me.OlvColumn29.Text = clsAppSettingsF5.LanguagePack.Item(45716)
        '
        'OlvColumn30
        '
        Me.OlvColumn30.AspectName = clsAppSettingsF5.LanguagePack.Item(45728)
        Me.OlvColumn30.IsEditable = False
        Me.OlvColumn30.Text = clsAppSettingsF5.LanguagePack.Item(45748)
        '
        'OlvColumn31
        '
        Me.OlvColumn31.AspectName = clsAppSettingsF5.LanguagePack.Item(45760)
        Me.OlvColumn31.IsEditable = False
        Me.OlvColumn31.Text = ""
        Me.OlvColumn31.Width = 1
        '
        'lblDestQuality
        '
        Me.lblDestQuality.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDestQuality.Enabled = False
        Me.lblDestQuality.Font = New System.Drawing.Font(clsAppSettingsF5.LanguagePack.Item(1238), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestQuality.Location = New System.Drawing.Point(205, 40)
        Me.lblDestQuality.Name = clsAppSettingsF5.LanguagePack.Item(51176)
        Me.lblDestQuality.Size = New System.Drawing.Size(87, 16)
        Me.lblDestQuality.TabIndex = 38
        Me.lblDestQuality.Text = clsAppSettingsF5.LanguagePack.Item(47978)
        Me.lblDestQuality.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboDestConversion
        '
        Me.cboDestConversion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboDestConversion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDestConversion.FormattingEnabled = True
        Me.cboDestConversion.Location = New System.Drawing.Point(298, 14)
        Me.cboDestConversion.Name = clsAppSettingsF5.LanguagePack.Item(51208)
        Me.cboDestConversion.Size = New System.Drawing.Size(236, 21)
        Me.cboDestConversion.TabIndex = 31
        '
        'lblDestConversion
        '
        Me.lblDestConversion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDestConversion.Enabled = False
        Me.lblDestConversion.Font = New System.Drawing.Font(clsAppSettingsF5.LanguagePack.Item(1238), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestConversion.Location = New System.Drawing.Point(205, 15)
        Me.lblDestConversion.Name = clsAppSettingsF5.LanguagePack.Item(51246)
        Me.lblDestConversion.Size = New System.Drawing.Size(87, 16)
        Me.lblDestConversion.TabIndex = 25
        Me.lblDestConversion.Text = clsAppSettingsF5.LanguagePack.Item(47914)
        Me.lblDestConversion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDestWriteMode
        '
        Me.lblDestWriteMode.BackColor = System.Drawing.SystemColors.Window
        Me.lblDestWriteMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDestWriteMode.Enabled = False
        Me.lblDestWriteMode.Font = New System.Drawing.Font(clsAppSettingsF5.LanguagePack.Item(1238), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestWriteMode.Location = New System.Drawing.Point(318, 196)
        Me.lblDestWriteMode.Name = clsAppSettingsF5.LanguagePack.Item(51284)
        Me.lblDestWriteMode.Size = New System.Drawing.Size(153, 21)
        Me.lblDestWriteMode.TabIndex = 67
        Me.lblDestWriteMode.Text = clsAppSettingsF5.LanguagePack.Item(28602)
        Me.lblDestWriteMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDestWriteMode.Visible = False
        '
        'lblDestDeviceMode
        '
        Me.lblDestDeviceMode.Font = New System.Drawing.Font(clsAppSettingsF5.LanguagePack.Item(1238), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestDeviceMode.Location = New System.Drawing.Point(225, 196)
        Me.lblDestDeviceMode.Name = clsAppSettingsF5.LanguagePack.Item(51320)
        Me.lblDestDeviceMode.Size = New System.Drawing.Size(70, 16)
        Me.lblDestDeviceMode.TabIndex = 65
        Me.lblDestDeviceMode.Text = clsAppSettingsF5.LanguagePack.Item(51358)
        Me.lblDestDeviceMode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDestDeviceMode.Visible = False
        '
        'butClearDestSearch
        '
        Me.butClearDestSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butClearDestSearch.Enabled = False
        Me.butClearDestSearch.Image = My.Resources.Resources.search_clear_normalB
        Me.butClearDestSearch.Location = New System.Drawing.Point(516, 66)
        Me.butClearDestSearch.Name = clsAppSettingsF5.LanguagePack.Item(51370)
        Me.butClearDestSearch.Size = New System.Drawing.Size(16, 17)
        Me.butClearDestSearch.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.butClearDestSearch.TabIndex = 20
        Me.butClearDestSearch.TabStop = False
        '
        'lblDestDevice
        '
        Me.lblDestDevice.Font = New System.Drawing.Font(clsAppSettingsF5.LanguagePack.Item(1238), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestDevice.Location = New System.Drawing.Point(2, 16)
        Me.lblDestDevice.Name = clsAppSettingsF5.LanguagePack.Item(51410)
        Me.lblDestDevice.Size = New System.Drawing.Size(65, 18)
        Me.lblDestDevice.TabIndex = 11
        Me.lblDestDevice.Text = clsAppSettingsF5.LanguagePack.Item(45000)
        Me.lblDestDevice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDestPlaylist
        '
        Me.lblDestPlaylist.Font = New System.Drawing.Font(clsAppSettingsF5.LanguagePack.Item(1238), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestPlaylist.Location = New System.Drawing.Point(2, 41)
        Me.lblDestPlaylist.Name = clsAppSettingsF5.LanguagePack.Item(51440)
        Me.lblDestPlaylist.Size = New System.Drawing.Size(63, 18)
        Me.lblDestPlaylist.TabIndex = 27
        Me.lblDestPlaylist.Text = clsAppSettingsF5.LanguagePack.Item(44872)
        Me.lblDestPlaylist.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDestSearch
        '
        Me.lblDestSearch.Font = New System.Drawing.Font(clsAppSettingsF5.LanguagePack.Item(1238), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestSearch.Location = New System.Drawing.Point(2, 65)
        Me.lblDestSearch.Name = clsAppSettingsF5.LanguagePack.Item(51474)
        Me.lblDestSearch.Size = New System.Drawing.Size(59, 18)
        Me.lblDestSearch.TabIndex = 44
        Me.lblDestSearch.Text = clsAppSettingsF5.LanguagePack.Item(44910)
        Me.lblDestSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDestSearch
        '
        Me.txtDestSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDestSearch.Location = New System.Drawing.Point(74, 64)
        Me.txtDestSearch.Name = clsAppSettingsF5.LanguagePack.Item(51504)
        Me.txtDestSearch.Size = New System.Drawing.Size(460, 21)
        Me.txtDestSearch.TabIndex = 50
        '
        'cboDestEncQuality
        '
        Me.cboDestEncQuality.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboDestEncQuality.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDestEncQuality.FormattingEnabled = True
        Me.cboDestEncQuality.Items.AddRange(New Object() {clsAppSettingsF5.LanguagePack.Item(17770), clsAppSettingsF5.LanguagePack.Item(17782), clsAppSettingsF5.LanguagePack.Item(17798)})
        Me.cboDestEncQuality.Location = New System.Drawing.Point(298, 39)
        Me.cboDestEncQuality.Name = clsAppSettingsF5.LanguagePack.Item(51534)
        Me.cboDestEncQuality.Size = New System.Drawing.Size(236, 21)
        Me.cboDestEncQuality.TabIndex = 46
        '
        'ShellControlConnector2
        '
        Me.ShellControlConnector2.Enabled = True
        '
        'tmrCheckNewVersion
        '
        Me.tmrCheckNewVersion.Interval = 1000
        '
        'RatingRenderer
        '
        Me.RatingRenderer.MaxNumberImages = 6
        '
        'tmrButtons
        '
        Me.tmrButtons.Interval = 1000
        '
        'tmrResetStatusBar
        '
        Me.tmrResetStatusBar.Interval = 10000
        '
        'tmrResetCDactivity
        '
        Me.tmrResetCDactivity.Interval = 2000
        '
        'tmrCheckDataUsage
        '
        Me.tmrCheckDataUsage.Interval = 2000
        '
        'frmStart
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1046, 654)
        Me.Controls.Add(Me.splitContainer1)
        Me.Controls.Add(Me.sBar)
        Me.Controls.Add(Me.MenuTop)
        Me.Font = New System.Drawing.Font(clsAppSettingsF5.LanguagePack.Item(1238), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject(clsAppSettingsF5.LanguagePack.Item(636)), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuTop
        Me.MinimumSize = New System.Drawing.Size(1000, 600)
        Me.Name = clsAppSettingsF5.LanguagePack.Item(51572)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = clsAppSettingsF5.LanguagePack.Item(1334)
        Me.MenuTop.ResumeLayout(False)
        Me.MenuTop.PerformLayout()
        Me.mnuPopUp.ResumeLayout(False)
        Me.TabSrc.ResumeLayout(False)
        Me.TabSrcExplorer.ResumeLayout(False)
        Me.splitSrcExplorer.Panel1.ResumeLayout(False)
        Me.splitSrcExplorer.Panel2.ResumeLayout(False)
        CType(Me.splitSrcExplorer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitSrcExplorer.ResumeLayout(False)
        CType(Me.ShellSrcExplorerFolders, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.shellSrcExplorerFiles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextSrcExplorerFiles.ResumeLayout(False)
        Me.TabSrciTunes.ResumeLayout(False)
        Me.TabSrciTunes.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.olvSrciTunes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabSrcDevice.ResumeLayout(False)
        Me.TabSrcDevice.PerformLayout()
        CType(Me.ButClearSearch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.olvSongs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabSrcRipCD.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.picSrcRipCd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.olvSrcRipCD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuPopUpRipCd.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.FRconversion.ResumeLayout(False)
        Me.FRconversion.PerformLayout()
        Me.sBar.ResumeLayout(False)
        Me.sBar.PerformLayout()
        Me.splitContainer1.Panel1.ResumeLayout(False)
        Me.splitContainer1.Panel2.ResumeLayout(False)
        CType(Me.splitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitContainer1.ResumeLayout(False)
        Me.TabDest.ResumeLayout(False)
        Me.TabDestPC.ResumeLayout(False)
        Me.TabDestPC.PerformLayout()
        CType(Me.ShellHistoryToolStrip2DestPC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ShellHistoryToolStrip2DestPC.ResumeLayout(False)
        Me.ShellHistoryToolStrip2DestPC.PerformLayout()
        Me.SplitDestPC.Panel1.ResumeLayout(False)
        Me.SplitDestPC.Panel2.ResumeLayout(False)
        CType(Me.SplitDestPC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitDestPC.ResumeLayout(False)
        CType(Me.shellTreeView1DestPC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.shellListView1DestPC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabDestiTunes.ResumeLayout(False)
        Me.TabDestiTunes.PerformLayout()
        CType(Me.olvSongsiTunesTracks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.butClearDestiTunesSearch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSelectiTle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabDestDevice.ResumeLayout(False)
        Me.TabDestDevice.PerformLayout()
        CType(Me.olvDestSongs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.butClearDestSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
