' Copies a queued batch of tracks from ModMain._CopyFileTracks onto the device held in
' ModMain._iPodDest, all within one timer tick on the UI thread. Options are read from frmStart
' first. Then, for each track, the source file is checked and a destination playlist is resolved.
' Depending on the options, the file is converted through audioSoundRecorder1 and retagged with
' TagLib, with cover art fetched through audioDjStudio1 or embedded from sPicPath. The file is
' then added to the device's track list and to the playlist. The device work runs between
' FileSystem.StartSync and EndSync, with SaveChanges at ALL_DONE, which the loop reaches at its
' end or by an early jump. Afterward, the playlist combo and song view on frmStart are rebuilt.
Imports PodLib
Imports iTunesLibraryEditor.ModLibraryEditor
Imports iTunesLibraryEditor.ModTagging
Imports PodLib.Exceptions
Imports IO = System.IO
Imports BrightIdeasSoftware

Partial Public Class frmCopyToDevice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The timer is switched off first so the copy runs once per enabling, and a queued tick cannot
    ''' start a second copy while Application.DoEvents pumps messages. ModMain._bInCopyFunction and
    ''' tmrTimer1 are turned on for the run and turned off again during the final cleanup. Progress
    ''' goes to XPBar0 (current track), XPBar2 (overall batch) and the labels. Errors are collected
    ''' in lstErrors, which is revealed at the end if it has any entries.
    ''' </summary>
    Private Sub tmrStartCopyFromExplorer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStartCopyFromExplorer.Tick
1620:   tmrStartCopyFromExplorer.Enabled = False

1630:   XPBar0.Value = 0
1640:   XPBar1.Value = 0
1650:   XPBar2.Value = 0

        ' Starts True, and only the WAV ENCODE choice clears it. It gates only the network cover
        ' lookup. Embedding from sPicPath is governed by its own menu option, though WAV output
        ' skips tagging entirely.
        Dim bolIncludeArtwork As Boolean
        ' Holds the exact text of cboDestConversion, compared case-sensitively against the four
        ' upper-case choices. It is tested again later: the tagging step runs only when this is
        ' not "WAV ENCODE".
        Dim strDestConversion As String
        ' Read from cboDestEncQuality but used only in the debug log. The encoder settings below
        ' take their level from cboQuality instead.
        Dim strDestEncodeQuality As String
        ' The extension appended to each temporary output name, for example ".mp3" for MP3 ENCODE.
        ' It stays "" for COPY DIRECT, where no temporary file is made.
        Dim strOutEncodeFormat As String
        ' True for every choice except COPY DIRECT. When False, the source path itself is handed
        ' to the device, and no conversion, tagging or temp-file deletion happens for any track.
        Dim booConvert As Boolean
        ' This is cleared for each track, so a conversion failure lists its own error code.
        Dim strCopyError As String

        ' This form-level path is cleared here and again for each track below, so a track never
        ' gets the picture of the one before it.
        sPicPath = ""

        ' Banner lines go to the log only in debug mode. The error lines further on call DebugLog
        ' without that guard, so they are written either way.
        If ModMain._DebugMode Then ModMain.DebugLog("====================================")
        If ModMain._DebugMode Then ModMain.DebugLog("=== Copy to Device ===")
        If ModMain._DebugMode Then ModMain.DebugLog("====================================")

1660:   bolIncludeArtwork = True
1670:   If ModMain._DebugMode Then ModMain.DebugLog("=== Initializing ===")

1680:   strDestConversion = ""
        strDestEncodeQuality = ""
1690:   booConvert = True

1700:   strOutEncodeFormat = ""

1710:   ModMain._bInCopyFunction = True
1720:   tmrTimer1.Enabled = True

1730:   'TURN ON FAILSAFE MODE???
1740:   If frmStart.mnuCopyModeFull.Checked = True Then
1750:       ModMain._iPodDest.FileSystem.FailsafeMode = True
1760:
        Else
1770:       ModMain._iPodDest.FileSystem.FailsafeMode = False
1780:
        End If

1790:   Try
            'GET SELECTED OPTIONS FROM THE COPY TO DIALOG
1800:       With frmStart
1810:           strDestConversion = .cboDestConversion.Text
1820:           strDestEncodeQuality = .cboDestEncQuality.Text
1830:           If ModMain._DebugMode Then ModMain.DebugLog("Reading output format")

1840:           Select Case strDestConversion
                    ' Any conversion text not matched below leaves booConvert True and
                    ' strOutEncodeFormat "". The temp output path then has no extension.
                    Case "COPY DIRECT"
1850:                   booConvert = False
1860:                   strOutEncodeFormat = ""
1870:                   If ModMain._DebugMode Then ModMain.DebugLog("COPY DIRECT")
1880:
                    ' PCM WAV output gets no artwork, and its file is also never tagged, because
                    ' the tag step checks strDestConversion for this choice.
                    Case "WAV ENCODE"
1890:                   bolIncludeArtwork = False
1900:                   strOutEncodeFormat = ".wav"
1910:                   audioSoundRecorder1.EncodeFormats.ForRecording = AudioSoundRecorder.enumEncodingFormats.ENCODING_FORMAT_WAV
1920:                   audioSoundRecorder1.EncodeFormats.WAV.EncodeMode = AudioSoundRecorder.enumWavEncodeModes.PCM
1930:                   If ModMain._DebugMode Then ModMain.DebugLog("Output Format: WAV")
1940:
                    ' Average-bitrate MP3. LOW, MEDIUM and HIGH pick the 128, 192 and 256 presets;
                    ' any other quality text leaves whatever preset the recorder already had.
                    Case "MP3 ENCODE"
1950:                   strOutEncodeFormat = ".mp3"
1960:                   audioSoundRecorder1.EncodeFormats.ForRecording = AudioSoundRecorder.enumEncodingFormats.ENCODING_FORMAT_MP3
1970:                   audioSoundRecorder1.EncodeFormats.MP3.EncodeMode = AudioSoundRecorder.enumMp3EncodeModes.ABR
1980:                   If frmStart.cboQuality.Text = "LOW" Then
1990:                       audioSoundRecorder1.EncodeFormats.MP3.Preset = AudioSoundRecorder.enumMp3EncodePresets.Abr128
2000:
                        ElseIf frmStart.cboQuality.Text = "MEDIUM" Then
2010:                       audioSoundRecorder1.EncodeFormats.MP3.Preset = AudioSoundRecorder.enumMp3EncodePresets.Abr192
2020:
                        ElseIf frmStart.cboQuality.Text = "HIGH" Then
2030:                       audioSoundRecorder1.EncodeFormats.MP3.Preset = AudioSoundRecorder.enumMp3EncodePresets.Abr256
2040:
                        End If
2050:                   If ModMain._DebugMode Then ModMain.DebugLog("Output Format: MP3")
2060:
                    ' AAC is wrapped in an MP4 container to match the ".m4a" extension. LOW,
                    ' MEDIUM and HIGH set Quality to 500, 300 and 200; other text leaves the
                    ' previous value in place.
                    Case "AAC ENCODE"
2070:                   strOutEncodeFormat = ".m4a"
2080:                   audioSoundRecorder1.EncodeFormats.ForRecording = AudioSoundRecorder.enumEncodingFormats.ENCODING_FORMAT_AAC
2090:                   audioSoundRecorder1.EncodeFormats.AAC.EncodeMode = 0
2100:                   audioSoundRecorder1.EncodeFormats.AAC.WrapInMP4 = True
2110:                   If frmStart.cboQuality.Text = "LOW" Then
2120:                       audioSoundRecorder1.EncodeFormats.AAC.Quality = 500
2130:
                        ElseIf frmStart.cboQuality.Text = "MEDIUM" Then
2140:                       audioSoundRecorder1.EncodeFormats.AAC.Quality = 300
2150:
                        ElseIf frmStart.cboQuality.Text = "HIGH" Then
2160:                       audioSoundRecorder1.EncodeFormats.AAC.Quality = 200
2170:
                        End If
2180:                   If ModMain._DebugMode Then ModMain.DebugLog("Output Format: AAC")
2190:
                End Select
2200:
            End With

2210:       If ModMain._DebugMode Then ModMain.DebugLog("=== Requested Conversion: " & strDestConversion & " @ " & strDestEncodeQuality)

            '--------------------------------------------
            'LETS DO IT - EXTRACT, CONVERT & TAG THE FILE
            '--------------------------------------------
2220:       Dim iTrackCount As Long
2230:       iTrackCount = 0

            Dim booInterrupted As Boolean
2240:       booInterrupted = False

2250:       Dim strCopyRequestStartTime As String = ""
            Dim strCopyStartTime As String = ""
            Dim strCopyCompleteTime As String = ""
            Dim strCopyCalcTime As String = ""
            Dim strOutTotalTime As String = ""
            Dim strPicPath As String = ""

            ' A failure to start the sync session is swallowed and the copy goes on. The request
            ' time taken here is shown in the finishing label at the end.
            Try
2260:           strCopyRequestStartTime = GetTime()
2270:           ModMain._iPodDest.FileSystem.StartSync()
            Catch ex As Exception
            End Try

2280:       Dim strOutFile As String = ""
            ' Failsafe mode is set a second time, now from the Buffer menu item, and this setting
            ' is the one that holds. With both Full and Buffer unchecked, the earlier block sets
            ' False and this block sets True, so the copy runs with failsafe on.
            Try
2290:           If frmStart.mnuCopyModeBuffer.Checked Then
2310:               ModMain._iPodDest.FileSystem.FailsafeMode = False
2320:               If ModMain._DebugMode Then ModMain.DebugLog("Using BUFFER copy mode.")
2330:
                Else
2340:               If ModMain._DebugMode Then ModMain.DebugLog("Using FULL copy mode.")
2360:               ModMain._iPodDest.FileSystem.FailsafeMode = True
2370:
                End If
            Catch ex As Exception
            End Try

2380:       Dim lngSecond As Long = 0
            ' Read once for the whole batch.
            Try
                ' Second returns 0 to 59. It is used only as a two-digit suffix on the fallback
                ' title: second 7 gives "Track Title07".
                lngSecond = Second(DateTime.Now)
            Catch ex As Exception
            End Try

            'Deselect any previously selected songs
            Try
                ' Clears the old selection so that, during the copy, only the track currently
                ' being processed is highlighted in the source list.
                frmStart.olvSongs.DeselectAll()
            Catch ex As Exception
            End Try

2390:       For Each TrackX As NewTrack In ModMain._CopyFileTracks
                ' Scrolls the virtual list to each queued track and selects it. Failures, for
                ' example when the track is not in the list's current contents, are ignored and do
                ' not stop the copy.
                Try
2392:
2394:               frmStart.olvSongs.EnsureModelVisible(TrackX)
2396:               DirectCast(frmStart.olvSongs, VirtualObjectListView).SelectObject(TrackX, True)
                Catch ex As Exception
                End Try

2400:           If ModMain._DebugMode Then ModMain.DebugLog("Copying: " & TrackX.Title)

2410:           XPBar0.Value = 0

                Dim booTrackOnDestination As Boolean
2420:           booTrackOnDestination = False

2430:           Dim strSongGuidFileName As String = ""
2440:           Dim strPlaylistName As String = ""

2450:           iTrackCount = iTrackCount + 1

2460:           lblCopying.Text = "Copying: " & iTrackCount & " of " & ModMain._CopyFileTracks.Count
2470:           lblCurrentFile.Text = TrackX.Artist & " - " & TrackX.Title

2480:           Application.DoEvents()

2490:           If Trim(TrackX.FilePath) = "" Then
2500:               lstErrors.Items.Add(GetTime() & "  SOURCE NOT FOUND")
2510:               lstErrors.Items.Add(GetTime() & " " & TrackX.Title & " by " & TrackX.Artist)
2520:               ModMain.DebugLog("SOURCE NOT FOUND")
2530:               ModMain.DebugLog("Track: " & TrackX.Title & " by " & TrackX.Artist)
2540:               GoTo NEXT_TRACK
                End If

2560:           If IO.File.Exists(TrackX.FilePath) = False Then
2570:               lstErrors.Items.Add(GetTime() & "  FILE ON SOURCE DOES NOT EXIST")
2580:               lstErrors.Items.Add(GetTime() & " " & TrackX.Title & " by " & TrackX.Artist)
2590:               ModMain.DebugLog("SOURCE NOT FOUND")
2600:               ModMain.DebugLog("Track: " & TrackX.Title & " by " & TrackX.Artist)
2610:               GoTo NEXT_TRACK
                End If

2630:
2640:           strOutFile = ""
                sPicPath = ""
                strCopyError = ""

2650:           Dim strCleanArtist As String = GetCleanFile(Trim(TrackX.Artist), False, True)
2660:           Dim strCleanalbum As String = GetCleanFile(Trim(TrackX.Album), False, True)
2670:           Dim strCleansong As String = GetCleanFile(Trim(TrackX.Title), False, True)

                ' The Nothing checks are wrapped because GetCleanFile's result is used directly.
                ' After them, an artist or album that trims to empty becomes "Track Title", while
                ' the title gets the seconds suffix only when it came back as Nothing.
                Try
2680:               If strCleanArtist Is Nothing Then strCleanArtist = ""
2690:               If strCleanalbum Is Nothing Then strCleanalbum = ""
2700:               If strCleansong Is Nothing Then strCleansong = "Track Title" & Format(lngSecond, "00")
                Catch ex As Exception
                End Try

2710:           If strCleanArtist.Trim() = "" Then strCleanArtist = "Track Title"
2720:           If strCleanalbum.Trim() = "" Then strCleanalbum = "Track Title"

                ' The playlist is resolved anew for every track. "COPY DIRECT" or "MASTER
                ' (LIBRARY)" (trimmed, any case) picks the master playlist. Any other text is
                ' looked up by name, and a lookup that throws falls back to Playlists(0). Empty
                ' text also forces Playlists(0) and rebinds the destination view. If the result is
                ' still Nothing, a playlist of that name is created; a later track then finds it
                ' by name.
                Dim tPlayList As PodLib.Parsers.iTunesDB.Playlist
2730:           tPlayList = Nothing

2740:           If ModMain._DebugMode Then ModMain.DebugLog("Looking up destination playlist")
2750:           If frmStart.cboDestPlaylists.Text.Trim().ToUpper() = "COPY DIRECT" Or frmStart.cboDestPlaylists.Text.Trim().ToUpper() = "MASTER (LIBRARY)" Then
2760:               For Each PlaylistX As PodLib.Parsers.iTunesDB.Playlist In ModMain._iPodDest.Playlists
2770:                   If PlaylistX.IsMaster Then
2780:                       tPlayList = PlaylistX
2790:                       Exit For
                        End If
2810:
                    Next
2820:
                Else
                    ' If the name lookup throws, the track goes to the first playlist instead, and
                    ' both the missing name and the substitute are written to the error list.
                    Try
2830:                   tPlayList = ModMain._iPodDest.Playlists.GetPlaylistByName(frmStart.cboDestPlaylists.Text.Trim())
                    Catch ex As Exception
                        If ModMain._DebugMode Then ModMain.DebugLog("Playlist not found: " & frmStart.cboDestPlaylists.Text.Trim())
2832:                   tPlayList = ModMain._iPodDest.Playlists(0)
2834:                   lstErrors.Items.Add(GetTime() & "  Playlist not found: " & frmStart.cboDestPlaylists.Text.Trim())
2836:                   lstErrors.Items.Add(GetTime() & "  Using playlist: " & tPlayList.Name)
                    End Try
2840:
                End If

2842:           If frmStart.cboDestPlaylists.Text.Trim() = "" Then
2844:               tPlayList = ModMain._iPodDest.Playlists(0)
2846:               frmStart.olvDestSongs.DataSource = tPlayList.BindingTrackList
                End If

2850:           If tPlayList Is Nothing Then
2860:               Try
2870:                   tPlayList = ModMain._iPodDest.Playlists.Add(frmStart.cboDestPlaylists.Text.Trim())
2880:                   frmStart.olvDestSongs.DataSource = tPlayList.BindingTrackList
2890:
                    Catch ex As Exception
                        ' Failing to create the playlist ends the whole batch, not just this
                        ' track. ALL_DONE still saves whatever earlier tracks changed.
                        If ModMain._DebugMode Then ModMain.DebugLog(TrackX.Title & " to playlist " & frmStart.cboDestPlaylists.Text.Trim() & ": " & ex.Message & " Line: " & Erl())
2900:                   lstErrors.Items.Add(GetTime() & "  Cannot add " & TrackX.Title & " to playlist " & frmStart.cboDestPlaylists.Text.Trim() & ": " & ex.Message)
2910:                   lstErrors.Items.Add(GetTime() & "  Copy stopped.")
2920:                   ModMain.DebugLog("ERROR CREATING PLAYLIST: " & ex.Message)
2930:                   GoTo ALL_DONE
                    End Try
2950:
                End If

                Dim tPodTrack As PodLib.Parsers.iTunesDB.Track
2960:           tPodTrack = Nothing

                ' Receives the device-side record from Tracks.Add, or the existing record handed
                ' back by a duplicate exception. The playlist step below works on this record.
                Dim tTrack As PodLib.Parsers.iTunesDB.Track
2970:           tTrack = Nothing

                '---------------------------------------------
                'FINALLY ADD THE TRACK & ITS INFO TO IDB
                '---------------------------------------------
3020:           If ModMain._DebugMode Then ModMain.DebugLog("Preparing track")

3030:           Dim objNewTrack As New NewTrack
                ' The freshly created instance is replaced. When NewTrack is a reference type,
                ' objNewTrack is the queued track itself, so the FilePath and ArtworkFile set
                ' below are written onto the entry in ModMain._CopyFileTracks.
                objNewTrack = TrackX

3760:           If ModMain._iPodDest.FileSystem.FailsafeMode = True Then XPBar0.Value = 0

3770:           If booConvert = False Then
3920:               XPBar0.Value = 100
                    ' A direct copy has nothing to convert, so the track bar jumps straight to
                    ' full and the device receives the original source path.
                    Application.DoEvents()
3930:               strOutFile = TrackX.FilePath
3950:
                Else
3960:               Dim strInFile As String = GetTempFileGUID() & IO.Path.GetExtension(TrackX.FilePath)
4090:               XPBar0.Value = 100
                    ' The input ends up as the source path itself. The output is a new name from
                    ' GetTempFileGUID followed by strOutEncodeFormat. bExportCompleted is cleared
                    ' before StartFromFile, and the wait loop spins on DoEvents until it turns
                    ' True, which this method never sets itself. Fifty further 10 ms pauses (about
                    ' half a second) follow before the output is touched.
                    Application.DoEvents()
4100:               strInFile = TrackX.FilePath

4120:               booCdRequestPictureFailed = False
4130:               strOutFile = GetTempFileGUID() & strOutEncodeFormat
4140:               bExportCompleted = False
4150:               XPBar0.Value = 0
4160:               lblCurrentFile.Text = "=== Requested Conversion: " & Strings.Left(TrackX.Title, 60).Trim() & " ..."
4170:               Application.DoEvents()

4180:               If ModMain._DebugMode Then ModMain.DebugLog("Converting " & strInFile & " to " & strOutFile & " as " & strOutEncodeFormat & ".")
4190:               If audioSoundRecorder1.StartFromFile(strOutFile, strInFile) <> AudioSoundRecorder.enumErrorCodes.ERR_NOERROR Then
4200:                   Try
4210:                       If ModMain._DebugMode Then ModMain.DebugLog("StartFromFile failed: " & audioSoundRecorder1.LastError.ToString())
4220:                       If strCopyError = "" Then strCopyError = "Conversion error: " & audioSoundRecorder1.LastError.ToString()
4230:                       strCopyError &= "; "
4240:                       lstErrors.Items.Add(strCopyError)
                            ' The recorder's error code is written to the error list without a
                            ' timestamp, unlike the other entries, for example "Conversion error:
                            ' <code>; ".
                            If ModMain._DebugMode Then ModMain.DebugLog(strCopyError)
4250:
                        Catch ex As Exception
4260:
                        End Try
                        ' There is no output to tag or add, so the track is skipped.
                        GoTo NEXT_TRACK
4270:
                    Else
4290:                   Do While bExportCompleted = False
4300:                       Application.DoEvents()
4310:
                        Loop
4320:
4330:                   For iLoop As Integer = 1 To 50
4340:                       Threading.Thread.Sleep(10)
4350:                       Application.DoEvents()
4360:
                        Next
                    End If

4370:               If audioSoundRecorder1.LastError = -83 Then
4380:                   lstErrors.Items.Add(GetTime() & "  Conversion failed: " & TrackX.Title)
4390:                   ModMain.DebugLog("Conversion failed: " & TrackX.Title)
                        ' Only a LastError of -83 after the wait counts as a failed conversion and
                        ' skips the track. Any other value goes on to tagging and adding.
                        GoTo NEXT_TRACK
4400:
                    End If

4410:               Dim lngOutSize As Long = 0
                    Dim lngInSize As Long = 0
                    Dim lngDiff As Long = 0

4420:               If strDestConversion <> "WAV ENCODE" Then
4430:                   If ModMain._DebugMode Then ModMain.DebugLog("Tagging output file")
4440:                   Dim strLyrics As String = ""
4450:                   Try
4460:                       lblCurrentFile.Text = "Tagging: " & Strings.Left(TrackX.Title, 90) & " ..."
4470:                       Application.DoEvents()
4480:                       Dim tagFile As TagLib.File = TagLib.File.Create(strOutFile)
4490:                       Try
4500:                           Try
4510:                               tagFile.Tag.Title = TrackX.Title.ToString()
4520:
                                Catch ex As Exception
4530:
                                End Try
4540:                           Dim strPerformers(0) As String
4550:                           strPerformers(0) = TrackX.Artist
4560:                           Try
4570:                               tagFile.Tag.Performers = strPerformers
4580:
                                Catch ex As Exception
4590:
                                End Try
4600:                           Try
4610:                               tagFile.Tag.Album = TrackX.Album.ToString()
4620:
                                Catch ex As Exception
4630:
                                End Try
4640:                           Try
4650:                               Dim strComposers(0) As String
4660:                               strComposers(0) = TrackX.Composer.ToString()
4670:                               tagFile.Tag.Composers = strComposers
4680:
                                Catch ex As Exception
4690:
                                End Try
4700:                           Try
4710:                               Dim strGenres(0) As String
4720:                               strGenres(0) = TrackX.Genre.ToString()
4730:                               tagFile.Tag.Genres = strGenres
4740:
                                Catch ex As Exception
4750:
                                End Try
4760:                           Try
4770:                               tagFile.Tag.Track = TrackX.TrackNumber
4780:
                                Catch ex As Exception
4790:
                                End Try
4800:                           Try
4810:                               tagFile.Tag.Year = TrackX.Year
4820:
                                Catch ex As Exception
4830:
                                End Try
4840:                           Try
4850:                               tagFile.Tag.Comment = TrackX.Comments.ToString()
4860:
                                Catch ex As Exception
4870:
                                End Try
4880:                           Try
4890:                               tagFile.Tag.Disc = TrackX.DiscNumber
4900:
                                Catch ex As Exception
4910:
                                End Try
4920:                           Try
4930:                               tagFile.Tag.DiscCount = TrackX.TotalDiscCount
4940:
                                Catch ex As Exception
4950:
                                End Try
4960:                           Try
4970:                               tagFile.Tag.TrackCount = TrackX.AlbumTrackCount
4980:
                                Catch ex As Exception
4990:
                                End Try
5000:                           If strLyrics.Trim() <> "" Then
5010:                               Try
5020:                                   tagFile.Tag.Lyrics = strLyrics
5030:
                                    Catch ex As Exception
5040:
                                    End Try
5050:
                                End If
5060:                           tagFile.Save()
5070:                           XPBar0.Value = 100

3570:                           If bolIncludeArtwork Then
                                    ' The network lookup runs only when the menu option is checked
                                    ' and the network is flagged available. A non-empty result is
                                    ' copied to the same path with ".jpg" appended, overwriting
                                    ' any earlier copy, and sPicPath then points at that copy. For
                                    ' example, "C:\T\a.tmp" becomes "C:\T\a.tmp.jpg". Errors are
                                    ' logged only in debug mode.
                                    If frmStart.mnuActionArtworkFromAmazon.Checked Then
3580:                                   lblCurrentFile.Text = "Searching artwork for: " & Strings.Left(TrackX.Title, 90) & " - please wait"
3590:                                   Application.DoEvents()
3600:                                   If ModMain._DebugMode Then ModMain.DebugLog("Requesting album cover")
3610:                                   Try
3620:                                       If ModMain._isNetworkAvailable Then sPicPath = audioDjStudio1.CdAlbumCoverFileGetSync(TrackX.Artist, TrackX.Album, "", AudioDjStudio.enumCdCoverSizes.COVER_SIZE_MEDIUM)
3630:                                       If Not (sPicPath.Trim() = "") And ModMain.GetFileLength(sPicPath) > 0 Then
3640:                                           Try
3650:                                               IO.File.Copy(sPicPath, sPicPath.Trim() & ".jpg", True)
3660:                                               sPicPath = sPicPath.Trim() & ".jpg"
3670:                                               If ModMain._DebugMode Then ModMain.DebugLog("Album cover saved: " & sPicPath & " (ok)")
3680:
                                            Catch ex As Exception
3690:
3700:
                                            End Try
3710:
                                        End If
3720:
                                    Catch ex As Exception
3730:                                   If ModMain._DebugMode Then ModMain.DebugLog("Album cover request failed: " & ex.Message)
3740:
                                    End Try
                                    End If
3750:
                                End If

                                ' Embeds whatever sPicPath holds at this point, which is the
                                ' downloaded cover when the network option also ran. Files of 50
                                ' bytes or less are ignored. The tag's pictures are replaced by a
                                ' single FrontCover image, and the file is saved a second time.
                                ' This happens only on the conversion path and never for WAV.
                                If frmStart.mnuActionArtworkFromSource.Checked Then
5080:                               Try
5090:                                   If IO.File.Exists(sPicPath) Then
5100:                                       Dim fiPic As New IO.FileInfo(sPicPath)
5110:                                       Dim lngPicSize As Long = fiPic.Length
5120:                                       If lngPicSize > 50 Then
5130:                                           If ModMain._DebugMode Then ModMain.DebugLog("Embedding artwork")
5140:                                           Dim tagPic As TagLib.Picture = TagLib.Picture.CreateFromPath(sPicPath)
5150:                                           tagPic.Type = TagLib.PictureType.FrontCover
5160:                                           tagPic.Description = "Cover"
5170:                                           tagFile.Tag.Pictures = New TagLib.IPicture() {tagPic}
5180:                                           tagFile.Save()
5190:                                           lblCurrentFile.Text = "Adding artwork: " & Strings.Left(TrackX.Title, 90) & " ..."
5200:                                           Application.DoEvents()
5210:
                                        End If
5220:                                   If ModMain._DebugMode Then ModMain.DebugLog("Artwork check done")
5230:
                                    End If
5240:
                                Catch ex As Exception
5250:                               If ModMain._DebugMode Then ModMain.DebugLog("Artwork error: " & ex.Message)
5260:
                                End Try
                                End If
5270:
                            Catch ex As Exception
5280:
5290:
                            End Try
5300:
                        Catch ex As Exception
5310:
                        End Try
5320:
                    End If
5330:
                End If

5380:           lblCurrentFile.Text = "Adding to device: " & TrackX.Artist & " - " & TrackX.Title
5390:           Application.DoEvents()
5400:           Threading.Thread.Sleep(50)
5410:           objNewTrack.FilePath = strOutFile
5420:           Threading.Thread.Sleep(50)

                'COPY THE PICTURE TO THE IPOD
5430:           If sPicPath.Trim() <> "" Then
5440:               If IO.File.Exists(sPicPath) And ModMain.GetFileLength(sPicPath) > 0 Then
5450:                   If ModMain._DebugMode Then ModMain.DebugLog("Updated Artwork")
5460:                   Try
5470:                       objNewTrack.ArtworkFile = sPicPath
5480:
                        Catch ex As Exception
5490:                       If ModMain._DebugMode Then ModMain.DebugLog("Cannot copy artwork pic: " & ex.Message)
5500:
                        End Try
5510:                   Threading.Thread.Sleep(10)
5520:
                    End If
5530:
                End If

5540:           Dim ourNewTrack As String = ""
                ' Outcomes of Tracks.Add: a returned FilePath starting with "G" counts as an
                ' unfinished copy, and the track is skipped with the rest of that path logged
                ' ("Gxyz" logs "xyz"). Out-of-space and device-not-found errors end the whole
                ' batch. A duplicate that carries its existing record reuses that record, so it
                ' can still join the playlist. A duplicate without one skips the track.
                If ModMain._DebugMode Then ModMain.DebugLog("File that will be added to iPod: " & objNewTrack.FilePath & " to playlist: " & ModMain._iPodDest.Playlists(0).Name)

5550:           Try
5560:               tTrack = ModMain._iPodDest.Tracks.Add(objNewTrack)
5570:               If Strings.Left(tTrack.FilePath, 1) = "G" Then
                        'FILE HAS NOT FISNISHED COPYING TO THE IPOD FOR SOME UKNOWN REASON
5580:                   ourNewTrack = Mid(tTrack.FilePath, 2, Len(tTrack.FilePath))
5590:                   booInterrupted = False
5600:                   lstErrors.Items.Add(GetTime() & " A1 " & TrackX.Title & " by " & TrackX.Artist)
5610:                   lstErrors.Items.Add(GetTime() & "  A2 " & ourNewTrack)
5620:                   ModMain.DebugLog("FILE DOES NOT EXIST ERR: " & TrackX.Title & " by " & TrackX.Artist)
5630:                   ModMain.DebugLog(" :: " & ourNewTrack)
5640:                   GoTo NEXT_TRACK
                    End If
5650:               booTrackOnDestination = True
5660:
                Catch ex As PodLib.Exceptions.OutOfDiskSpaceException
5670:               booInterrupted = False
5680:               lstErrors.Items.Add(GetTime() & " A1 " & TrackX.Title & " by " & TrackX.Artist)
5690:               lstErrors.Items.Add(GetTime() & " :: " & ex.Message)
5700:               ModMain.DebugLog("ERROR ADDING TRACK TO THE IPOD: " & ex.Message)
5710:               GoTo ALL_DONE
                Catch ex As PodLib.Exceptions.IPodNotFoundException
5730:               booInterrupted = False
5740:               lstErrors.Items.Add(GetTime() & " A1 " & TrackX.Title & " by " & TrackX.Artist)
5750:               lstErrors.Items.Add(GetTime() & " :: " & ex.Message)
5760:               ModMain.DebugLog("ERROR ADDING TRACK TO THE IPOD: " & ex.Message)
5770:               GoTo ALL_DONE
                Catch ex As PodLib.Exceptions.TrackAlreadyExistsException
5790:               If ex.ExistingTrack Is Nothing Then
5800:                   booInterrupted = False
5810:                   lstErrors.Items.Add(GetTime() & " A1 " & TrackX.Title & " by " & TrackX.Artist)
5820:                   lstErrors.Items.Add(GetTime() & " :: " & ex.Message)
5830:                   ModMain.DebugLog("ERROR ADDING TRACK TO THE IPOD: " & ex.Message)
                        ' There is no record to place on a playlist, so the track ends here after
                        ' its error is listed.
                        GoTo NEXT_TRACK
                    End If
5860:               tTrack = ex.ExistingTrack
5870:               booTrackOnDestination = True
5880:
5890:
                End Try

5900:           If tPlayList.IsMaster = False Then
5910:               Try
5920:                   If InStr(LCase(tTrack.Genre), "podcast", CompareMethod.Text) > 0 Then
                            'AUTOMATICALLY GOTO PODCAST PLAYLIST(S) IF GENRE IS SET TO PODCAST
5930:                       tTrack.MediaType = PodLib.Parsers.iTunesDB.MediaType.Podcast
5940:                       tTrack.PodcastFlag = True
                            ' Applies only when the target is not the master playlist. A genre
                            ' containing "podcast" in any case, such as "Tech Podcasts", marks the
                            ' track as podcast media and adds it to "Podcasts" before the chosen
                            ' playlist. An AddTrack error there is logged and the selected
                            ' playlist still gets the track. An error from the lookup itself falls
                            ' to the outer handler, so the selected-playlist add is skipped.
                            Dim playListPodCast As PodLib.Parsers.iTunesDB.Playlist
5950:                       playListPodCast = ModMain._iPodDest.Playlists.GetPlaylistByName("Podcasts")
5960:                       Try
5970:                           playListPodCast.AddTrack(tTrack)
5980:
                            Catch ex As Exception
5990:                           lstErrors.Items.Add(GetTime() & "  " & ex.Message)
6000:                           lstErrors.Items.Add(GetTime() & "  Warning: The track will still copied to the selected playlist.")
6010:                           ModMain.DebugLog("Warning: The track will still copied to the selected playlist." & ex.Message)
6020:
                            End Try
6030:
                        End If
6040:                   Try
6050:                       tPlayList.AddTrack(tTrack)
6060:
                        Catch ex As Exception
6070:                       booInterrupted = False
6080:                       lstErrors.Items.Add(GetTime() & "  " & ex.Message)
6090:                       lstErrors.Items.Add(GetTime() & "  Warning: The track will still copied to the selected playlist.")
6100:                       ModMain.DebugLog("Warning: The track will still copied to the selected playlist." & ex.Message)
6110:
                        End Try
6120:
                    Catch ex As Exception
6130:                   lstErrors.Items.Add(GetTime() & "  " & ex.Message)
6140:                   lstErrors.Items.Add(GetTime() & "  Warning: The track will still copied to the selected playlist.")
6150:                   ModMain.DebugLog("Warning: The track will still copied to the selected playlist." & ex.Message)
6160:
                    End Try
6170:
                End If

' Skipped tracks jump here too, so temp cleanup, progress and the cancel check run for every track
' that does not end the batch. For example, track 3 of 8 gives 37.5, which CInt rounds to 38.
' userStop is checked only at this point, so a cancel request takes effect between tracks.
NEXT_TRACK:
                ' A converted temporary output is on the device by now, or was not added, so it goes.
                If booConvert Then
                    Try
                        IO.File.Delete(strOutFile)
                    Catch ex As Exception
                    End Try
                End If
                'UPDATE OVERALL TRACK LIST (COPYTRACKS2) PROGRESS
                Dim iPerc As Long
6190:           iPerc = CInt((iTrackCount / ModMain._CopyFileTracks.Count) * 100)

6200:           XPBar2.Value = iPerc
6210:           Application.DoEvents()

6320:           If userStop = True Then
6330:               cmdCancel.Enabled = False
6340:               lstErrors.Items.Add(GetTime() & "  OPERATION CANCELLED BY USER.")
6350:               ModMain.DebugLog("=== OPERATION CANCELLED BY USER. ===")
6360:               GoTo ALL_DONE
                End If
6380:           xbarLoop.Value = 100
6390:
            Next

6400:       lblCurrentFile.Text = "Saving file to iPod ...."
6410:       Application.DoEvents()
6420:       Threading.Thread.Sleep(250)

' Reached after the loop or by a batch-ending jump (playlist creation failure, out of space,
' device missing, or user cancel). A SaveChanges error is logged, not raised, and EndSync is
' called whether or not saving worked.
ALL_DONE:
6430:       Try
                If ModMain._DebugMode Then ModMain.DebugLog("Playlist 0: " & ModMain._iPodDest.Playlists(0).Name)
6440:           ModMain._iPodDest.SaveChanges()
                If ModMain._DebugMode Then ModMain.DebugLog("=== SAVED CHANGES ===")
6450:
            Catch ex As Exception
6460:           lstErrors.Items.Add(GetTime() & "  Error saving changes")
6470:           ModMain.DebugLog("ERROR SAVING CHANGES: " & ex.Message)
6480:
            End Try

6490:       XPBar1.Value = 100
6500:       XPBar0.Value = 100
6510:       XPBar2.Value = 100

6520:       ModMain._iPodDest.FileSystem.EndSync()

6530:       lblCurrentFile.Text = "Saving file to iPod ...."
6540:       Application.DoEvents()

            ' The combo is refilled with "MASTER (LIBRARY)" plus each ordinary playlist, leaving
            ' out master, podcast and smart playlists. The prior text is then restored. The song
            ' view is rebound to that playlist's BindingTrackList, or to Playlists(0) when the
            ' text is the master entry or no longer names a playlist.
            Dim oMasterPlaylist As PodLib.Parsers.iTunesDB.Playlist
6550:       oMasterPlaylist = Nothing

6560:       Dim strDestListSelection As String = frmStart.cboDestPlaylists.Text

            'RESET OUTPUT PLAYLISTS
            '-------------------
            '*** AUTO UPDATE PLAY LISTS ON THE DESTINATION COMBO BOX
6570:       frmStart.cboDestPlaylists.Items.Clear()

6700:       frmStart.cboDestPlaylists.Items.Clear()
6710:       frmStart.cboDestPlaylists.Items.Add("MASTER (LIBRARY)")
6720:       For Each ToPlaylist As PodLib.Parsers.iTunesDB.Playlist In ModMain._iPodDest.Playlists
6730:           If ToPlaylist.IsMaster = False And ToPlaylist.IsPodcastPlaylist = False And ToPlaylist.IsSmartPlaylist = False Then
6740:               frmStart.cboDestPlaylists.Items.Add(ToPlaylist.Name)
6750:
                ElseIf ToPlaylist.IsMaster = True Then
6760:               oMasterPlaylist = ToPlaylist
6770:
                End If
6780:
            Next

6800:       frmStart.cboDestPlaylists.Text = strDestListSelection

6810:       If strDestListSelection.Trim.ToUpper = "MASTER (LIBRARY)" OrElse ModMain._iPodDest.Playlists.GetPlaylistByName(strDestListSelection) Is Nothing Then
6820:           frmStart.olvDestSongs.DataSource = ModMain._iPodDest.Playlists(0)
6830:
            Else
                'Reload destination playlist
6840:           Dim oSelectedPlaylist As PodLib.Parsers.iTunesDB.Playlist = ModMain._iPodDest.Playlists.GetPlaylistByName(strDestListSelection)
6850:           frmStart.olvDestSongs.DataSource = oSelectedPlaylist.BindingTrackList
6860:
            End If

6870:       lblCopying.Text = "VIEW ALL DEVICES"
6880:       cmdCancel.Text = "Close"

6890:       If lstErrors.Items.Count > 0 Then
                ' The form grows to 410 pixels high to reveal the error list only when at least
                ' one message was recorded.
                Me.Height = 410
                lstErrors.Visible = True
            End If
6900:       lstErrors.Refresh()

6910:       cmdCancel.Enabled = True

6920:       lblCurrentFile.Text = "Started: " & strCopyRequestStartTime & " - Finishing - " & GetTime()
6930:       Me.Refresh()

6940:       frmStart.Refresh()

6950:       lblCopying.Text = "VIEW ALL DEVICES"
6960:       cmdCancel.Text = "Close"

6970:       ModMain.DebugLog("complete")
6980:       ModMain.DebugLog("========================================")

6990:       ModMain._bInCopyFunction = False

7000:       cmdCancel.Enabled = True
7010:       Me.Cursor = Cursors.Default
7020:       tmrTimer1.Enabled = False
7030:       xbarLoop.Value = 100
            ' Swapping in the static image stops the busy animation, matching the end of tmrTimer1
            ' and the reset progress bar.
            picAnimateBalls.Image = My.Resources.Resources.static_progress

            If ModMain._DebugMode Then ModMain.DebugLog("====================================")
            If ModMain._DebugMode Then ModMain.DebugLog("=== Copy to Device finished. ===")
            If ModMain._DebugMode Then ModMain.DebugLog("====================================")

            ' Four fixed names in the system temp folder are removed. Kill raises an error when a
            ' file is absent, so each delete gets its own empty handler, and one missing file does
            ' not block the others.
            Try
                Kill(IO.Path.GetTempPath() & "tempmp3.dat")
            Catch ex As Exception
            End Try
            Try
                Kill(IO.Path.GetTempPath() & "tempwav.dat")
            Catch ex As Exception
            End Try
            Try
                Kill(IO.Path.GetTempPath() & "tempm4a.dat")
            Catch ex As Exception
            End Try
            Try
                Kill(IO.Path.GetTempPath() & "temppic.dat")
            Catch ex As Exception
            End Try

7040:       If ModMain._DebugMode Then ModMain.DebugLog("===  CopyToDevice() COMPLETE  ===")
7050:
        Catch ex As Exception
            ' Any exception not caught inside the method lands here. The log gets the error
            ' description and Erl(), the most recent numeric label reached, and the exception goes
            ' to ReportCrash. Steps after the failure point do not run.
            ModMain.DebugLog(Err.Description & " " & Erl())
7060:       ReportCrash(ex)
7070:
        End Try
    End Sub

End Class
