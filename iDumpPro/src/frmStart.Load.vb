' Prepares the main window when it first loads. It records registration state, clears leftovers,
' loads saved settings, sets the debug log file on or off, and can show a one-time warning about
' iTunes or the device library unless the user has opted out. It then fills the format, quality
' and encode-mode lists with fixed choices and attaches ObjectListView image renderers and aspect
' getters to the extension and rating columns. After that it loads stored and iTunes library data
' and raises the tab-selection handlers by hand. The gIsLoading and mIsLoading flags stay True for
' the whole sequence and are cleared just before the device timer starts.
Imports BrightIdeasSoftware
Imports iDumpPro.Modules.ModMain
Imports System.IO
Partial Public Class frmStart
    Inherits System.Windows.Forms.Form

    Private Sub frmStart_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The registration result is stored before any other setup runs.
        AppIsRegistered = isRegistered()
        Try
            ' Kill raises an error when the file is absent or locked, and the empty Catch lets
            ' startup go on either way. Path.GetTempPath ends with a directory separator, so the
            ' name is appended directly.
            Kill(Path.GetTempPath & Strings.Left("10013.txt", 5))
        Catch ex As Exception

        End Try
        ' Both loading flags stay True until the last lines of this handler. Any handler that
        ' reads them while the combos, tabs and lists below are set up therefore sees a load in
        ' progress.
        gIsLoading = True
        mIsLoading = True
        ' Randomize seeds VB's Rnd from the system timer, so Rnd sequences differ between runs.
        Randomize()
        ' These two values are fixed here rather than read from settings. With _DebugMode True,
        ' each "If _DebugMode Then DebugLog" guard below passes unless a call in between changes
        ' it.
        _DemoMode = False
        _DebugMode = True
        ' SaveSetting writes under the current user's VB and VBA Program Settings registry key.
        ' This overwrites the value with an empty string on every start.
        SaveSetting(Strings.Left("10013.txt", 5), Strings.Left("19.T9.7DPM03.ZZLX", 10), Strings.Left("20.9ZF9DFX.LX8926CT9LX25", 22), "")
        CleanTemp()
        ' The licence call for iTunesLibraryEditor uses two fixed literals and runs on every load,
        ' before saved settings are read.
        iTunesLibraryEditor.License.Set(Strings.Left("26.SDZ9I", 5), Strings.Left("26.SDZ9IX9L8S62SC1QL7WRNOS36", 27))


        ' Left cuts each literal to the count given, and returns the whole literal when the count
        ' exceeds its length. LTrim$ then drops any leading spaces from the result.
        If _DebugMode Then DebugLog(LTrim$(Strings.Left("36.(//=WB!!!SXO158XRSXWP160T21DNA243VUQ133HS334WPLXX239(36(8", 49)))
        ' LoadSettings runs before the debug menu is read, so mnuDebugOn2.Checked reflects
        ' whatever state LoadSettings applies.
        LoadSettings()
        ' With the menu ticked, any running log is stopped, the log file in My Documents is
        ' deleted, and a new log starts at the same path, so each run begins with a fresh file.
        ' Logging stops before the delete so the file is not held by the logger. Each step sits in
        ' an empty Try, so a locked file or a failed start does not stop the form from loading.
        If mnuDebugOn2.Checked Then
            _DebugOn = True
            Try
                PodLib.DebugLogger.StopLogging()
                File.Delete(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & LTrim$(Strings.Left("30.2200&&U011(", 13)))
            Catch ex As Exception

            End Try
            Try
                PodLib.DebugLogger.StartLogging(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & LTrim$(Strings.Left("30.2200&&U011(", 13)))
                ' This first entry is written only if StartLogging returned without an error,
                ' because a throw skips straight to the Catch.
                DebugLog(LTrim$(Strings.Left("15.VI&&U33ODO363HV228(", 20)))
            Catch ex As Exception

            End Try
        Else
            ' _DebugOn mirrors the menu tick in both branches, and logging is stopped when the
            ' menu is clear.
            _DebugOn = False
            PodLib.DebugLogger.StopLogging()
        End If

        ' _rLanguage gets a fixed literal, not a saved setting.
        _rLanguage = LTrim$(Strings.Left("36.1Z92X&aJ253DIV76GX513(278(8", 10))
        If _DebugMode Then DebugLog(LTrim$(Strings.Left("36.(//=WB!!!VL&&U98L0VO160T215J253DIV76GX513VUQ133HS334WPLXX239(36(8", 18)))
        Dim _iTunesInstalledMSG As String
        ' When the device DLL check passes, control jumps straight to the control setup and no
        ' warning is considered.
        If isMobileDeviceDLLOK() = True Then
            GoTo INITCONTROLS
        Else
            If _DebugMode Then DebugLog(LTrim$(Strings.Left("37.(//=WB!!!SXO158VO66SXL160T219ZIUPDQQPT244(36(8", 38)))
            ' An empty message means no dialog. Each branch below fills the message only while
            ' miTunesInstalledMSG is still False and then sets it True, so with the flag already
            ' set the message stays empty.
            _iTunesInstalledMSG = ""
            'Check for itunes application in Windows 8 and incompatable dllS registry

            If IsiTunesInstalled() = False And miTunesInstalledMSG = False Then
                miTunesInstalledMSG = True
                ' This setting is written False when a warning is prepared and written True at the
                ' end of this handler. It therefore reads False afterwards only if such a load did
                ' not reach its end.
                SaveSetting(Strings.Left("10013.txt", 5), Strings.Left("15.9IXDLDQLS", 10), Strings.Left("18.ZF9DFXPMLQ3LTS", 14), False)
                _iTunesInstalledMSG = Strings.Left("31.&ROS1XROS9LS65SW1S67RW46RO3SW46PSW2H1XOS76RW82SHT27NL903LT27", 32)
            ElseIf isMobileDeviceDLLOK() = False And miTunesInstalledMSG = False Then
                miTunesInstalledMSG = True
                SaveSetting(Strings.Left("10013.txt", 5), Strings.Left("15.9IXDLDQLS", 10), Strings.Left("18.ZF9DFXPMLQ3LTS", 14), False)
                _iTunesInstalledMSG = Strings.Left("31.&ROS1XROS9LS65TL3LVX65SW46PSW2H1XOS76RW82SHT27NL903LT27", 32)
            End If
            ' GetSetting falls back to True when no value was ever saved, so the warning shows by
            ' default. The returned string is converted to Boolean for the test.
            If GetSetting(Strings.Left("10013.txt", 5), LTrim$(Strings.Left("36.!121VO76G253Y228", 17)), LTrim$(Strings.Left("36.!1253LOO1890QOPW82T215", 25)), True) Then
                If _iTunesInstalledMSG.Trim <> "" Then
                    ' A new dialog is made for each warning. ShowDialog does not dispose a modal
                    ' form when it closes, hence the explicit Dispose afterwards.
                    Dim myf As New MyMsgBox
                    myf.StartPosition = FormStartPosition.CenterParent
                    myf.lblInfo.Text = _iTunesInstalledMSG
                    ' The flag is reset before showing, so only a choice made in this dialog can
                    ' leave it True.
                    booDoNotShowAgain = False
                    myf.ShowDialog(Me)
                    myf.Dispose()
                    ' Writing False under the key just read suppresses the warning on later
                    ' starts.
                    If booDoNotShowAgain Then SaveSetting(Strings.Left("10013.txt", 5), LTrim$(Strings.Left("36.!121VO76G253Y228", 17)), LTrim$(Strings.Left("36.!1253LOO1890QOPW82T215", 25)), False)
                End If
            End If
        End If
