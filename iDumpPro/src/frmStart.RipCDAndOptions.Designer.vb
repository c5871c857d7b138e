Partial Class frmStart
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStart))
		Me.txtRipCDYear.Location = New System.Drawing.Point(67, 133)
        Me.txtRipCDYear.Name = "txtRipCDYear"
        Me.txtRipCDYear.Size = New System.Drawing.Size(199, 21)
        Me.txtRipCDYear.TabIndex = 62
		Me.txtRipCDArtist.Location = New System.Drawing.Point(67, 52)
        Me.txtRipCDArtist.Name = "txtRipCDArtist"
        Me.txtRipCDArtist.Size = New System.Drawing.Size(199, 21)
        Me.txtRipCDArtist.TabIndex = 40
		Me.txtRipCDGenre.Location = New System.Drawing.Point(67, 106)
        Me.txtRipCDGenre.Name = "txtRipCDGenre"
        Me.txtRipCDGenre.Size = New System.Drawing.Size(199, 21)
        Me.txtRipCDGenre.TabIndex = 60
		Me.txtRipCDAlbum.Location = New System.Drawing.Point(67, 79)
        Me.txtRipCDAlbum.Name = "txtRipCDAlbum"
        Me.txtRipCDAlbum.Size = New System.Drawing.Size(199, 21)
        Me.txtRipCDAlbum.TabIndex = 57
		Me.olvSrcRipCD.AllColumns.Add(Me.olvSrcRipCDCheck)
		Me.olvSrcRipCD.AllColumns.Add(Me.olvSrcRipCDGetXTN)
		Me.olvSrcRipCD.AllColumns.Add(Me.olvSrcRipCDTitle)
		Me.olvSrcRipCD.AllColumns.Add(Me.olvSrcRipCDDuration)
		Me.olvSrcRipCD.AllColumns.Add(Me.olvSrcRipCDIndex)
        Me.olvSrcRipCD.AlternateRowBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.olvSrcRipCD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.olvSrcRipCD.BackColor = System.Drawing.Color.White
        Me.olvSrcRipCD.CheckBoxes = true
        Me.olvSrcRipCD.CheckedAspectName = "Checked"
        Me.olvSrcRipCD.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.olvSrcRipCDCheck, Me.olvSrcRipCDGetXTN, Me.olvSrcRipCDTitle, Me.olvSrcRipCDDuration, Me.olvSrcRipCDIndex})
        Me.olvSrcRipCD.ContextMenuStrip = Me.mnuPopUpRipCd
        Me.olvSrcRipCD.DataSource = Nothing
        Me.olvSrcRipCD.EmptyListMsg = "No Audio Tracks found !"
        Me.olvSrcRipCD.EmptyListMsgFont = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Bold)
        Me.olvSrcRipCD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.olvSrcRipCD.FullRowSelect = true
        Me.olvSrcRipCD.HideSelection = false
        Me.olvSrcRipCD.LargeImageList = Me.iml16x16
        Me.olvSrcRipCD.Location = New System.Drawing.Point(5, 243)
        Me.olvSrcRipCD.Name = "olvSrcRipCD"
        Me.olvSrcRipCD.OwnerDraw = true
        Me.olvSrcRipCD.SelectedColumnTint = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.olvSrcRipCD.ShowGroups = false
        Me.olvSrcRipCD.ShowImagesOnSubItems = true
        Me.olvSrcRipCD.Size = New System.Drawing.Size(471, 335)
        Me.olvSrcRipCD.SmallImageList = Me.iml16x16
        Me.olvSrcRipCD.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.olvSrcRipCD.TabIndex = 68
        Me.olvSrcRipCD.TintSortColumn = true
        Me.olvSrcRipCD.UseAlternatingBackColors = true
        Me.olvSrcRipCD.UseCompatibleStateImageBehavior = false
        Me.olvSrcRipCD.UseFilterIndicator = true
        Me.olvSrcRipCD.UseFiltering = true
        Me.olvSrcRipCD.View = System.Windows.Forms.View.Details
        Me.olvSrcRipCD.VirtualMode = true
		Me.olvSrcRipCDCheck.AspectName = "Checked"
		Me.olvSrcRipCDCheck.Text = ""
        Me.olvSrcRipCDCheck.Width = 20
		Me.olvSrcRipCDGetXTN.AspectName = "MP3"
        Me.olvSrcRipCDGetXTN.IsEditable = false
		Me.olvSrcRipCDGetXTN.Text = ""
        Me.olvSrcRipCDGetXTN.Width = 20
		Me.olvSrcRipCDTitle.AspectName = "Title"
		Me.olvSrcRipCDTitle.ImageAspectName = "Title"
        Me.olvSrcRipCDTitle.IsEditable = false
		Me.olvSrcRipCDTitle.Text = "Titel"
        Me.olvSrcRipCDTitle.Width = 297
		Me.olvSrcRipCDDuration.AspectName = "Duration"
		Me.olvSrcRipCDDuration.Text = "Duration"
        Me.olvSrcRipCDDuration.Width = 80
		Me.olvSrcRipCDIndex.AspectName = "Index"
		Me.olvSrcRipCDIndex.Text = "Index"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.Location = New System.Drawing.Point(2, 7)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(293, 20)
        Me.Label8.TabIndex = 6
		Me.Label8.Text = "Kopieren des Original Tonstandes von der CD"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdSrcRipCDStart
        '
        Me.cmdSrcRipCDStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdSrcRipCDStart.Location = New System.Drawing.Point(314, 5)
        Me.cmdSrcRipCDStart.Name = "cmdSrcRipCDStart"
        Me.cmdSrcRipCDStart.Size = New System.Drawing.Size(164, 25)
        Me.cmdSrcRipCDStart.TabIndex = 18
		Me.cmdSrcRipCDStart.Text = "Start Rippen der Audio CD"
        Me.cmdSrcRipCDStart.UseVisualStyleBackColor = true
        '
        'mnuPopUpRipCd
        '
        Me.mnuPopUpRipCd.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem12, Me.ToolStripMenuItem13, Me.ToolStripSeparator3, Me.ToolStripMenuItem14, Me.ToolStripMenuItem15})
		Me.mnuPopUpRipCd.Name = "ContextMenuStrip1"
        Me.mnuPopUpRipCd.Size = New System.Drawing.Size(138, 98)
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(137, 22)
        Me.ToolStripMenuItem12.Text = "Select All"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(137, 22)
        Me.ToolStripMenuItem13.Text = "Unselect All"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(134, 6)
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(137, 22)
        Me.ToolStripMenuItem14.Text = "Verschieben"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(137, 22)
        Me.ToolStripMenuItem15.Text = "Kopieren"
        '
        'shellControlDestExplorer
        '
        Me.shellControlDestExplorer.Enabled = true
        '
        'Frame2
        '
        Me.Frame2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame2.Controls.Add(Me.unOpt2)
        Me.Frame2.Controls.Add(Me.unOpt1)
        Me.Frame2.Controls.Add(Me.optUnattended)
        Me.Frame2.Controls.Add(Me.lblUnattendedDescription)
        Me.Frame2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.Location = New System.Drawing.Point(6, 408)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(530, 171)
        Me.Frame2.TabIndex = 87
		Me.Frame2.TabStop = false
		Me.Frame2.Text = "Unattended Mode Options:"
        '
        'unOpt2
        '
        Me.unOpt2.AutoSize = true
		Me.unOpt2.Location = New System.Drawing.Point(39, 76)
        Me.unOpt2.Name = "unOpt2"
        Me.unOpt2.Size = New System.Drawing.Size(332, 17)
        Me.unOpt2.TabIndex = 22
		Me.unOpt2.Text = "Copy all new Songs on Database Refresh (All in No iDump Folder)"
        Me.unOpt2.UseVisualStyleBackColor = true
        '
        'unOpt1
        '
        Me.unOpt1.AutoSize = true
        Me.unOpt1.Checked = true
		Me.unOpt1.Location = New System.Drawing.Point(39, 53)
        Me.unOpt1.Name = "unOpt1"
        Me.unOpt1.Size = New System.Drawing.Size(282, 17)
        Me.unOpt1.TabIndex = 89
        Me.unOpt1.TabStop = true
		Me.unOpt1.Text = "Copy Copy Playlist in Remember List on Database Refresh"
        Me.unOpt1.UseVisualStyleBackColor = true
        '
        'optUnattended
        '
        Me.optUnattended.AutoSize = true
        Me.optUnattended.Checked = true
        Me.optUnattended.CheckState = System.Windows.Forms.CheckState.Checked
		Me.optUnattended.Location = New System.Drawing.Point(24, 30)
        Me.optUnattended.Name = "optUnattended"
        Me.optUnattended.Size = New System.Drawing.Size(143, 17)
        Me.optUnattended.TabIndex = 88
		Me.optUnattended.Text = "Enable Unattended Mode"
        Me.optUnattended.UseVisualStyleBackColor = true
        '
        'lblUnattendedDescription
        '
        Me.lblUnattendedDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUnattendedDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblUnattendedDescription.Location = New System.Drawing.Point(16, 114)
        Me.lblUnattendedDescription.Name = "lblUnattendedDescription"
        Me.lblUnattendedDescription.Size = New System.Drawing.Size(512, 41)
        Me.lblUnattendedDescription.TabIndex = 90
		Me.lblUnattendedDescription.Text = "Description: If Unattended Mode is enabled the program automatically looks if the" & _
    " last Playlist(s) which have been chosen and copied were connected with an iPod," & _
    " and copies the Music of the Playlist(s) automaticly onto the connected iPod."
        '
        'Frame1
        '
        Me.Frame1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame1.Controls.Add(Me.cboAudioFormat)
        Me.Frame1.Controls.Add(Me.chkCreateXML)
        Me.Frame1.Controls.Add(Me.cmdBrowse)
        Me.Frame1.Controls.Add(Me.lblAudioConversionType)
        Me.Frame1.Controls.Add(Me.lblAudioEncodeMode)
        Me.Frame1.Controls.Add(Me.lblAudioQuality)
        Me.Frame1.Controls.Add(Me.cboQuality)
        Me.Frame1.Controls.Add(Me.cboEncodeMode)
        Me.Frame1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.Location = New System.Drawing.Point(6, 338)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(530, 64)
        Me.Frame1.TabIndex = 79
		Me.Frame1.TabStop = false
		Me.Frame1.Text = "Audio Conversion (All Audio Files will be converted to this Format)"
        '
        'cboAudioFormat
        '
        Me.cboAudioFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAudioFormat.FormattingEnabled = true
		Me.cboAudioFormat.Location = New System.Drawing.Point(89, 27)
        Me.cboAudioFormat.Name = "cboAudioFormat"
        Me.cboAudioFormat.Size = New System.Drawing.Size(213, 21)
        Me.cboAudioFormat.TabIndex = 81
        '
        'chkCreateXML
        '
        Me.chkCreateXML.AutoSize = true
		Me.chkCreateXML.Location = New System.Drawing.Point(38, 54)
        Me.chkCreateXML.Name = "chkCreateXML"
        Me.chkCreateXML.Size = New System.Drawing.Size(217, 17)
        Me.chkCreateXML.TabIndex = 84
		Me.chkCreateXML.Text = "Create N-Tune Lib. File snips (Stream Data) "
        Me.chkCreateXML.UseVisualStyleBackColor = true
        Me.chkCreateXML.Visible = false
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdBrowse.Location = New System.Drawing.Point(826, 187)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(107, 23)
        Me.cmdBrowse.TabIndex = 91
		Me.cmdBrowse.Text = "Durchsuchen..."
        Me.cmdBrowse.UseVisualStyleBackColor = true
        '
        'lblAudioConversionType
        '
        Me.lblAudioConversionType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAudioConversionType.Location = New System.Drawing.Point(13, 27)
        Me.lblAudioConversionType.Name = "lblAudioConversionType"
        Me.lblAudioConversionType.Size = New System.Drawing.Size(93, 20)
        Me.lblAudioConversionType.TabIndex = 80
		Me.lblAudioConversionType.Text = "Conversion Type"
        Me.lblAudioConversionType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAudioEncodeMode
        '
        Me.lblAudioEncodeMode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAudioEncodeMode.Location = New System.Drawing.Point(278, 27)
        Me.lblAudioEncodeMode.Name = "lblAudioEncodeMode"
        Me.lblAudioEncodeMode.Size = New System.Drawing.Size(84, 20)
        Me.lblAudioEncodeMode.TabIndex = 83
		Me.lblAudioEncodeMode.Text = "Encode Mode"
        Me.lblAudioEncodeMode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAudioQuality
        '
        Me.lblAudioQuality.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAudioQuality.Location = New System.Drawing.Point(273, 27)
        Me.lblAudioQuality.Name = "lblAudioQuality"
        Me.lblAudioQuality.Size = New System.Drawing.Size(89, 20)
        Me.lblAudioQuality.TabIndex = 82
		Me.lblAudioQuality.Text = "Encode Mode"
        Me.lblAudioQuality.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAudioQuality.Visible = false
        '
        'cboQuality
        '
        Me.cboQuality.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQuality.FormattingEnabled = true
		Me.cboQuality.Location = New System.Drawing.Point(374, 27)
        Me.cboQuality.Name = "cboQuality"
        Me.cboQuality.Size = New System.Drawing.Size(129, 21)
        Me.cboQuality.TabIndex = 85
        Me.cboQuality.Visible = false
        '
        'cboEncodeMode
        '
        Me.cboEncodeMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEncodeMode.FormattingEnabled = true
		Me.cboEncodeMode.Location = New System.Drawing.Point(374, 27)
        Me.cboEncodeMode.Name = "cboEncodeMode"
        Me.cboEncodeMode.Size = New System.Drawing.Size(108, 21)
        Me.cboEncodeMode.TabIndex = 86
        '
        'lblYear
        '
        Me.lblYear.AutoSize = true
        Me.lblYear.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblYear.Location = New System.Drawing.Point(349, 88)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(117, 13)
        Me.lblYear.TabIndex = 78
		Me.lblYear.Text = "Year (Cap.= File Name)"
        '
        'lblTrackNbr
        '
        Me.lblTrackNbr.AutoSize = true
        Me.lblTrackNbr.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTrackNbr.Location = New System.Drawing.Point(348, 61)
        Me.lblTrackNbr.Name = "lblTrackNbr"
        Me.lblTrackNbr.Size = New System.Drawing.Size(134, 13)
        Me.lblTrackNbr.TabIndex = 75
		Me.lblTrackNbr.Text = "Track Nr. (Cap & No Tag)"
        '
        'lblGenre
        '
        Me.lblGenre.AutoSize = true
        Me.lblGenre.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblGenre.Location = New System.Drawing.Point(181, 88)
        Me.lblGenre.Name = "lblGenre"
        Me.lblGenre.Size = New System.Drawing.Size(133, 13)
        Me.lblGenre.TabIndex = 77
		Me.lblGenre.Text = "Genre (always Autom.Tag)"
        '
        'FRconversion
        '
        Me.FRconversion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FRconversion.Controls.Add(Me.txtOutPutFormat)
        Me.FRconversion.Controls.Add(Me.lblOutputFormatFile)
        Me.FRconversion.Controls.Add(Me.lblYear)
        Me.FRconversion.Controls.Add(Me.lblOutputPreView)
        Me.FRconversion.Controls.Add(Me.lblTrackNbr)
        Me.FRconversion.Controls.Add(Me.lblTitle)
        Me.FRconversion.Controls.Add(Me.lblGenre)
        Me.FRconversion.Controls.Add(Me.lblArtist)
        Me.FRconversion.Controls.Add(Me.lblAlbum)
		Me.FRconversion.Location = New System.Drawing.Point(6, 209)
        Me.FRconversion.Name = "FRconversion"
        Me.FRconversion.Size = New System.Drawing.Size(530, 123)
        Me.FRconversion.TabIndex = 70
		Me.FRconversion.TabStop = false
        Me.FRconversion.Text = "Audio Filename Format (Permissible for automated Conversion and Audio File Synch" & _
    "ronisations)"
        '
        'txtOutPutFormat
        '
        Me.txtOutPutFormat.FormattingEnabled = true
        Me.txtOutPutFormat.Items.AddRange(New Object() {"%XXX", "%XXX%A", "%XXX%A%B", "%XXX%A%B%T", "%XXX%A%B%T%N", "%XXX%A%B%N", "%XXX%N%A%T", "(%G) %XXX - %A - %T", "(Edit manually) ..."})
		Me.txtOutPutFormat.Location = New System.Drawing.Point(135, 26)
        Me.txtOutPutFormat.Name = "txtOutPutFormat"
        Me.txtOutPutFormat.Size = New System.Drawing.Size(368, 21)
        Me.txtOutPutFormat.TabIndex = 72
		Me.txtOutPutFormat.Text = "%XXX"
        '
        'lblOutputFormatFile
        '
        Me.lblOutputFormatFile.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblOutputFormatFile.Location = New System.Drawing.Point(17, 28)
        Me.lblOutputFormatFile.Name = "lblOutputFormatFile"
        Me.lblOutputFormatFile.Size = New System.Drawing.Size(139, 20)
        Me.lblOutputFormatFile.TabIndex = 71
		Me.lblOutputFormatFile.Text = "Audio Preview (%XXX=Titel)"
        '
        'lblOutputPreView
        '
        Me.lblOutputPreView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOutputPreView.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblOutputPreView.Location = New System.Drawing.Point(6, 14)
        Me.lblOutputPreView.Name = "lblOutputPreView"
        Me.lblOutputPreView.Size = New System.Drawing.Size(53, 27)
        Me.lblOutputPreView.TabIndex = 69
		Me.lblOutputPreView.Text = "Explorer Font Preview"
        Me.lblOutputPreView.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblOutputPreView.Visible = false
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = true
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitle.Location = New System.Drawing.Point(21, 61)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(114, 13)
        Me.lblTitle.TabIndex = 73
		Me.lblTitle.Text = "Title (Cap if No Tag Info)"
        '
        'lblArtist
        '
        Me.lblArtist.AutoSize = true
        Me.lblArtist.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblArtist.Location = New System.Drawing.Point(21, 88)
        Me.lblArtist.Name = "lblArtist"
        Me.lblArtist.Size = New System.Drawing.Size(133, 13)
        Me.lblArtist.TabIndex = 76
		Me.lblArtist.Text = "Artist (Cap if No Tag Info)"
        '
        'lblAlbum
        '
        Me.lblAlbum.AutoSize = true
        Me.lblAlbum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAlbum.Location = New System.Drawing.Point(181, 61)
        Me.lblAlbum.Name = "lblAlbum"
        Me.lblAlbum.Size = New System.Drawing.Size(135, 13)
        Me.lblAlbum.TabIndex = 74
		Me.lblAlbum.Text = "Album (Cap. if No Tag Info)"
        '
        'txtBrowsePath
        '
        Me.txtBrowsePath.Location = New System.Drawing.Point(1041, 26)
        Me.txtBrowsePath.Name = "txtBrowsePath"
        Me.txtBrowsePath.Size = New System.Drawing.Size(125, 21)
        Me.txtBrowsePath.TabIndex = 58
		Me.txtBrowsePath.Text = "......"
        Me.txtBrowsePath.Visible = false
        '
        'lblOutputFolder
        '
        Me.lblOutputFolder.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutputFolder.Location = New System.Drawing.Point(1038, 8)
        Me.lblOutputFolder.Name = "lblOutputFolder"
        Me.lblOutputFolder.Size = New System.Drawing.Size(313, 20)
        Me.lblOutputFolder.TabIndex = 51
		Me.lblOutputFolder.Text = "Output Path (Non iPod Playback):"
        Me.lblOutputFolder.Visible = false
        '
        'cmdDefault
        '
        Me.cmdDefault.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDefault.Location = New System.Drawing.Point(302, 3)
        Me.cmdDefault.Name = "cmdDefault"
        Me.cmdDefault.Size = New System.Drawing.Size(40, 23)
        Me.cmdDefault.TabIndex = 15
		Me.cmdDefault.Text = "Dflt"
        Me.cmdDefault.UseVisualStyleBackColor = true
        Me.cmdDefault.Visible = false
        '
        'sBar
        '
        Me.sBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sBarStatus2, Me.sBarSongs2, Me.sBarSelected2, Me.sBarProgress2})
        Me.sBar.Location = New System.Drawing.Point(0, 632)
        Me.sBar.Name = "sBar"
        Me.sBar.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.sBar.Size = New System.Drawing.Size(1046, 22)
        Me.sBar.TabIndex = 3
		Me.sBar.Text = "..."
        '
        'sBarStatus2
        '
        Me.sBarStatus2.ForeColor = System.Drawing.Color.Black
        Me.sBarStatus2.Name = "sBarStatus2"
        Me.sBarStatus2.Size = New System.Drawing.Size(1029, 17)
        Me.sBarStatus2.Spring = true
		Me.sBarStatus2.Text = " "
        Me.sBarStatus2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sBarSongs2
        '
        Me.sBarSongs2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.sBarSongs2.ForeColor = System.Drawing.Color.Black
        Me.sBarSongs2.Name = "sBarSongs2"
        Me.sBarSongs2.Size = New System.Drawing.Size(55, 19)
        Me.sBarSongs2.Text = "0 Songs"
        Me.sBarSongs2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sBarSongs2.Visible = false
        '
        'sBarSelected2
        '
        Me.sBarSelected2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.sBarSelected2.ForeColor = System.Drawing.Color.Black
        Me.sBarSelected2.Name = "sBarSelected2"
        Me.sBarSelected2.Size = New System.Drawing.Size(67, 19)
		Me.sBarSelected2.Text = "0 Selected"
        Me.sBarSelected2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sBarSelected2.Visible = false
        '
        'sBarProgress2
        '
        Me.sBarProgress2.Name = "sBarProgress2"
        Me.sBarProgress2.Size = New System.Drawing.Size(100, 18)
        Me.sBarProgress2.Visible = false
        '
        'sBarStatus
        '
        Me.sBarStatus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.sBarStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sBarStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.sBarStatus.Name = "sBarStatus"
        Me.sBarStatus.Size = New System.Drawing.Size(490, 17)
        Me.sBarStatus.Spring = true
		Me.sBarStatus.Text = " "
        Me.sBarStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sBarSongs
        '
        Me.sBarSongs.AutoSize = false
        Me.sBarSongs.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.sBarSongs.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sBarSongs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.sBarSongs.Name = "sBarSongs"
        Me.sBarSongs.Size = New System.Drawing.Size(130, 17)
        Me.sBarSongs.Text = "0 Songs"
        Me.sBarSongs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sBarSelected
        '
        Me.sBarSelected.AutoSize = false
        Me.sBarSelected.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.sBarSelected.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.sBarSelected.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sBarSelected.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.sBarSelected.Name = "sBarSelected"
        Me.sBarSelected.Size = New System.Drawing.Size(130, 17)
		Me.sBarSelected.Text = "0 Selected"
        Me.sBarSelected.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sBarProgress
        '
        Me.sBarProgress.Name = "sBarProgress"
        Me.sBarProgress.Size = New System.Drawing.Size(117, 16)
        Me.sBarProgress.Step = 1
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = true
        Me.BackgroundWorker1.WorkerSupportsCancellation = true
        '
        'mnuExit
        '
		Me.mnuExit.Image = My.Resources.Resources.Xion2
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(152, 22)
		Me.mnuExit.Text = "Exit iDumpPro"
        '
        'mnuStartCopy
        '
		Me.mnuStartCopy.Image = My.Resources.Resources.Music1
        Me.mnuStartCopy.Name = "mnuStartCopy"
        Me.mnuStartCopy.Size = New System.Drawing.Size(159, 22)
		Me.mnuStartCopy.Text = "Start Audio Copy"
        '
        'mnuSearchForiPods
        '
		Me.mnuSearchForiPods.Image = My.Resources.Resources.iPod2
        Me.mnuSearchForiPods.Name = "mnuSearchForiPods"
        Me.mnuSearchForiPods.Size = New System.Drawing.Size(159, 22)
		Me.mnuSearchForiPods.Text = "Scan for iPods"
        '
        'mnuEnglish
        '
        Me.mnuEnglish.Checked = true
        Me.mnuEnglish.CheckState = System.Windows.Forms.CheckState.Checked
		Me.mnuEnglish.Image = My.Resources.Resources.flag__gb
        Me.mnuEnglish.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuEnglish.Name = "mnuEnglish"
        Me.mnuEnglish.Size = New System.Drawing.Size(152, 22)
		Me.mnuEnglish.Text = "English"
        '
        'mnuGerman
        '
		Me.mnuGerman.Image = My.Resources.Resources.flag_de
        Me.mnuGerman.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuGerman.Name = "mnuGerman"
        Me.mnuGerman.Size = New System.Drawing.Size(152, 22)
		Me.mnuGerman.Text = "German"
        '
        'mnuSpanish
        '
		Me.mnuSpanish.Image = My.Resources.Resources.Flag_spain
        Me.mnuSpanish.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuSpanish.Name = "mnuSpanish"
        Me.mnuSpanish.Size = New System.Drawing.Size(152, 22)
		Me.mnuSpanish.Text = "Spanish"
        '
        'mnuHelpDoc
        '
        Me.mnuHelpDoc.Image = My.Resources.Resources.Video_Camera
        Me.mnuHelpDoc.Name = "mnuHelpDoc"
        Me.mnuHelpDoc.Size = New System.Drawing.Size(152, 22)
        Me.mnuHelpDoc.Text = "Online Help"
        '
        'mnuSupport
        '
		Me.mnuSupport.Image = My.Resources.Resources.Home
        Me.mnuSupport.Name = "mnuSupport"
        Me.mnuSupport.Size = New System.Drawing.Size(152, 22)
		Me.mnuSupport.Text = "de.Support.net"
        '
        'mnuAbout
        '
        Me.mnuAbout.Image = My.Resources.Resources.Lightning
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(152, 22)
        Me.mnuAbout.Text = "About Program"
        '
        'GoClassicProToolStripMenuItem
        '
        Me.GoClassicProToolStripMenuItem.Image = My.Resources.Resources.Earth
        Me.GoClassicProToolStripMenuItem.Name = "GoClassicProToolStripMenuItem"
        Me.GoClassicProToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
		Me.GoClassicProToolStripMenuItem.Text = "go Classic Pro"
        '
        'tmrListenForDevices
        '
        Me.tmrListenForDevices.Interval = 500
        '
        'splitContainer1
        '
        Me.splitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitContainer1.IsSplitterFixed = true
        Me.splitContainer1.Location = New System.Drawing.Point(0, 24)
        Me.splitContainer1.Name = "splitContainer1"
        '
        'splitContainer1.Panel1
        '
        Me.splitContainer1.Panel1.Controls.Add(Me.TabSrc)
        '
        'splitContainer1.Panel2
        '
        Me.splitContainer1.Panel2.Controls.Add(Me.TabDest)
        Me.splitContainer1.Size = New System.Drawing.Size(1046, 608)
        Me.splitContainer1.SplitterDistance = 492
        Me.splitContainer1.TabIndex = 4
        '
        'TabDest
        '
        Me.TabDest.Controls.Add(Me.TabDestPC)
        Me.TabDest.Controls.Add(Me.TabDestiTunes)
        Me.TabDest.Controls.Add(Me.TabDestDevice)
        Me.TabDest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabDest.Location = New System.Drawing.Point(0, 0)
        Me.TabDest.Name = "TabDest"
        Me.TabDest.SelectedIndex = 0
        Me.TabDest.Size = New System.Drawing.Size(550, 608)
        Me.TabDest.TabIndex = 8
        '
        'TabDestPC
        '
        Me.TabDestPC.Controls.Add(Me.ShellHistoryToolStrip2DestPC)
        Me.TabDestPC.Controls.Add(Me.Frame1)
        Me.TabDestPC.Controls.Add(Me.SplitDestPC)
        Me.TabDestPC.Controls.Add(Me.Frame2)
        Me.TabDestPC.Controls.Add(Me.FRconversion)
        Me.TabDestPC.Controls.Add(Me.cmdDefault)
        Me.TabDestPC.Controls.Add(Me.txtBrowsePath)
        Me.TabDestPC.Controls.Add(Me.lblOutputFolder)
        Me.TabDestPC.Location = New System.Drawing.Point(4, 22)
        Me.TabDestPC.Name = "TabDestPC"
        Me.TabDestPC.Padding = New System.Windows.Forms.Padding(3)
        Me.TabDestPC.Size = New System.Drawing.Size(542, 582)
        Me.TabDestPC.TabIndex = 0
		Me.TabDestPC.Text = "Ablage am PC"
        Me.TabDestPC.UseVisualStyleBackColor = true
        '
        'ShellHistoryToolStrip2DestPC
        '
        Me.ShellHistoryToolStrip2DestPC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ShellHistoryToolStrip2DestPC.AutoSize = false
        Me.ShellHistoryToolStrip2DestPC.BackColor = System.Drawing.SystemColors.Control
        Me.ShellHistoryToolStrip2DestPC.Dock = System.Windows.Forms.DockStyle.None
        Me.ShellHistoryToolStrip2DestPC.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShellHistoryToolStrip2DestPC.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ShellHistoryToolStrip2DestPC.HistoryBackButton.Enabled = false
        Me.ShellHistoryToolStrip2DestPC.HistoryBackButton.Image = CType(resources.GetObject("ShellHistoryToolStrip2DestPC.HistoryBackButton.Image"),System.Drawing.Image)
        Me.ShellHistoryToolStrip2DestPC.HistoryBackButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ShellHistoryToolStrip2DestPC.HistoryBackButton.Name = ""
        Me.ShellHistoryToolStrip2DestPC.HistoryBackButton.Size = New System.Drawing.Size(66, 22)
        Me.ShellHistoryToolStrip2DestPC.HistoryBackButton.Text = "Go back"
        Me.ShellHistoryToolStrip2DestPC.HistoryForwardButton.Enabled = false
        Me.ShellHistoryToolStrip2DestPC.HistoryForwardButton.Image = CType(resources.GetObject("ShellHistoryToolStrip2DestPC.HistoryForwardButton.Image"),System.Drawing.Image)
        Me.ShellHistoryToolStrip2DestPC.HistoryForwardButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ShellHistoryToolStrip2DestPC.HistoryForwardButton.Name = ""
        Me.ShellHistoryToolStrip2DestPC.HistoryForwardButton.Size = New System.Drawing.Size(59, 22)
        Me.ShellHistoryToolStrip2DestPC.HistoryForwardButton.Text = "Forward"
        Me.ShellHistoryToolStrip2DestPC.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butPCNewFolder, Me.ToolStripSeparator1, Me.ShellHistoryToolStrip2DestPC.HistoryBackButton, Me.ShellHistoryToolStrip2DestPC.HistoryForwardButton, Me.LBLToolDestPath})
        Me.ShellHistoryToolStrip2DestPC.Location = New System.Drawing.Point(6, 6)
        Me.ShellHistoryToolStrip2DestPC.Name = "ShellHistoryToolStrip2DestPC"
        Me.ShellHistoryToolStrip2DestPC.ShellControlConnector = Me.shellControlDestExplorer
        Me.ShellHistoryToolStrip2DestPC.Size = New System.Drawing.Size(530, 25)
        Me.ShellHistoryToolStrip2DestPC.TabIndex = 35
		Me.ShellHistoryToolStrip2DestPC.Text = "Navigationsleiste1"
        '
        'butPCNewFolder
        '
        Me.butPCNewFolder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.butPCNewFolder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.butPCNewFolder.Image = CType(resources.GetObject("butPCNewFolder.Image"),System.Drawing.Image)
        Me.butPCNewFolder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butPCNewFolder.Name = "butPCNewFolder"
        Me.butPCNewFolder.Size = New System.Drawing.Size(74, 22)
		Me.butPCNewFolder.Text = "New Folder"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'LBLToolDestPath
        '
        Me.LBLToolDestPath.Name = "LBLToolDestPath"
        Me.LBLToolDestPath.Size = New System.Drawing.Size(23, 22)
        Me.LBLToolDestPath.Text = "......"
        Me.LBLToolDestPath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SplitDestPC
        '
        Me.SplitDestPC.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitDestPC.Location = New System.Drawing.Point(6, 34)
        Me.SplitDestPC.Name = "SplitDestPC"
        '
        'SplitDestPC.Panel1
        '
        Me.SplitDestPC.Panel1.Controls.Add(Me.shellTreeView1DestPC)
        '
        'SplitDestPC.Panel2
        '
        Me.SplitDestPC.Panel2.Controls.Add(Me.shellListView1DestPC)
        Me.SplitDestPC.Panel2Collapsed = true
        Me.SplitDestPC.Size = New System.Drawing.Size(530, 169)
        Me.SplitDestPC.SplitterDistance = 239
        Me.SplitDestPC.TabIndex = 23
		'
		'shellTreeView1DestPC
		'
		Me.shellTreeView1DestPC.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.shellTreeView1DestPC.BackColor = System.Drawing.Color.White
		Me.shellTreeView1DestPC.ChangeDelay = 500
		Me.shellTreeView1DestPC.Font = New System.Drawing.Font("Tahoma", 9!)
		Me.shellTreeView1DestPC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(34,Byte),Integer), CType(CType(34,Byte),Integer), CType(CType(34,Byte),Integer))
		Me.shellTreeView1DestPC.Location = New System.Drawing.Point(0, 0)
		Me.shellTreeView1DestPC.Name = "shellTreeView1DestPC"
		Me.shellTreeView1DestPC.RootedAt = Jam.Shell.ShellFolder.Desktop
		Me.shellTreeView1DestPC.RootedAtFileSystemFolder = ""
		Me.shellTreeView1DestPC.SelectedPath = ""
		Me.shellTreeView1DestPC.ShellControlConnector = Me.shellControlDestExplorer
		Me.shellTreeView1DestPC.ShowColorCompressed = System.Drawing.Color.Empty
		Me.shellTreeView1DestPC.ShowColorEncrypted = System.Drawing.Color.Empty
		Me.shellTreeView1DestPC.ShowErrorMessages = true
		Me.shellTreeView1DestPC.ShowHidden = false
    End Sub

End Class