' Both paths of the iTunes check rejoin here.
INITCONTROLS:
        If _DebugMode Then DebugLog(LTrim$(Strings.Left("36.(//=WB!!!SQLFG55U88NHAHB149K236D24PJMGK282YPO282DVQ133HS334WPLXX239(36(8", 37)))

        ' The audio quality and encode-mode label and combo pairs start hidden. They are set
        ' hidden again after their lists are filled.
        lblAudioQuality.Visible = False
        lblAudioEncodeMode.Visible = False
        cboEncodeMode.Visible = False
        cboQuality.Visible = False
        lblDestWriteMode.ForeColor = Drawing.Color.DarkRed
        ' cboAudioFormat is cleared and given seventeen fixed entries. Its default text is the
        ' same literal as its first entry.
        cboAudioFormat.Items.Clear()
        cboAudioFormat.Items.Add(LTrim$(Strings.Left("12.670LGV30", 11)))
        cboAudioFormat.Items.Add(LTrim$(Strings.Left("12.678LV&30", 11)))
        cboAudioFormat.Items.Add(LTrim$(Strings.Left("12.6970W", 7)))
        cboAudioFormat.Items.Add(LTrim$(Strings.Left("12.6W2+3Y30", 11)))
        cboAudioFormat.Items.Add(LTrim$(Strings.Left("12.6W1JCT30", 11)))
        cboAudioFormat.Items.Add(LTrim$(Strings.Left("12.74:40", 11)))
        cboAudioFormat.Items.Add(LTrim$(Strings.Left("12.6X+3Y30", 11)))
        cboAudioFormat.Items.Add(LTrim$(Strings.Left("12.6JTJ.", 9)))
        cboAudioFormat.Items.Add(LTrim$(Strings.Left("12.7.RCT30", 11)))
        cboAudioFormat.Items.Add(LTrim$(Strings.Left("12.7.RTI30", 11)))
        cboAudioFormat.Items.Add(LTrim$(Strings.Left("12.7179H30", 11)))
        cboAudioFormat.Items.Add(LTrim$(Strings.Left("12.712HFGI", 11)))
        cboAudioFormat.Items.Add(LTrim$(Strings.Left("12.712&35I", 11)))
        cboAudioFormat.Items.Add(LTrim$(Strings.Left("12.684EI", 9)))
        cboAudioFormat.Items.Add(LTrim$(Strings.Left("12.7BGI", 9)))
        cboAudioFormat.Items.Add(LTrim$(Strings.Left("12.7D6K30", 11)))
        cboAudioFormat.Items.Add(LTrim$(Strings.Left("12.7F2L30", 11)))
        cboAudioFormat.Text = LTrim$(Strings.Left("12.670LGV30", 11))
        ' Each destination conversion list gets four of those same literals: the first, second,
        ' third and sixth entries of cboAudioFormat, in that order. Each defaults to the first.
        cboDestConversion.Items.Clear()
        cboDestConversion.Items.Add(LTrim$(Strings.Left("12.670LGV30", 11)))
        cboDestConversion.Items.Add(LTrim$(Strings.Left("12.678LV&30", 11)))
        cboDestConversion.Items.Add(LTrim$(Strings.Left("12.6970W", 7)))
        cboDestConversion.Items.Add(LTrim$(Strings.Left("12.74:40", 11)))
        cboDestConversion.Text = LTrim$(Strings.Left("12.670LGV30", 11))
        cboDestiTunesConversion.Items.Clear()
        cboDestiTunesConversion.Items.Add(LTrim$(Strings.Left("12.670LGV30", 11)))
        cboDestiTunesConversion.Items.Add(LTrim$(Strings.Left("12.678LV&30", 11)))
        cboDestiTunesConversion.Items.Add(LTrim$(Strings.Left("12.6970W", 7)))
        cboDestiTunesConversion.Items.Add(LTrim$(Strings.Left("12.74:40", 11)))
        cboDestiTunesConversion.Text = LTrim$(Strings.Left("12.670LGV30", 11))

        ' cboQuality gets three entries without a Clear. The same three go to cboDestEncQuality
        ' and cboDestiTunesQuality, and each of the three lists defaults to its first entry.
        cboQuality.Items.Add(LTrim$(Strings.Left("12.7Y.22", 7)))
        cboQuality.Items.Add(LTrim$(Strings.Left("12.7Y.28", 7)))
        cboQuality.Items.Add(LTrim$(Strings.Left("12.71Z26", 7)))
        cboQuality.Text = LTrim$(Strings.Left("12.7Y.22", 7))
        cboDestEncQuality.Items.Clear()
        cboDestEncQuality.Items.Add(LTrim$(Strings.Left("12.7Y.22", 7)))
        cboDestEncQuality.Items.Add(LTrim$(Strings.Left("12.7Y.28", 7)))
        cboDestEncQuality.Items.Add(LTrim$(Strings.Left("12.71Z26", 7)))
        cboDestEncQuality.Text = LTrim$(Strings.Left("12.7Y.22", 7))

        cboDestiTunesQuality.Items.Clear()
        cboDestiTunesQuality.Items.Add(LTrim$(Strings.Left("12.7Y.22", 7)))
        cboDestiTunesQuality.Items.Add(LTrim$(Strings.Left("12.7Y.28", 7)))
        cboDestiTunesQuality.Items.Add(LTrim$(Strings.Left("12.71Z26", 7)))
        cboDestiTunesQuality.Text = LTrim$(Strings.Left("12.7Y.22", 7))

        ' Four encode-mode entries are added, and the default text matches the second entry rather
        ' than the first.
        cboEncodeMode.Items.Add(LTrim$(Strings.Left("15.9538&", 8)))
        cboEncodeMode.Items.Add(LTrim$(Strings.Left("15.9564&", 8)))
        cboEncodeMode.Items.Add(LTrim$(Strings.Left("15.95211", 8)))
        cboEncodeMode.Items.Add(LTrim$(Strings.Left("15.9521)", 8)))
        cboEncodeMode.Text = LTrim$(Strings.Left("15.9564&", 8))

        ' The quality and encode-mode controls are set hidden once more, now that their lists are
        ' filled.
        lblAudioQuality.Visible = False
        lblAudioEncodeMode.Visible = False
        cboEncodeMode.Visible = False
        cboQuality.Visible = False
        ' The log is set up again by the same stop, delete and restart steps, now with the
        ' controls built. When the menu is ticked, the log file left behind is the one started
        ' here.
        If mnuDebugOn2.Checked Then
            _DebugOn = True
            Try
                PodLib.DebugLogger.StopLogging()
                File.Delete(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & LTrim$(Strings.Left("30.2200&&U011(", 13)))
            Catch ex As Exception

            End Try
            Try
                PodLib.DebugLogger.StartLogging(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & LTrim$(Strings.Left("30.2200&&U011(", 13)))
                DebugLog(LTrim$(Strings.Left("15.VI&&U33ODO363HV228(", 20)))
            Catch ex As Exception

            End Try
        Else
            _DebugOn = False
            PodLib.DebugLogger.StopLogging()
        End If
        If _DebugMode Then DebugLog(LTrim$(Strings.Left("36.(//=WB!!!23JI5YR8NHAHB149K236D24PJMGK282DVQ133HS334WPLXX239(36(8", 29)))

        ' ObjectListView uses column Renderers only when its list is owner-drawn, so OwnerDraw is
        ' switched on for the lists whose columns get image renderers below.
        olvSrciTunes.OwnerDraw = True
        olvSongsiTunesTracks.OwnerDraw = True
        olvSrcRipCD.OwnerDraw = True
        ' MappedImageRenderer takes alternating key and image arguments and draws a cell with the
        ' image paired to the key equal to its aspect. The closing "" pair gives an empty aspect
        ' the blank image. The AspectGetter on the next line supplies the compared value, so its
        ' strings must match these key literals exactly.
        olvSrcRipCDGetXTN.Renderer = New MappedImageRenderer(LTrim$(Strings.Left("36.170GWI1XAHB108(156SW339HGS264YRFDSA2NHAG109(156XWI2136Y42RS109(156SX", 44)), My.Resources.g_mp41, LTrim$(Strings.Left("36.170GWIW82XHAHB1D3K3156SW138HGS264YRFDSA2NHAG109(156XWI3HG2Y42RS109(156SX", 44)), My.Resources.g_mp41, LTrim$(Strings.Left("36.170GWIX82YHAHB1D3K3156SW138HGS264YRFDSA2NHAG109(156XWI3HG3Y42RS109(156SX", 44)), My.Resources.g_mp31, LTrim$(Strings.Left("36.170GWI5989HAHBB04L167FFFA1112L267FFAAN110(4156XWI761EH1741U42RS109(156SX", 45)), My.Resources.g_aac1, LTrim$(Strings.Left("36.170GWI5989HAHBB04L167FFFA1112L268D9F4N110(4156XWI761EH1741U42RS109(156SX", 46)), My.Resources.g_aac1, LTrim$(Strings.Left("36.170GWI/OS/AOS/LRV902SSHAHB109(156SW339HGS264YRFDSA2NHAG109(156XWI2136Y42RS109(156SX", 43)), My.Resources.g_wav1, LTrim$(Strings.Left("36.170GWI67663HAHBA04L167FFFA1112L267FFAAN110(4156XWI761EH1741U42RS109(156SX", 45)), My.Resources.g_aac1, LTrim$(Strings.Left("36.170GWISAHB109(156XWI2136Y42RS109(156XWI6156SX", 18)), My.Resources.g_mp41, LTrim$(Strings.Left("36.170GWISAHB109(156XWI1W3B36A43O42RS109(156SX", 36)), My.Resources.g_mov1, LTrim$(Strings.Left("36.170GWISAHB109(156XWI1BI3Y42RS109(156SX", 31)), My.Resources.g_blank1, LTrim$(Strings.Left("36.170GWISAHB109(156XWI1BA2Y42RS109(156SX", 31)), My.Resources.g_blank1, LTrim$(Strings.Left("36.170GWISAHB109(156XWI7158E&42RS109(156SX", 31)), My.Resources.g_blank1, LTrim$(Strings.Left("36.170GWISAHB109(156XWI0WX37Z43RS111(4156XWI.HSY42RS109(156SX", 44)), My.Resources.g_blank1, LTrim$(Strings.Left("36.170GWI.HSY42RS109(156XWI/OS/AOS", 28)), My.Resources.g_blank1, "", My.Resources.g_blank1)
        olvSrcRipCDGetXTN.AspectGetter = AddressOf srcRipCDGetXTN
        ' This map for the iTunes source extension column is written out separately with the same
        ' arguments as the rip-CD one, so editing one map leaves the others unchanged.
        olvSrcItunesGetXTN.Renderer = New MappedImageRenderer(LTrim$(Strings.Left("36.170GWI1XAHB108(156SW339HGS264YRFDSA2NHAG109(156XWI2136Y42RS109(156SX", 44)), My.Resources.g_mp41, LTrim$(Strings.Left("36.170GWIW82XHAHB1D3K3156SW138HGS264YRFDSA2NHAG109(156XWI3HG2Y42RS109(156SX", 44)), My.Resources.g_mp41, LTrim$(Strings.Left("36.170GWIX82YHAHB1D3K3156SW138HGS264YRFDSA2NHAG109(156XWI3HG3Y42RS109(156SX", 44)), My.Resources.g_mp31, LTrim$(Strings.Left("36.170GWI5989HAHBB04L167FFFA1112L267FFAAN110(4156XWI761EH1741U42RS109(156SX", 45)), My.Resources.g_aac1, LTrim$(Strings.Left("36.170GWI5989HAHBB04L167FFFA1112L268D9F4N110(4156XWI761EH1741U42RS109(156SX", 46)), My.Resources.g_aac1, LTrim$(Strings.Left("36.170GWI/OS/AOS/LRV902SSHAHB109(156SW339HGS264YRFDSA2NHAG109(156XWI2136Y42RS109(156SX", 43)), My.Resources.g_wav1, LTrim$(Strings.Left("36.170GWI67663HAHBA04L167FFFA1112L267FFAAN110(4156XWI761EH1741U42RS109(156SX", 45)), My.Resources.g_aac1, LTrim$(Strings.Left("36.170GWISAHB109(156XWI2136Y42RS109(156XWI6156SX", 18)), My.Resources.g_mp41, LTrim$(Strings.Left("36.170GWISAHB109(156XWI1W3B36A43O42RS109(156SX", 36)), My.Resources.g_mov1, LTrim$(Strings.Left("36.170GWISAHB109(156XWI1BI3Y42RS109(156SX", 31)), My.Resources.g_blank1, LTrim$(Strings.Left("36.170GWISAHB109(156XWI1BA2Y42RS109(156SX", 31)), My.Resources.g_blank1, LTrim$(Strings.Left("36.170GWISAHB109(156XWI7158E&42RS109(156SX", 31)), My.Resources.g_blank1, LTrim$(Strings.Left("36.170GWISAHB109(156XWI0WX37Z43RS111(4156XWI.HSY42RS109(156SX", 44)), My.Resources.g_blank1, LTrim$(Strings.Left("36.170GWI.HSY42RS109(156XWI/OS/AOS", 28)), My.Resources.g_blank1, "", My.Resources.g_blank1)
        olvSrcItunesGetXTN.AspectGetter = AddressOf srciTunesGetXTN
        ' This map for the destination iTunes extension column is the third separate copy of the
        ' same arguments, and srciTunesGetXTN's counterpart DestiTunesGetXTN feeds it.
        OlvDestiTunesGetXTN.Renderer = New MappedImageRenderer(LTrim$(Strings.Left("36.170GWI1XAHB108(156SW339HGS264YRFDSA2NHAG109(156XWI2136Y42RS109(156SX", 44)), My.Resources.g_mp41, LTrim$(Strings.Left("36.170GWIW82XHAHB1D3K3156SW138HGS264YRFDSA2NHAG109(156XWI3HG2Y42RS109(156SX", 44)), My.Resources.g_mp41, LTrim$(Strings.Left("36.170GWIX82YHAHB1D3K3156SW138HGS264YRFDSA2NHAG109(156XWI3HG3Y42RS109(156SX", 44)), My.Resources.g_mp31, LTrim$(Strings.Left("36.170GWI5989HAHBB04L167FFFA1112L267FFAAN110(4156XWI761EH1741U42RS109(156SX", 45)), My.Resources.g_aac1, LTrim$(Strings.Left("36.170GWI5989HAHBB04L167FFFA1112L268D9F4N110(4156XWI761EH1741U42RS109(156SX", 46)), My.Resources.g_aac1, LTrim$(Strings.Left("36.170GWI/OS/AOS/LRV902SSHAHB109(156SW339HGS264YRFDSA2NHAG109(156XWI2136Y42RS109(156SX", 43)), My.Resources.g_wav1, LTrim$(Strings.Left("36.170GWI67663HAHBA04L167FFFA1112L267FFAAN110(4156XWI761EH1741U42RS109(156SX", 45)), My.Resources.g_aac1, LTrim$(Strings.Left("36.170GWISAHB109(156XWI2136Y42RS109(156XWI6156SX", 18)), My.Resources.g_mp41, LTrim$(Strings.Left("36.170GWISAHB109(156XWI1W3B36A43O42RS109(156SX", 36)), My.Resources.g_mov1, LTrim$(Strings.Left("36.170GWISAHB109(156XWI1BI3Y42RS109(156SX", 31)), My.Resources.g_blank1, LTrim$(Strings.Left("36.170GWISAHB109(156XWI1BA2Y42RS109(156SX", 31)), My.Resources.g_blank1, LTrim$(Strings.Left("36.170GWISAHB109(156XWI7158E&42RS109(156SX", 31)), My.Resources.g_blank1, LTrim$(Strings.Left("36.170GWISAHB109(156XWI0WX37Z43RS111(4156XWI.HSY42RS109(156SX", 44)), My.Resources.g_blank1, LTrim$(Strings.Left("36.170GWI.HSY42RS109(156XWI/OS/AOS", 28)), My.Resources.g_blank1, "", My.Resources.g_blank1)
        OlvDestiTunesGetXTN.AspectGetter = AddressOf DestiTunesGetXTN
        olvSongs.OwnerDraw = True
        ' The rating map has six pairs: the empty aspect draws _0small, and five further keys draw
        ' _1small through _5small. songsGetRating must return one of those six strings for a
        ' rating image to appear.
        olvRating.Renderer = New MappedImageRenderer("", My.Resources._0small, LTrim$(Strings.Left("8.9102DU1012DKL907", 16)), My.Resources._1small, LTrim$(Strings.Left("8.9102DU10E2DKL907", 16)), My.Resources._2small, LTrim$(Strings.Left("8.9102DU10P2DKL907", 16)), My.Resources._3small, LTrim$(Strings.Left("8.9102DU444:DKL907", 15)), My.Resources._4Small, LTrim$(Strings.Left("8.9102DU41V2DKL907", 16)), My.Resources._5small)
        olvRating.AspectGetter = AddressOf songsGetRating
        ' The song list's extension column follows the same pattern with thirteen key arguments,
        ' several sharing an image, plus the blank image for an empty aspect. Its values come from
        ' songsGetXTN.
        olvGetXTN.Renderer = New MappedImageRenderer(LTrim$(Strings.Left("36.225JRIB50B1AHB108(156FRQ110(4153107411AHB1D3227156FRQ110(4138107411AHB1D3228156FRQ110(4139130232QG2AHB109(156FRQ110(4151130232QG273107110109(4156FRQ110(4139167AN138LVT401M1912112167AN1AN232QFG110(4156FRQ110(4419115&2112PS93WDQ281YDO272BA46AB1207278YRTIN110(4156FRQ110(4423115&2112PS93WDQ281YDO272BA46AC2082159778HMMLRX", 110)), My.Resources.g_mp41, LTrim$(Strings.Left("36.225JRIB50B1AHB108(156FRQ110(4153107411AHB1D3227156FRQ110(4138107411AHB1D3228156FRQ110(4139130232QG2AHB109(156FRQ110(4151130232QG273107110109(4156FRQ110(4139167AN138LVT401M1912112167AN1AN232QFG110(4156FRQ110(4419115&2112PS93WDQ281YDO272BA46AB1207278YRTIN110(4156FRQ110(4423115&2112PS93WDQ281YDO272BA46AC2082159778HMMLRX", 110)), My.Resources.g_mp41, LTrim$(Strings.Left("36.225JRIB50B1AHB108(156FRQ110(4153107411AHB1D3227156FRQ110(4138107411AHB1D3228156FRQ110(4139130232QG2AHB109(156FRQ110(4151130232QG273107110109(4156FRQ110(4139167AN138LVT401M1912112167AN1AN232QFG110(4156FRQ110(4420115&2112HMMRIWS281YDO272BA46AB1207278YRTIN110(4156FRQ110(4424115&2112HMMRIWS281YDO272BA46AC2082159778HMMLRX", 110)), My.Resources.g_mp31, LTrim$(Strings.Left("36.225JRIB50B1AHB108(156FRQ110(4153107411AHB1D3227156FRQ110(4138107411AHB1D3228156FRQ110(4139130232QG2AHB109(156FRQ110(4151130232QG273107110109(4156FRQ110(4139167AN138LVT401M1912112167AN1AN232QFG110(4156FRQ110(4420115&2112&9690DR281YDO272BA46AB1207278YRTIN110(4156FRQ110(4424115&2112&9690DR281YDO272BA46AC2082159778HMMLRX", 110)), My.Resources.g_aac1, LTrim$(Strings.Left("36.225JRIB50B1AHB108(156FRQ110(4153107411AHB1D3227156FRQ110(4138107411AHB1D3228156FRQ110(4139130232QG2AHB109(156FRQ110(4151130232QG273107110109(4156FRQ110(4139167AN138LVT401M1912112167AN1AN232QFG110(4156FRQ110(4420115&2112YQWAWT836WTO272BA46AB1207278YRTIN110(4156FRQ110(4424115&2112YQWAWT836WTO272BA46AC2082159778HMMLRX", 110)), My.Resources.g_aac1, LTrim$(Strings.Left("36.225JRIB50B1AHB108(156FRQ110(4153107411AHB1D3227156FRQ110(4138107411AHB1D3228156FRQ110(4139130232QG2AHB109(156FRQ110(4151130232QG273107110109(4156FRQ110(4139167AN138LVT401M1912112167AN1AN232QFG110(4156FRQ110(4419115&2112VI23WT365W109(156156XWI2136Y42RS109(156FRQ110(4423115&2112VI23WT365W109(156156XWI2136Y42RS109(156HMMLRX", 110)), My.Resources.g_wav1, LTrim$(Strings.Left("36.225JRIB50B1AHB108(156FRQ110(4153107411AHB1D3227156FRQ110(4138107411AHB1D3228156FRQ110(4139130232QG2AHB109(156FRQ110(4151130232QG273107110109(4156FRQ110(4139167AN138LVT401M1912112167AN1AN232QFG110(4156FRQ110(4420115&2112964635AHB109(156156XWI1FAASSS42RS109(156FRQ110(4424115&2112964635AHB109(156156XWI1FAASSS42RS109(156HMMLRX", 110)), My.Resources.g_aac1, LTrim$(Strings.Left("36.225JRIB50B1AHB108(156FRQ110(4153107411AHB1D3227156FRQ110(4138107411AHB1D3228156FRQ110(4139130232QG2AHB109(156FRQ110(4151130232QG273107110109(4156FRQ110(4139167AN138LVT401M1912112167AN1AN232QFG110(4156FRQ110(4420115&2112ISS9WTDWSFRQ110(4156YQWAXWI1W3B36A43O42RS109(156FRQ110(4424115&2112ISS9WTDWSFRQ110(4156YQWAXWI1W3B36A43O42RS109(156HMMLRX", 110)), My.Resources.g_mp41, LTrim$(Strings.Left("36.225JRIB50B1AHB108(156FRQ110(4153107411AHB1D3227156FRQ110(4138107411AHB1D3228156FRQ110(4139130232QG2AHB109(156FRQ110(4151130232QG273107110109(4156FRQ110(4139167AN138LVT401M1912112167AN1AN232QFG110(4156FRQ110(4423127103152TPS28162B1*1YQDLNWT0389YTDWS42RS109(156FRQ110(4421137984QQWD861YJZQVS89913U68313120912464R110(4156FRQ110(4422127103152TPS28162B1*1YQDLNWT0389YTDWS42RS109(156FRQ110(4421137984QQWD861YJZQVS89913U68313120912464R110(4156HMMLRX", 110)), My.Resources.g_mov1, LTrim$(Strings.Left("36.225JRIB50B1AHB108(156FRQ110(4153107411AHB1D3227156FRQ110(4138107411AHB1D3228156FRQ110(4139130232QG2AHB109(156FRQ110(4151130232QG273107110109(4156FRQ110(4139167AN138LVT401M1912112167AN1AN232QFG110(4156FRQ110(4423127103152TPS28162B1*1YQDLNWT0312YTDWS42RS109(156FRQ110(4421121940QQWD720YJZQVS89913U68312920861K110(4156FRQ110(4422127103152TPS28162B1*1YQDLNWT0312YTDWS42RS109(156FRQ110(4421121940QQWD720YJZQVS89913U68312920861K110(4156HMMLRX", 110)), My.Resources.g_blank1, LTrim$(Strings.Left("36.225JRIB50B1AHB108(156FRQ110(4153107411AHB1D3227156FRQ110(4138107411AHB1D3228156FRQ110(4139130232QG2AHB109(156FRQ110(4151130232QG273107110109(4156FRQ110(4139167AN138LVT401M1912112167AN1AN232QFG110(4156FRQ110(4423127103152TPS28162B1*1YQDLNWT0433YTDWS42RS109(156FRQ110(4421139501QQWD956YJZQVS89913U68313325899110(4156FRQ110(4422127103152TPS28162B1*1YQDLNWT0433YTDWS42RS109(156FRQ110(4421139501QQWD956YJZQVS89913U68313325899110(4156HMMLRX", 110)), My.Resources.g_blank1, LTrim$(Strings.Left("36.225JRIB50B1AHB108(156FRQ110(4153107411AHB1D3227156FRQ110(4138107411AHB1D3228156FRQ110(4139130232QG2AHB109(156FRQ110(4151130232QG273107110109(4156FRQ110(4139167AN138LVT401M1912112167AN1AN232QFG110(4156FRQ110(4423127103152TPS28162B1*1YQDLNWT0391YTDWS42RS109(156FRQ110(4421125326QQWD792YJZQVS89913U68313134393110(4156FRQ110(4422127103152TPS28162B1*1YQDLNWT0391YTDWS42RS109(156FRQ110(4421125326QQWD792YJZQVS89913U68313134393110(4156HMMLRX", 110)), My.Resources.g_blank1, LTrim$(Strings.Left("36.225JRIB50B1AHB108(156FRQ110(4153107411AHB1D3227156FRQ110(4138107411AHB1D3228156FRQ110(4139130232QG2AHB109(156FRQ110(4151130232QG273107110109(4156FRQ110(4139167AN138LVT401M1912112167AN1AN232QFG110(4156FRQ110(4423127103152TPS28162B1*1YQDLNWT0582YTDWS42RS109(156FRQ110(4421120345QQWD857YJZQVS89913U68315250807110(4156FRQ110(4422127103152TPS28162B1*1YQDLNWT0582YTDWS42RS109(156FRQ110(4421120345QQWD857YJZQVS89913U68315250807110(4156HMMLRX", 112)), My.Resources.g_blank1, LTrim$(Strings.Left("36.225JRIB50B1AHB108(156FRQ110(4153107411AHB1D3227156FRQ110(4138107411AHB1D3228156FRQ110(4139130232QG2AHB109(156FRQ110(4151130232QG273107110109(4156FRQ110(4139167AN138LVT401M1912112167AN1AN232QFG110(4156FRQ110(4423127103152TPS28162B1*1YQDLNWT0479YTDWS42RS109(156FRQ110(4421132737QQWD477YJZQVS89913U683156152765110(4156FRQ110(4422127103152TPS28162B1*1YQDLNWT0479YTDWS42RS109(156FRQ110(4421132737QQWD477YJZQVS89913U683156152765110(4156HMMLRX", 110)), My.Resources.g_blank1, "", My.Resources.g_blank1)
        olvGetXTN.AspectGetter = AddressOf songsGetXTN
        olvDestSongs.OwnerDraw = True
        ' The destination rating column uses the same six-entry map, read through
        ' DestSongsGetRating.
        OlvDestRating.Renderer = New MappedImageRenderer("", My.Resources._0small, LTrim$(Strings.Left("8.9102DU1012DKL907", 16)), My.Resources._1small, LTrim$(Strings.Left("8.9102DU10E2DKL907", 16)), My.Resources._2small, LTrim$(Strings.Left("8.9102DU10P2DKL907", 16)), My.Resources._3small, LTrim$(Strings.Left("8.9102DU444:DKL907", 15)), My.Resources._4Small, LTrim$(Strings.Left("8.9102DU41V2DKL907", 16)), My.Resources._5small)
        OlvDestRating.AspectGetter = AddressOf DestSongsGetRating
        ' The destination song extension map has the same layout as the song list's, read through
        ' DestSongsGetXTN.
        OlvDestGetXTN.Renderer = New MappedImageRenderer(LTrim$(Strings.Left("36.225JRIB50B1AHB108(156FRQ110(4153107411AHB1D3227156FRQ110(4138107411AHB1D3228156FRQ110(4139130232QG2AHB109(156FRQ110(4151130232QG273107110109(4156FRQ110(4139167AN138LVT401M1912112167AN1AN232QFG110(4156FRQ110(4419115&2112PS93WDQ281YDO272BA46AB1207278YRTIN110(4156FRQ110(4423115&2112PS93WDQ281YDO272BA46AB1207278YRTIN110(4156HMMLRX", 110)), My.Resources.g_mp41, LTrim$(Strings.Left("36.225JRIB50B1AHB108(156FRQ110(4153107411AHB1D3227156FRQ110(4138107411AHB1D3228156FRQ110(4139130232QG2AHB109(156FRQ110(4151130232QG273107110109(4156FRQ110(4139167AN138LVT401M1912112167AN1AN232QFG110(4156FRQ110(4419115&2112PS93WDQ281YDO272BA46AB1207278YRTIN110(4156FRQ110(4423115&2112PS93WDQ281YDO272BA46AB1207278YRTIN110(4156HMMLRX", 110)), My.Resources.g_mp41, LTrim$(Strings.Left("36.225JRIB50B1AHB108(156FRQ110(4153107411AHB1D3227156FRQ110(4138107411AHB1D3228156FRQ110(4139130232QG2AHB109(156FRQ110(4151130232QG273107110109(4156FRQ110(4139167AN138LVT401M1912112167AN1AN232QFG110(4156FRQ110(4420115&2112HMMRIWS281YDO272BA46AB1207278YRTIN110(4156FRQ110(4424115&2112HMMRIWS281YDO272BA46AB1207278YRTIN110(4156HMMLRX", 110)), My.Resources.g_mp31, LTrim$(Strings.Left("36.225JRIB50B1AHB108(156FRQ110(4153107411AHB1D3227156FRQ110(4138107411AHB1D3228156FRQ110(4139130232QG2AHB109(156FRQ110(4151130232QG273107110109(4156FRQ110(4139167AN138LVT401M1912112167AN1AN232QFG110(4156FRQ110(4420115&2112&9690DR281YDO272BA46AB1207278YRTIN110(4156FRQ110(4424115&2112&9690DR281YDO272BA46AB1207278YRTIN110(4156HMMLRX", 110)), My.Resources.g_aac1, LTrim$(Strings.Left("36.225JRIB50B1AHB108(156FRQ110(4153107411AHB1D3227156FRQ110(4138107411AHB1D3228156FRQ110(4139130232QG2AHB109(156FRQ110(4151130232QG273107110109(4156FRQ110(4139167AN138LVT401M1912112167AN1AN232QFG110(4156FRQ110(4420115&2112YQWAWT836WTO272BA46AB1207278YRTIN110(4156FRQ110(4424115&2112YQWAWT836WTO272BA46AB1207278YRTIN110(4156HMMLRX", 110)), My.Resources.g_aac1, LTrim$(Strings.Left("36.225JRIB50B1AHB108(156FRQ110(4153107411AHB1D3227156FRQ110(4138107411AHB1D3228156FRQ110(4139130232QG2AHB109(156FRQ110(4151130232QG273107110109(4156FRQ110(4139167AN138LVT401M1912112167AN1AN232QFG110(4156FRQ110(4419115&2112VI23WT365W109(156156XWI2136Y42RS109(156FRQ110(4423115&2112VI23WT365W109(156156XWI2136Y42RS109(156HMMLRX", 110)), My.Resources.g_wav1, LTrim$(Strings.Left("36.225JRIB50B1AHB108(156FRQ110(4153107411AHB1D3227156FRQ110(4138107411AHB1D3228156FRQ110(4139130232QG2AHB109(156FRQ110(4151130232QG273107110109(4156FRQ110(4139167AN138LVT401M1912112167AN1AN232QFG110(4156FRQ110(4420115&2112964635AHB109(156156XWI1FAASSS42RS109(156FRQ110(4424115&2112964635AHB109(156156XWI1FAASSS42RS109(156HMMLRX", 110)), My.Resources.g_aac1, LTrim$(Strings.Left("36.225JRIB50B1AHB108(156FRQ110(4153107411AHB1D3227156FRQ110(4138107411AHB1D3228156FRQ110(4139130232QG2AHB109(156FRQ110(4151130232QG273107110109(4156FRQ110(4139167AN138LVT401M1912112167AN1AN232QFG110(4156FRQ110(4420115&2112ISS9WTDWSFRQ110(4156YQWAXWI1W3B36A43O42RS109(156FRQ110(4424115&2112ISS9WTDWSFRQ110(4156YQWAXWI1W3B36A43O42RS109(156HMMLRX", 110)), My.Resources.g_mp41, LTrim$(Strings.Left("36.225JRIB50B1AHB108(156FRQ110(4153107411AHB1D3227156FRQ110(4138107411AHB1D3228156FRQ110(4139130232QG2AHB109(156FRQ110(4151130232QG273107110109(4156FRQ110(4139167AN138LVT401M1912112167AN1AN232QFG110(4156FRQ110(4423127103152TPS28162B1*1YQDLNWT0389YTDWS42RS109(156FRQ110(4421137984QQWD861YJZQVS89913U68313120912464R110(4156FRQ110(4422127103152TPS28162B1*1YQDLNWT0389YTDWS42RS109(156FRQ110(4421137984QQWD861YJZQVS89913U68313120912464R110(4156HMMLRX", 110)), My.Resources.g_mov1, LTrim$(Strings.Left("36.225JRIB50B1AHB108(156FRQ110(4153107411AHB1D3227156FRQ110(4138107411AHB1D3228156FRQ110(4139130232QG2AHB109(156FRQ110(4151130232QG273107110109(4156FRQ110(4139167AN138LVT401M1912112167AN1AN232QFG110(4156FRQ110(4423127103152TPS28162B1*1YQDLNWT0312YTDWS42RS109(156FRQ110(4421121940QQWD720YJZQVS89913U68312920861K110(4156FRQ110(4422127103152TPS28162B1*1YQDLNWT0312YTDWS42RS109(156FRQ110(4421121940QQWD720YJZQVS89913U68312920861K110(4156HMMLRX", 110)), My.Resources.g_blank1, LTrim$(Strings.Left("36.225JRIB50B1AHB108(156FRQ110(4153107411AHB1D3227156FRQ110(4138107411AHB1D3228156FRQ110(4139130232QG2AHB109(156FRQ110(4151130232QG273107110109(4156FRQ110(4139167AN138LVT401M1912112167AN1AN232QFG110(4156FRQ110(4423127103152TPS28162B1*1YQDLNWT0433YTDWS42RS109(156FRQ110(4421139501QQWD956YJZQVS89913U68313325899110(4156FRQ110(4422127103152TPS28162B1*1YQDLNWT0433YTDWS42RS109(156FRQ110(4421139501QQWD956YJZQVS89913U68313325899110(4156HMMLRX", 110)), My.Resources.g_blank1, LTrim$(Strings.Left("36.225JRIB50B1AHB108(156FRQ110(4153107411AHB1D3227156FRQ110(4138107411AHB1D3228156FRQ110(4139130232QG2AHB109(156FRQ110(4151130232QG273107110109(4156FRQ110(4139167AN138LVT401M1912112167AN1AN232QFG110(4156FRQ110(4423127103152TPS28162B1*1YQDLNWT0391YTDWS42RS109(156FRQ110(4421125326QQWD792YJZQVS89913U68313134393110(4156FRQ110(4422127103152TPS28162B1*1YQDLNWT0391YTDWS42RS109(156FRQ110(4421125326QQWD792YJZQVS89913U68313134393110(4156HMMLRX", 110)), My.Resources.g_blank1, LTrim$(Strings.Left("36.225JRIB50B1AHB108(156FRQ110(4153107411AHB1D3227156FRQ110(4138107411AHB1D3228156FRQ110(4139130232QG2AHB109(156FRQ110(4151130232QG273107110109(4156FRQ110(4139167AN138LVT401M1912112167AN1AN232QFG110(4156FRQ110(4423127103152TPS28162B1*1YQDLNWT0582YTDWS42RS109(156FRQ110(4421120345QQWD857YJZQVS89913U68315250807110(4156FRQ110(4422127103152TPS28162B1*1YQDLNWT0582YTDWS42RS109(156FRQ110(4421120345QQWD857YJZQVS89913U68315250807110(4156HMMLRX", 112)), My.Resources.g_blank1, LTrim$(Strings.Left("36.225JRIB50B1AHB108(156FRQ110(4153107411AHB1D3227156FRQ110(4138107411AHB1D3228156FRQ110(4139130232QG2AHB109(156FRQ110(4151130232QG273107110109(4156FRQ110(4139167AN138LVT401M1912112167AN1AN232QFG110(4156FRQ110(4423127103152TPS28162B1*1YQDLNWT0479YTDWS42RS109(156FRQ110(4421132737QQWD477YJZQVS89913U683156152765110(4156FRQ110(4422127103152TPS28162B1*1YQDLNWT0479YTDWS42RS109(156FRQ110(4421132737QQWD477YJZQVS89913U683156152765110(4156HMMLRX", 110)), My.Resources.g_blank1, "", My.Resources.g_blank1)
        OlvDestGetXTN.AspectGetter = AddressOf DestSongsGetXTN
        olvSongsiTunesTracks.OwnerDraw = True

        ' An empty EmptyListMsg leaves an empty list blank instead of showing placeholder text.
        olvSongs.EmptyListMsg = ""
        olvSrciTunes.EmptyListMsg = ""
        olvSrcRipCD.EmptyListMsg = ""
        olvSongsiTunesTracks.EmptyListMsg = ""
        olvDestSongs.EmptyListMsg = ""

        ' _gNotifyUserStatus is set to a fixed literal at every load.
        _gNotifyUserStatus = LTrim$(Strings.Left("55.9WPAVT410T43UNP11(165HITP392=VM23)8(4164R=XF=MFM=PL1XTMFMXN=OC=FG=MFM=IT13=F9F=4FBK=SCHX=MFMXDE86R6PZ=MFM=JOM=IVX=MFMXDE86R6PZ=MFM=JOM=IT34X", 57))
        If _DebugMode Then DebugLog(LTrim$(Strings.Left("41.(//=WB!!!2QGS0VO5553VUQ133HS334WPLXX239(36(8", 42)))
        Try
            ' Any error from LoadPodLibTemp is ignored so that the rest of the load still runs.
            LoadPodLibTemp()
        Catch ex As Exception

        End Try

        ' gShellSrcExplorerPath is applied to the folder browser before the iTunes library loads
        ' and before the tab handlers run.
        ShellSrcExplorerFolders.SelectedPath = gShellSrcExplorerPath
        ' LoadItunesXML runs before the tab handlers below, so they see whatever it has loaded.
        LoadItunesXML()
        ' The tabs shown at start raise no Selected event, so they are taken as chosen here.
        TabSrc_Selected(TabSrc, New TabControlEventArgs(TabSrc.SelectedTab, TabSrc.SelectedIndex, TabControlAction.Selected))
        TabDest_Selected(TabDest, New TabControlEventArgs(TabDest.SelectedTab, TabDest.SelectedIndex, TabControlAction.Selected))
        If _DebugMode Then DebugLog(LTrim$(Strings.Left("51.(//=WB!!!Y0HGS06MRSRL42RS5310442O440VUQ133HS334WPLXX239(36(8", 52)))
        ' The setting is written True on every load that reaches this point, under the same key
        ' the iTunes check writes False.
        SaveSetting(Strings.Left("10013.txt", 5), Strings.Left("15.9IXDLDQLS", 10), Strings.Left("18.ZF9DFXPMLQ3LTS", 14), True)
        tmrButtons.Enabled = True
        ' The loading flags are cleared only now, after all combo, renderer and tab setup, and
        ' before device polling begins.
        mIsLoading = False
        gIsLoading = False
        ' Device polling is set to 1000 ms and started last, so it begins only after both loading
        ' flags are False.
        tmrListenForDevices.Interval = 1000
        tmrListenForDevices.Enabled = True

    End Sub

End Class
