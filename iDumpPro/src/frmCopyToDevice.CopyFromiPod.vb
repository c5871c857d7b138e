Imports System.IO
Imports System.Threading

Partial Public Class frmCopyToDevice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole copy once when tmrStart fires, since its first step disables the timer.
    ''' Everything happens on the UI thread. The DoEvents calls keep the form painting and let
    ''' Cancel set userStop between tracks. For each entry in _CopyTracks it checks the source
    ''' path, finds the destination playlist, builds a NewTrack, picks artwork, copies or
    ''' converts the file, tags it, adds it to the destination library and then to the playlist.
    ''' The run always ends by saving the destination library and refreshing the playlist
    ''' combos.
    ''' </summary>
    Private Sub tmrStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStart.Tick
        Dim strConvertError As String
        ' Stays True except for "WAV 16 bit Stereo". When False, the online cover lookup
        ' further down is skipped.
        Dim booIncludeArtwork As Boolean
        ' False only for "None", which means a straight file copy. True means converting
        ' through audioSoundRecorder1. Combo text matching no case leaves booConvert True and
        ' strFileExtension empty, and the recorder keeps whatever encode settings it already
        ' had.
        Dim booConvert As Boolean
        Dim strFileExtension As String
        Dim strEncodeQuality As String
        Dim strEncodeFormat As String
        Dim CopyOK As Boolean
        Dim lngCopyProgress As Long
        Dim strOldpls As String
        ' The file handed to Tracks.Add. It is the source path on the device, a temp copy of
        ' it, or the converted output.
        Dim sSourceFilePath As String
        Dim sTempiPodPath As String
        Dim strNewPlaylist As String
        ' Holds the text after the leading ":" of a rejected destination path, for the error
        ' list.
        Dim sDestPlaylist As String

1620:       tmrStart.Enabled = False
1630:       XPBar0.Value = 0
1640:       XPBar1.Value = 0
1650:       XPBar2.Value = 0

        If _DebugMode Then DebugLog("########################################")
        If _DebugMode Then DebugLog("Starting Copy function")
        If _DebugMode Then DebugLog("########################################")

1660:       booIncludeArtwork = True
1670:       If _DebugMode Then DebugLog("Setting Verify copy variable")

1680:       strEncodeFormat = ""
        ' Only logged. The MP3 and AAC settings below read frmStart.cboQuality, a different
        ' combo.
        strEncodeQuality = ""

1690:       booConvert = True
1700:       strFileExtension = ""
1710:       _bInCopyFunction = True
1720:       tmrTimer1.Enabled = True
1730:       'Check if copy mode is Copy and Verify
1740:       If frmStart.mnuCopyModeFull.Checked Then
            'Copy and Verify mode
1750:           _iPod.FileSystem.FailsafeMode = True
1760:       Else
            'buffer mode
1770:           _iPod.FileSystem.FailsafeMode = False
1780:       End If

1790:       Try
            'Determine encoding format and settings
            Dim fMain As frmStart
1800:           fMain = frmStart

1810:           strEncodeFormat = fMain.cboDestConversion.Text
1820:           strEncodeQuality = fMain.cboDestEncQuality.Text

1830:           If _DebugMode Then DebugLog("Destination conversion format is: ")

1840:           Select Case strEncodeFormat
                ' The case labels must match the combo entries exactly. MP3 and AAC also
                ' depend on cboQuality holding one of the three listed words; any other word
                ' leaves the preset or quality as it was.
                Case "None"
                    'Its PCM wav file, disable lame
1850:                   booConvert = False
1860:                   strFileExtension = ""
1870:                   If _DebugMode Then DebugLog("None")

1880:               Case "WAV 16 bit Stereo"
1890:                   booIncludeArtwork = False
1900:                   strFileExtension = ".wav"

                    'Set format settings
1910:                   audioSoundRecorder1.EncodeFormats.ForRecording = AudioSoundRecorder.enumEncodingFormats.ENCODING_FORMAT_WAV
1920:                   audioSoundRecorder1.EncodeFormats.WAV.EncodeMode = AudioSoundRecorder.enumWavEncodeModes.WAV_ENCODE_PCM
1930:                   If _DebugMode Then DebugLog("** Consider WAV encoding interface usage")

1940:               Case "MP3"
                    'Its MP3 format
1950:                   strFileExtension = ".mp3"

                    'Set format settings
1960:                   audioSoundRecorder1.EncodeFormats.ForRecording = AudioSoundRecorder.enumEncodingFormats.ENCODING_FORMAT_MP3
1970:                   audioSoundRecorder1.EncodeFormats.MP3.EncodeMode = AudioSoundRecorder.enumMp3EncodeModes.MP3_ENCODE_PRESETS

                    'Determine compression quality
1980:                   If frmStart.cboQuality.Text = "Extreme" Then
1990:                       audioSoundRecorder1.EncodeFormats.MP3.Preset = AudioSoundRecorder.enumMp3EncodePresets.MP3_PRESET_INSANE
2000:                   ElseIf frmStart.cboQuality.Text = "Insane" Then
2010:                       audioSoundRecorder1.EncodeFormats.MP3.Preset = AudioSoundRecorder.enumMp3EncodePresets.MP3_PRESET_EXTREME
2020:                   ElseIf frmStart.cboQuality.Text = "High" Then
2030:                       audioSoundRecorder1.EncodeFormats.MP3.Preset = AudioSoundRecorder.enumMp3EncodePresets.MP3_PRESET_STANDARD
2040:                   End If
2050:                   If _DebugMode Then DebugLog("** Consider MP3 encoding interface usage")

2060:               Case "AAC (MP4)"
2070:                   strFileExtension = ".m4a"

                    'Set format settings
2080:                   audioSoundRecorder1.EncodeFormats.ForRecording = AudioSoundRecorder.enumEncodingFormats.ENCODING_FORMAT_AAC
2090:                   audioSoundRecorder1.EncodeFormats.AAC.EncodeMode = AudioSoundRecorder.enumAacEncodeModes.AAC_ENCODE_VBR
2100:                   audioSoundRecorder1.EncodeFormats.AAC.WrapInMP4 = True

                    'Determine compression quality
2110:                   If frmStart.cboQuality.Text = "Extreme" Then
2120:                       audioSoundRecorder1.EncodeFormats.AAC.Quality = 500
2130:                   ElseIf frmStart.cboQuality.Text = "Insane" Then
2140:                       audioSoundRecorder1.EncodeFormats.AAC.Quality = 300
2150:                   ElseIf frmStart.cboQuality.Text = "High" Then
2160:                       audioSoundRecorder1.EncodeFormats.AAC.Quality = 200
2170:                   End If

2180:                   If _DebugMode Then DebugLog("** Consider WAV encoding interface usage")
2190:           End Select
2200:           fMain = Nothing

2210:           If _DebugMode Then DebugLog("Converting via " & strEncodeFormat & " @ " & strEncodeQuality)

            ' Overall percent for XPBar2. An empty _CopyTracks never enters the loop, so the
            ' division by Count never runs with zero.
            Dim lngOverallPerc As Long
            Dim sStartTime As String
            Dim sSongConversionTime As String
            Dim sSongCopyTime As String
            Dim sSongTotalTime As String
            Dim sThisTrackSourceFile As String

2220:
2230:           lngCopyProgress = 0
2240:           CopyOK = False
2250:           sStartTime = ""
            sSongCopyTime = ""
            sSongTotalTime = ""
            sThisTrackSourceFile = ""
            sTempiPodPath = ""
            strOldpls = ""

            ' GetTime runs first, so the start time is kept even if StartSync throws. Any
            ' failure here is swallowed, the loop runs anyway, and EndSync is still called
            ' after it.
            Try
2260:               sStartTime = GetTime()
2270:               _iPodDest.FileSystem.StartSync()
            Catch ex As Exception

            End Try

2280:           sSourceFilePath = ""
            ' FailsafeMode is read inside the loop to drive the per-file bars, so it must be
            ' set on both devices before the loop starts. This repeats the earlier source-only
            ' setting and also covers the destination.
            Try
2290:               If frmStart.mnuCopyModeBuffer.Checked Then
2300:                   _iPod.FileSystem.FailsafeMode = False
2310:                   _iPodDest.FileSystem.FailsafeMode = False

2320:                   If _DebugMode Then DebugLog("Copy mode is buffer")
2330:               Else
2340:                   If _DebugMode Then DebugLog("Copy mode is verify")
2350:                   _iPod.FileSystem.FailsafeMode = True
2360:                   _iPodDest.FileSystem.FailsafeMode = True
2370:               End If
            Catch ex As Exception

            End Try

            ' Second(Now) gives 0 to 59. The value is set once per run and used only as a
            ' fallback title suffix, so 7 becomes "-0007". Every track in this run that needs
            ' the fallback gets the same suffix.
            Dim lngSecond As Long
2380:           lngSecond = 0
            Try
                lngSecond = Second(DateTime.Now)
            Catch ex As Exception
            End Try

            Try
                ' Clears the source list's selection before the loop starts highlighting
                ' tracks one at a time.
                frmStart.olvSongs.DeselectAll()
            Catch ex As Exception

            End Try

2390:           For Each oThisTrack As PodLib.Parsers.iTunesDB.Track In _CopyTracks

                ' Scrolls to and highlights the current source track. UI failures here are
                ' ignored so they never stop the copy.
                Try
2392:                   With frmStart.olvSongs
2394:                       .EnsureModelVisible(oThisTrack)
2396:                       .SelectObject(oThisTrack, True)
                    End With
                Catch ex As Exception

                End Try

2400:               If _DebugMode Then DebugLog("Current source selected for copy is " & oThisTrack.Title)
2410:               XPBar0.Value = 0
                ' Reset for each track. Set True when Tracks.Add returned a usable track or
                ' the device already had the track.
                Dim bTrackOnDevice As Boolean
2420:               bTrackOnDevice = False

2430:               sSongConversionTime = ""
2440:               strNewPlaylist = ""
2450:               lngCopyProgress = lngCopyProgress + 1

2460:               lblCopying.Text = "Coping track " & CStr(lngCopyProgress) & " of " & _CopyTracks.Count
2470:               lblCurrentFile.Text = oThisTrack.Artist & " ~ " & oThisTrack.Title
2480:               System.Windows.Forms.Application.DoEvents()

2490:               If Trim(oThisTrack.FilePath) = "" Then
2500:                   lstErrors.Items.Add(GetTime() & "Error with file path")
2510:                   lstErrors.Items.Add(GetTime() & " Bad information found for song:" & oThisTrack.Title & " by " & oThisTrack.Artist)

2520:                   DebugLog("Error with file path")
2530:                   DebugLog("Bad information found for song:" & oThisTrack.Title & " by " & oThisTrack.Artist)
2540:                   GoTo NextSong
2550:               End If

                'Check if source file exists or not
2560:               If Not (_iPod.FileSystem.FileExists(_iPod.FileSystem.DriveLetter & oThisTrack.FilePath)) Then
2570:                   lstErrors.Items.Add(GetTime() & "Error with file path")
2580:                   lstErrors.Items.Add(GetTime() & " Bad information found for song:" & oThisTrack.Title & " by " & oThisTrack.Artist)

2590:                   DebugLog("Error with file path")
2600:                   DebugLog("Bad information found for song:" & oThisTrack.Title & " by " & oThisTrack.Artist)
2610:                   GoTo NextSong
2620:               End If

                ' These cleaned names only build the artwork temp file name,
                ' GetTempDirectory\artist-album-new.png. Tracks with the same artist and album
                ' write to the same file, and each track overwrites the last. With both names
                ' missing the file is "----new.png".
                Dim sArtistFromFileName As String
                Dim sAlbumFromFilename As String
                Dim sTitleFromFileName As String

2630:
2640:               sSourceFilePath = ""
                strConvertError = ""

2650:               sArtistFromFileName = GetCleanFile(Trim(oThisTrack.Artist), False, True)
2660:               sAlbumFromFilename = GetCleanFile(Trim(oThisTrack.Album), False, True)
2670:               sTitleFromFileName = GetCleanFile(Trim(oThisTrack.Title), False, True)

                ' The title fallback applies only to Nothing. An empty title stays empty,
                ' while an empty artist or album becomes "-" just below.
                Try
2680:                   If sArtistFromFileName Is Nothing Then sArtistFromFileName = ""
2690:                   If sAlbumFromFilename Is Nothing Then sAlbumFromFilename = ""
2700:                   If sTitleFromFileName Is Nothing Then sTitleFromFileName = "-" & Format(lngSecond, "0000")
                Catch ex As Exception

                End Try

2710:               If sArtistFromFileName.Trim() = "" Then sArtistFromFileName = "-"
2720:               If sAlbumFromFilename.Trim() = "" Then sAlbumFromFilename = "-"

                Dim oDestPlaylist As PodLib.Parsers.iTunesDB.Playlist

2730:               oDestPlaylist = Nothing

2740:               If _DebugMode Then DebugLog("Getting the assigned playlist")
                'Grab the playlist from the current combo index
2750:               If frmStart.cboDestPlaylists.Text.Trim().ToUpper() = "None" Or frmStart.cboDestPlaylists.Text.Trim().ToUpper() = "NONE" Then
2760:                   For Each localPlaylist As PodLib.Parsers.iTunesDB.Playlist In _iPodDest.Playlists
2770:                       If localPlaylist.IsMaster Then
2780:                           oDestPlaylist = localPlaylist
2790:                           GoTo dest
2800:                       End If
2810:                   Next localPlaylist

' Reached by GoTo from inside the For Each when the master playlist is found. If the device has no
' master, oDestPlaylist stays Nothing, and the block below creates a playlist named after the
' combo text.
dest:
2820:               Else

                    ' If the name lookup throws, the first playlist is used and both outcomes
                    ' are listed. If the lookup returns Nothing without throwing, the playlist
                    ' is created further down instead.
                    Try
2830:                       oDestPlaylist = _iPodDest.Playlists.GetPlaylistByName(frmStart.cboDestPlaylists.Text.Trim())

                    Catch exNotFound As Exception

                        If _DebugMode Then DebugLog("Destination playlist lookup failed when aditional playlists disabled. playlist: " & frmStart.cboDestPlaylists.Text.Trim())

2832:                       oDestPlaylist = _iPodDest.Playlists(0)
2834:                       lstErrors.Items.Add(GetTime() & "Destination playlist lookup failed when aditional playlists disabled. Playlist name: " & frmStart.cboDestPlaylists.Text.Trim())
2836:                       lstErrors.Items.Add(GetTime() & "Using default playlist:" & oDestPlaylist.Name)
                    End Try
2840:               End If

2842:               If frmStart.cboDestPlaylists.Text.Trim() = "" Then
2844:                   oDestPlaylist = _iPodDest.Playlists(0)
2846:                   frmStart.olvDestSongs.DataSource = oDestPlaylist.BindingTrackList
                End If

2850:               If oDestPlaylist Is Nothing Then

2860:                   Try
2870:                       oDestPlaylist = _iPodDest.Playlists.Add(frmStart.cboDestPlaylists.Text.Trim())
2880:                       frmStart.olvDestSongs.DataSource = oDestPlaylist.BindingTrackList
2890:                   Catch eAdd As Exception
                        ' A failed playlist creation ends the whole run, not just this track.
                        ' ExitTrackLoop still saves the tracks added before it.
                        If _DebugMode Then
                            DebugLog(oThisTrack.Title & " was not added to destination playlist '" & frmStart.cboDestPlaylists.Text.Trim & "'.  Error message: " & eAdd.Message & " Error line: " & Erl())
                        End If

                        'Add this error message to the global error listbox
2900:                       lstErrors.Items.Add(GetTime() & "- " & oThisTrack.Title & " was not added to destination playlist '" & frmStart.cboDestPlaylists.Text.Trim & "'.  Error message: " & eAdd.Message)
2910:                       lstErrors.Items.Add(GetTime() & " Unable to create additional source playlist.")
2920:                       DebugLog("Unable to create additional source playlist." & vbCrLf & " Error message: " & eAdd.Message)

2930:                       GoTo ExitTrackLoop
2940:                   End Try
2950:               End If

                ' oFileTrack describes the file to add, and oDestTrack is what the destination
                ' library hands back. Only tracks the destination playlist does not already
                ' contain are built and copied. The others fall straight through to the
                ' progress update at NextSong.
                Dim oFileTrack As PodLib.NewTrack
                Dim oTempDestTrack As PodLib.Parsers.iTunesDB.Track
                Dim oDestTrack As PodLib.Parsers.iTunesDB.Track

2960:               oTempDestTrack = Nothing
2970:               oDestTrack = Nothing

2980:               If _DebugMode Then DebugLog("" & oThisTrack.Title & "" & oDestPlaylist.Name)

2990:               If oDestPlaylist.ContainsTrack(oThisTrack) Then
3000:                   If _DebugMode Then DebugLog("")
3010:               Else
3020:                   If _DebugMode Then DebugLog("Setting file information for temp track that will be used to add to device")

                    'Track does not exist on device
3030:                   oFileTrack = New PodLib.NewTrack

                    Dim bIsVideo As Boolean

                    'Check - are we copying music or video files
3040:                   oFileTrack.IsVideo = oThisTrack.IsVideo
3050:                   bIsVideo = oThisTrack.IsVideo

3060:                   CopyOK = True

3070:                   oFileTrack.Album = oThisTrack.Album
3080:                   oFileTrack.AlbumArtist = oThisTrack.AlbumArtist
3090:                   oFileTrack.AlbumTrackCount = oThisTrack.AlbumTrackCount
3100:                   oFileTrack.Artist = oThisTrack.Artist
3110:                   oFileTrack.Bitrate = oThisTrack.Bitrate
3120:                   oFileTrack.Comments = oThisTrack.Comment
3130:                   oFileTrack.Composer = oThisTrack.Composer
3140:                   oFileTrack.DescriptionText = oThisTrack.DescriptionText
3150:                   oFileTrack.DiscNumber = oThisTrack.DiscNumber
3160:                   oFileTrack.FilePath = oThisTrack.FilePath
3170:                   oFileTrack.Genre = oThisTrack.Genre
3180:                   oFileTrack.Length = oThisTrack.Length.MilliSeconds
3190:                   oFileTrack.Title = oThisTrack.Title
3200:                   oFileTrack.TotalDiscCount = oThisTrack.TotalDiscCount
3210:                   oFileTrack.TrackNumber = oThisTrack.TrackNumber
3220:                   oFileTrack.Year = oThisTrack.Year

3230:                   If _DebugMode Then DebugLog("Check and get artwork")

3240:                   Try

3250:                       If oThisTrack.Artwork.Count > 0 Then

3260:                           If _DebugMode Then DebugLog("Track has artwork assigned to it. Determine the best and order and save to temp location.")
3270:                           System.Windows.Forms.Application.DoEvents()

                            Dim sTempPicPath As String
3280:                           sTempPicPath = ""
                            ' Picks the widest artwork entry, and a tie keeps the earlier
                            ' index. Widths 300, 600, 600 choose index 1. If reading a width
                            ' throws, the widest entry seen so far is kept, or index 0 when
                            ' there is none.
                            Dim lngLargestWidth As Long
                            Dim lngBest As Long
                            Dim lngIdx As Long
3290:                           lngBest = 0
                            lngLargestWidth = 0
                            lngIdx = 0

3300:                           Try
3310:                               For lngIdx = 0 To oThisTrack.Artwork.Count - 1
3320:                                   If CLng(oThisTrack.Artwork.Item(lngIdx).Width) > lngLargestWidth Then
3330:                                       lngLargestWidth = oThisTrack.Artwork.Item(lngIdx).Width
3340:                                       lngBest = lngIdx
3350:                                   End If
3360:                               Next lngIdx
3370:                           Catch ex As Exception

3380:                           End Try

3390:                           Try
                                'Instead of saving to tags for TS, must save to a picture file seperatly
                                'Then link that in for adding to iDevice track
                                Dim objTmp As Bitmap
3400:                               objTmp = oThisTrack.Artwork.Item(lngBest).LoadFromFile()
3410:                               sPicPath = GetTempDirectory() & "\" & sArtistFromFileName & "-" & sAlbumFromFilename & "-new.png"

3420:                               objTmp.Save(sPicPath)

3430:                               Thread.Sleep(20)
3440:                               If _DebugMode Then DebugLog("Save picture to temp folder path: " & sPicPath)

3450:                           Catch ex As Exception
3460:                               If _DebugMode Then DebugLog("Could not save artwork path to tag. Empty path for now! Error message: " & ex.Message)
3470:                               sPicPath = ""
3480:                           End Try
3490:                       Else
3500:                           If _DebugMode Then DebugLog("Track has no artwork, skip this.")
3510:                           sPicPath = ""
3520:                       End If

3530:                   Catch exr As Exception

3540:                       If _DebugMode Then DebugLog( _
                              "Track artwork operation failed. This could mean the track has no artwork, or an error occured." _
                              )
3550:                       sPicPath = ""
3560:                   End Try

3570:                   If sPicPath.Trim() = "" And booIncludeArtwork Then
3580:                       lblCurrentFile.Text = "Getting best artwork for " & Strings.Left(oThisTrack.Title, 90) & ". Standby..."
3590:                       System.Windows.Forms.Application.DoEvents()
3600:                       If _DebugMode Then DebugLog("Attempting to get art from amazon")

                        ' The online lookup runs only when no local artwork was saved, the
                        ' output is not WAV, this menu is checked and the network flag is set.
                        ' The downloaded file is copied beside itself with "-new.png"
                        ' appended, so "a.jpg" becomes "a.jpg-new.png", and sPicPath moves to
                        ' the copy. If the copy fails, sPicPath keeps the downloaded path.
                        If frmStart.mnuActionArtworkFromAmazon.Checked Then
3610:                           Try
3620:                               If _isNetworkAvailable Then sPicPath = audioDjStudio1.CdAlbumCoverFileGetSync(oThisTrack.Artist, oThisTrack.Album, "", AudioDjStudio.enumCdCoverSizes.COVER_SIZE_LARGE)

3630:                               If sPicPath.Trim() <> "" And GetFileLength(sPicPath) > 0 Then
3640:                                   Try
3650:                                       File.Copy(sPicPath, sPicPath.Trim() & "-new.png", True)
3660:                                       sPicPath = sPicPath.Trim() & "-new.png"

3670:                                       If _DebugMode Then DebugLog("now artwork file to be used at: " & sPicPath & ".  Its recommended that this file be located at: C:\Documents and Settings\<userid>\Local Settings\Temporary Internet Files\Content.IE4\<random path>\<file name>.jpg")

3680:                                   Catch ex As Exception
3690:
3700:                                   End Try
3710:                               End If

3720:                           Catch ex As Exception

3730:                               If _DebugMode Then DebugLog("Unable to get art from Amazon: " & ex.Message)
3740:                           End Try
                        End If

3750:                   End If

3760:                   If _iPod.FileSystem.FailsafeMode Then XPBar0.Value = 0

3770:                   If booConvert = False Then
                        'Its straight file copy
                        'Source track start, ok. Do normal copy operators now.
3780:                       If _iPod.FileSystem.DriveLetter = " @ " Then
                            'Copy to and from devices via local temp drive
3790:                           If _DebugMode Then DebugLog("Drive letters do not match")

                            ' The source is first copied to a GUID-named temp file that keeps
                            ' the source extension. Any existing file of that name is deleted
                            ' first, and a failed delete is ignored. A failed copy skips the
                            ' track.
                            Dim sTempCopyFile As String
3800:                           sTempCopyFile = GetTempFileGUID() & Path.GetExtension(oThisTrack.FilePath)

3802:                           If File.Exists(sTempCopyFile) Then
                                Try
3804:                                   File.Delete(sTempCopyFile)
                                Catch ex As Exception

                                End Try

                            End If

3810:                           Try
                                'Means its preserve filename
3820:                               _iPod.FileSystem.CopyFileFromDevice(_iPod.FileSystem.DriveLetter & oThisTrack.FilePath, sTempCopyFile)

3830:                               If _DebugMode Then DebugLog("Copy to temp file was OK")

3840:                           Catch ex As Exception
3850:                               lstErrors.Items.Add(GetTime() & "Could not copy track." & ex.Message)
3860:                               lstErrors.Items.Add(GetTime() & " Unable to create additional source playlist.")

3870:                               DebugLog("Could not copy track." & ex.Message)
3880:                               GoTo NextSong
3890:                           End Try

3900:                           sSourceFilePath = sTempCopyFile
3910:                       Else
3920:                           XPBar0.Value = 100
                            ' No temp copy is made here. The file on the source device goes to
                            ' Tracks.Add as it stands, and the per-file bar jumps to 100.
                            System.Windows.Forms.Application.DoEvents()
3930:                           sSourceFilePath = _iPod.FileSystem.DriveLetter & oThisTrack.FilePath
3940:                       End If

3950:                   Else

                        'Transcode time
                        Dim sTranSourceCopy As String
3960:                       sTranSourceCopy = GetTempFileGUID() & Path.GetExtension(oThisTrack.FilePath)

3970:                       If _iPod.FileSystem.DriveLetter = " @ " Then
                            'Send the file to the destento get local copy of it for conversion
3980:                           If _DebugMode Then DebugLog("Drive letters do not match")
3990:                           Try
                                'Means its preserve filename
4000:                               _iPod.FileSystem.CopyFileFromDevice(_iPod.FileSystem.DriveLetter & oThisTrack.FilePath, sTranSourceCopy)

4010:                               If _DebugMode Then DebugLog("Copy to temp file was OK")
4020:                           Catch ex As Exception
4030:                               lstErrors.Items.Add(GetTime() & "Could not copy track." & ex.Message)
4040:                               lstErrors.Items.Add(GetTime() & " Unable to create additional source playlist.")

4050:                               DebugLog("Could not copy track." & ex.Message)
4060:                               GoTo NextSong
4070:                           End Try
4080:                       Else
4090:                           XPBar0.Value = 100
                            ' The conversion reads the source file on the device directly,
                            ' without a temp copy.
                            System.Windows.Forms.Application.DoEvents()
4100:                           sTranSourceCopy = _iPod.FileSystem.DriveLetter & oThisTrack.FilePath
4110:                       End If

4120:                       booCdRequestPictureFailed = False

4130:                       sSourceFilePath = GetTempFileGUID() & strFileExtension
4140:                       bExportCompleted = False
4150:                       XPBar0.Value = 0

4160:                       lblCurrentFile.Text = "Converting via " & Strings.Left(oThisTrack.Title, 60).Trim() & ". Standby..."

4170:                       System.Windows.Forms.Application.DoEvents()

4180:                       If _DebugMode Then DebugLog("Converting source file " & sTranSourceCopy & "' to '" & sSourceFilePath & "' @ " & strFileExtension & "")

                        'Start the export conversion process
4190:                       If audioSoundRecorder1.StartFromFile(sSourceFilePath, sTranSourceCopy) <> AudioSoundRecorder.enumErrorCodes.ERR_NOERROR Then

4200:                           Try
4210:                               If _DebugMode Then DebugLog("Error code: " & audioSoundEditor1.LastError.ToString())
4220:                               If strConvertError = "" Then strConvertError = "Conversion Error: " & audioSoundRecorder1.LastError.ToString()
4230:                               strConvertError = strConvertError & vbCrLf & "Could not convert the file to the requested format."
4240:                               lstErrors.Items.Add(strConvertError)
                                ' A failed start is listed and, with no output to tag or add,
                                ' the track is skipped.
                                If _DebugMode Then DebugLog(strConvertError)
4250:                           Catch ex As Exception

4260:                           End Try
                            GoTo NextSong

4270:                       Else
4290:                           While bExportCompleted = False
4300:                               System.Windows.Forms.Application.DoEvents()
4310:                           End While

4320:
4330:                           For m As Integer = 1 To 50
4340:                               Thread.Sleep(10)
4350:                               System.Windows.Forms.Application.DoEvents()
4360:                           Next

                        End If

4370:                       If audioSoundRecorder1.LastError = -83 Then
4380:                           lstErrors.Items.Add(GetTime() & " DRM protected file: " & oThisTrack.Title)
4390:                           DebugLog("DRM protected file: " & oThisTrack.Title)
                            GoTo NextSong
4400:                       End If

                        ' Tagging runs only on converted output that is not WAV, so a "None"
                        ' straight copy is never re-tagged. If TagLib cannot open the output,
                        ' the failure is swallowed and the track is still added untagged.
                        Dim f As Long
                        Dim thisTs As Long
                        Dim f2 As Long
                        Dim sLyrics As String

4410:                       f = 0
                        thisTs = 0
                        f2 = 0

                        'Proecss only of encode format is not WAV file.
                        'Avoid tag marking only if wav format (this tag cannot be working with WAV format).
4420:                       If strEncodeFormat <> "WAV 16 bit Stereo" Then

4430:                           If _DebugMode Then DebugLog("")
4440:                           sLyrics = ""

4450:                           Try
4460:                               lblCurrentFile.Text = "Tag editing via " & Strings.Left(oThisTrack.Title, 90) & ". Standby..."
4470:                               System.Windows.Forms.Application.DoEvents()

4480:                               Dim tagFile As TagLib.File = TagLib.File.Create(sSourceFilePath)

4490:                               Try
4500:                                   Try
4510:                                       tagFile.Tag.Title = oThisTrack.Title.ToString()
4520:                                   Catch ex As Exception

4530:                                   End Try

                                    ' Each field has its own Try, so a Nothing property whose
                                    ' ToString throws skips only that field. The file is saved
                                    ' once with the text tags. When the artwork file is over
                                    ' 50 bytes, it is saved again with that image as the only
                                    ' picture, replacing any already in the file.
                                    Dim tempPerformer() As String
4540:                                   tempPerformer = New String(0) {}
4550:                                   tempPerformer(0) = oThisTrack.Artist

4560:                                   Try
4570:                                       tagFile.Tag.Performers = tempPerformer
4580:                                   Catch ex As Exception

4590:                                   End Try

4600:                                   Try
4610:                                       tagFile.Tag.Album = oThisTrack.Album.ToString()
4620:                                   Catch ex As Exception

4630:                                   End Try

4640:                                   Try
                                        ' Composers, Genres and Performers take arrays, so
                                        ' each gets a one-element array.
                                        Dim tempComposer() As String
4650:                                       tempComposer = New String(0) {}
4660:                                       tempComposer(0) = oThisTrack.Composer.ToString()
4670:                                       tagFile.Tag.Composers = tempComposer
4680:                                   Catch ex As Exception

4690:                                   End Try

4700:                                   Try
                                        Dim tempGenre() As String
4710:                                       tempGenre = New String(0) {}
4720:                                       tempGenre(0) = oThisTrack.Genre.ToString()
4730:                                       tagFile.Tag.Genres = tempGenre
4740:                                   Catch ex As Exception

4750:                                   End Try

4760:                                   Try
4770:                                       tagFile.Tag.Track = oThisTrack.TrackNumber
4780:                                   Catch ex As Exception

4790:                                   End Try

4800:                                   Try
4810:                                       tagFile.Tag.Year = oThisTrack.Year
4820:                                   Catch ex As Exception

4830:                                   End Try

4840:                                   Try
4850:                                       tagFile.Tag.Comment = oThisTrack.Comment.ToString()
4860:                                   Catch ex As Exception

4870:                                   End Try

4880:                                   Try
4890:                                       tagFile.Tag.Disc = oThisTrack.DiscNumber
4900:                                   Catch ex As Exception

4910:                                   End Try

4920:                                   Try
4930:                                       tagFile.Tag.DiscCount = oThisTrack.TotalDiscCount
4940:                                   Catch ex As Exception

4950:                                   End Try

4960:                                   Try
4970:                                       tagFile.Tag.TrackCount = oThisTrack.AlbumTrackCount
4980:                                   Catch ex As Exception

4990:                                   End Try

5000:                                   If sLyrics.Trim() <> "" Then
5010:                                       Try
5020:                                           tagFile.Tag.Lyrics = sLyrics
5030:                                       Catch ex As Exception

5040:                                       End Try
5050:                                   End If

5060:                                   tagFile.Save()

5070:                                   XPBar0.Value = 100

5080:                                   Try
5090:                                       If File.Exists(sPicPath) Then
5100:                                           Dim oFileInfo As FileInfo = New FileInfo(sPicPath)
5110:                                           Dim fileSize As Long = oFileInfo.Length
5120:                                           If fileSize > 50 Then

5130:                                               If _DebugMode Then DebugLog("Pic size is over minimum. Convert it then save again")
5140:                                               Dim cover As TagLib.Picture = TagLib.Picture.CreateFromPath(sPicPath)
5150:                                               cover.Type = TagLib.PictureType.FrontCover
5160:                                               cover.Description = "Cover"

5170:                                               tagFile.Tag.Pictures = New TagLib.IPicture() {cover}

5180:                                               tagFile.Save()

5190:                                               lblCurrentFile.Text = "Tagging artwork via " & Strings.Left(oThisTrack.Title, 90) & ". Standby..."
5200:                                               System.Windows.Forms.Application.DoEvents()
5210:                                           End If

5220:                                           If _DebugMode Then DebugLog("One final save done")
5230:                                       End If

5240:                                   Catch ex As Exception

5250:                                       If _DebugMode Then DebugLog("Pic file size check exception: " & ex.Message)
5260:                                   End Try

5270:                               Catch exTP As Exception
5280:
5290:                               End Try

5300:                           Catch ex As Exception
5310:                           End Try

5320:                       End If
                        'End Bypass tagging on wav wiles section
5330:                   End If

5340:                   If _iPod.FileSystem.FailsafeMode Then
5350:                       XPBar0.Value = 100
5360:                       XPBar1.Value = 0
5370:                   End If

5380:                   lblCurrentFile.Text = "Now copying to device:  " & oThisTrack.Artist & " ~ " & oThisTrack.Title
5390:                   System.Windows.Forms.Application.DoEvents()
5400:                   Thread.Sleep(50)

                    'Assig output wav file to track object 
5410:                   oFileTrack.FilePath = sSourceFilePath
5420:                   Thread.Sleep(50)

                    'Assign album art from source (if source is set to output artwork)
5430:                   If Not (sPicPath.Trim() = "") Then
                        ' This menu gates every artwork file at this point, including one
                        ' fetched online above. A file of zero length is not assigned, and a
                        ' failed assignment is only logged.
                        If frmStart.mnuActionArtworkFromSource.Checked Then
5440:                           If File.Exists(sPicPath) And GetFileLength(sPicPath) > 0 Then
5450:                               If _DebugMode Then DebugLog("Assign album artwork from filepath ")

5460:                               Try
5470:                                   oFileTrack.ArtworkFile = sPicPath

5480:                               Catch ex As Exception
5490:                                   If _DebugMode Then DebugLog("Could not assign art image at this time. Error message: " & ex.Message)
5500:                               End Try

5510:                               Thread.Sleep(10)
5520:                           End If
                        End If

5530:                   End If

5540:                   sDestPlaylist = ""

                    ' Tracks.Add returns the destination track. A FilePath that starts with
                    ' ":" counts as not added, and the text after the colon is logged, so
                    ' ":abc" gives "abc". OutOfDiskSpace and IPodNotFound end the whole run
                    ' through DeviceError. TrackAlreadyExists that carries an ExistingTrack
                    ' reuses that track, so it still reaches the playlist step. Only a
                    ' non-master destination gets an AddTrack call. A failure there is listed,
                    ' but the track stays in the library.
                    If _DebugMode Then DebugLog("Coping wav, '" & oFileTrack.FilePath & "' to playlist named '" & _iPodDest.Playlists(0).Name)

                    'If newly adding the track, output track title to error list box.
5550:                   Try
5560:                       oDestTrack = _iPodDest.Tracks.Add(oFileTrack)

5570:                       If Strings.Left(oDestTrack.FilePath, 1) = ":" Then
5580:                           sDestPlaylist = Mid(oDestTrack.FilePath, 2, Len(oDestTrack.FilePath))
5590:                           CopyOK = False

5600:                           lstErrors.Items.Add(GetTime() & " Song not added: " & oThisTrack.Title & " by " & oThisTrack.Artist)

5610:                           lstErrors.Items.Add(GetTime() & " Added item to add to playlist list, playlist: " & sDestPlaylist)
5620:                           DebugLog("Song not added: " & oThisTrack.Title & " by " & oThisTrack.Artist)
5630:                           DebugLog(" " & sDestPlaylist)
5640:                           GoTo NextSong
                        Else
5650:                           bTrackOnDevice = True
5660:                       End If

                    Catch ex As PodLib.Exceptions.OutOfDiskSpaceException
                        'track can't be copied because there's not enough space on the device
5670:                       CopyOK = False
5680:                       lstErrors.Items.Add(GetTime() & " Song not added: " & oThisTrack.Title & " by " & oThisTrack.Artist)

5690:                       lstErrors.Items.Add(GetTime() & " " & ex.Message)
5700:                       DebugLog("Added item to add to playlist list, playlist: " & ex.Message)
5710:                       GoTo DeviceError

5720:                   Catch ex As PodLib.Exceptions.IPodNotFoundException

5730:                       CopyOK = False
5740:                       lstErrors.Items.Add(GetTime() & " Song not added: " & oThisTrack.Title & " by " & oThisTrack.Artist)

5750:                       lstErrors.Items.Add(GetTime() & " " & ex.Message)
5760:                       DebugLog("Added item to add to playlist list, playlist: " & ex.Message)
5770:                       GoTo DeviceError

5780:                   Catch ex As PodLib.Exceptions.TrackAlreadyExistsException
5790:                       If ex.ExistingTrack Is Nothing Then
5800:                           CopyOK = False
5810:                           lstErrors.Items.Add(GetTime() & " Song not added: " & oThisTrack.Title & " by " & oThisTrack.Artist)

5820:                           lstErrors.Items.Add(GetTime() & " " & ex.Message)
5830:                           DebugLog("Added item to add to playlist list, playlist: " & ex.Message)
5840:                           GoTo NextSong
5850:                       Else
5860:                           oDestTrack = ex.ExistingTrack
5870:                           bTrackOnDevice = True
5880:                       End If
5890:                   End Try

                    'If its newly added track, then continue to add file to local or custom target playlist
5900:                   If Not (oDestPlaylist.IsMaster) Then
5910:                       Try
5920:                           If InStr(LCase(oDestTrack.Genre), "", CompareMethod.Text) > 0 Then
5930:                               oDestTrack.MediaType = PodLib.Parsers.iTunesDB.MediaType.Podcast
5940:                               oDestTrack.PodcastFlag = True
                                Dim oPodcastPlaylist As PodLib.Parsers.iTunesDB.Playlist
5950:                               oPodcastPlaylist = _iPodDest.Playlists.GetPlaylistByName("")
5960:                               Try
5970:                                   oPodcastPlaylist.AddTrack(oDestTrack)
5980:                               Catch ex As Exception
5990:                                   lstErrors.Items.Add(GetTime() & " Song was not added to the playlist:" & ex.Message)
6000:                                   lstErrors.Items.Add(GetTime() & " Was newly added to the library: ")
6010:                                   DebugLog("Song " & ex.Message)
6020:                               End Try
6030:                           End If

6040:                           Try
6050:                               oDestPlaylist.AddTrack(oDestTrack)

6060:                           Catch ex As Exception
6070:                               CopyOK = False

6080:                               lstErrors.Items.Add(GetTime() & " Song was not added to the playlist:" & ex.Message)
6090:                               lstErrors.Items.Add(GetTime() & " Was newly added to the library: ")
6100:                               DebugLog("Song " & ex.Message)
6110:                           End Try
6120:                       Catch ex As Exception
6130:                           lstErrors.Items.Add(GetTime() & " Song was not added to the playlist:" & ex.Message)
6140:                           lstErrors.Items.Add(GetTime() & " Was newly added to the library: ")
6150:                           DebugLog("Song " & ex.Message)
6160:                       End Try
6170:                   End If

6180:               End If

' Every path for a track reaches here, skipped tracks included, so the overall bar always moves.
' lngCopyProgress is counted before the checks. With 8 tracks the 3rd gives CInt(3 / 8 * 100) =
' CInt(37.5) = 38, and the 1st gives CInt(12.5) = 12, because CInt rounds halves to even. userStop
' is only checked here, so a cancel takes effect after the current track finishes.
NextSong:
                ' A converted temporary output is on the device by now, or was not added, so it goes.
                If booConvert Then
                    Try
                        File.Delete(sSourceFilePath)
                    Catch ex As Exception
                    End Try
                End If
                'Apply copy progress bars before next track is processed
6190:               lngOverallPerc = CInt(((lngCopyProgress) / _CopyTracks.Count) * 100)
6200:               XPBar2.Value = lngOverallPerc
6210:               System.Windows.Forms.Application.DoEvents()

                'Check if failsafe mode if fff time index bar to 100
6220:               If _iPod.FileSystem.FailsafeMode Then
6230:                   XPBar0.Value = 100
6240:                   XPBar1.Value = 100
6250:               End If

                'Wav file processing and transfer to target device has completed at this point
                'Now check if the track is newly added or already there.
6260:               If bTrackOnDevice Then

6270:                   Try
6280:
6290:                   Catch ex As Exception

6300:                   End Try

6310:               End If

6320:               If userStop Then
                    'User cancelled. Full stop here. Commit all copied tracks
6330:                   cmdCancel.Enabled = False
6340:                   lstErrors.Items.Add(GetTime() & "- User cancelled.")
6350:                   DebugLog("** User cancelled. Stopping copy process. All tracks copied prior to this event will be " & "saved to the database.")
6360:                   GoTo ExitTrackLoop
6370:               End If

6380:               xbarLoop.Value = 100

6390:           Next

6400:           lblCurrentFile.Text = "Updating master library now. Please wait..."
6410:           System.Windows.Forms.Application.DoEvents()

6420:           Thread.Sleep(250)

' Every way out of the loop lands here and commits: the normal end, a full disk, a missing device,
' a failed playlist creation and a user stop. Tracks already added are therefore saved even when
' the run stops early. Only the normal end shows the "Updating" label and waits 250 ms first.
DeviceError:
ExitTrackLoop:

6430:           Try
                ' A SaveChanges failure is only listed, and EndSync still runs. EndSync sits
                ' outside this Try, so an exception there goes to ReportCrash. That path skips
                ' the combo refresh and the reset of _bInCopyFunction.
                If _DebugMode Then DebugLog("Commiting Playlist Transfers to Library for '" & _iPodDest.Playlists(0).Name)
6440:               _iPodDest.SaveChanges()

                If _DebugMode Then DebugLog("Update complete")

6450:           Catch ex As Exception
6460:               lstErrors.Items.Add(GetTime() & "Error Commiting changes to library. The library may be left in an invalid state.")
6470:               DebugLog("Error Commiting changes to library. The library may be left in an invalid state." & ex.Message)
6480:           End Try

6490:           XPBar1.Value = 100
6500:           XPBar0.Value = 100

6510:           XPBar2.Value = 100
6520:           _iPodDest.FileSystem.EndSync()

6530:           lblCurrentFile.Text = "Updating master library now. Please wait..."
6540:           System.Windows.Forms.Application.DoEvents()

            ' When the source and destination devices are the same, both combos are refilled
            ' from _iPod. Otherwise only the destination combo is refilled, from _iPodDest.
            ' Both lists start with an empty entry. Master, podcast and smart playlists are
            ' left out, so only regular playlists can be picked.
            Dim oMasterPlaylist As PodLib.Parsers.iTunesDB.Playlist
6550:           oMasterPlaylist = Nothing

            ' Kept before the combos are cleared and refilled, then written back so the user's
            ' choice survives the refresh.
            Dim strDestListSelection As String
6560:           strDestListSelection = frmStart.cboDestPlaylists.Text

6570:           frmStart.cboDestPlaylists.Items.Clear()
6580:           If frmStart.cboDestiDevices.Text = frmStart.cboiDevices.Text Then
6590:               frmStart.cboPlaylists.Items.Clear()
6600:               frmStart.cboPlaylists.Items.Add("")

6610:               frmStart.cboDestPlaylists.Items.Clear()
6620:               frmStart.cboDestPlaylists.Items.Add("")

                'Refresh the playlists again to reflect the new changes to the dest ipod
                'if its the same dev selected
6630:               For Each localPlaylist As PodLib.Parsers.iTunesDB.Playlist In _iPod.Playlists

6640:                   If Not localPlaylist.IsMaster And Not localPlaylist.IsPodcastPlaylist And Not localPlaylist.IsSmartPlaylist Then
6650:                       frmStart.cboPlaylists.Items.Add(localPlaylist.Name)
6660:                       frmStart.cboDestPlaylists.Items.Add(localPlaylist.Name)
6670:                   End If

6680:               Next localPlaylist
6690:           Else
6700:               frmStart.cboDestPlaylists.Items.Clear()
6710:               frmStart.cboDestPlaylists.Items.Add("")
6720:               For Each localPlaylist As PodLib.Parsers.iTunesDB.Playlist In _iPodDest.Playlists
6730:                   If Not localPlaylist.IsMaster And Not localPlaylist.IsPodcastPlaylist And Not localPlaylist.IsSmartPlaylist Then
6740:                       frmStart.cboDestPlaylists.Items.Add(localPlaylist.Name)
6750:                   ElseIf localPlaylist.IsMaster Then
6760:                       oMasterPlaylist = localPlaylist

6770:                   End If

6780:               Next localPlaylist
6790:           End If

6800:           frmStart.cboDestPlaylists.Text = strDestListSelection
6810:           If strDestListSelection.Trim().ToUpper() = "NONE" OrElse _iPodDest.Playlists.GetPlaylistByName(strDestListSelection) Is Nothing Then
6820:               frmStart.olvDestSongs.DataSource = _iPodDest.Playlists(0)
6830:           Else
                ' A selection of "NONE" in any case, or one the iPod has no playlist of, binds
                ' Playlists(0). Every other selection is looked up by name and its
                ' BindingTrackList is bound.
                Dim opls As PodLib.Parsers.iTunesDB.Playlist
6840:               opls = _iPodDest.Playlists.GetPlaylistByName(strDestListSelection)

6850:               frmStart.olvDestSongs.DataSource = opls.BindingTrackList
6860:           End If

6870:           lblCopying.Text = ""
6880:           cmdCancel.Text = "Close"

6890:           If lstErrors.Items.Count > 0 Then
                ' Grows the form so the error list fits, and only when there is something in
                ' it.
                Me.Height = 410
                lstErrors.Visible = True

            End If

6900:           lstErrors.Refresh()
6910:           cmdCancel.Enabled = True

6920:           lblCurrentFile.Text = "Copying started at " & sStartTime & " and ended at " & GetTime()
6930:           Me.Refresh()

6940:           frmStart.Refresh()

6950:           lblCopying.Text = "Copy process completed... "
6960:           cmdCancel.Text = "Close"

6970:           DebugLog("Clearing wav file at end of copy operation.")

6980:           DebugLog("Copy function is completed")

6990:           _bInCopyFunction = False

7000:           cmdCancel.Enabled = True
7010:           Me.Cursor = Cursors.Default
7020:           tmrTimer1.Enabled = False
7030:           xbarLoop.Value = 100

            ' Swaps the animated image for the static one to show the run has finished.
            Me.picAnimateBalls.Image = My.Resources.static_progress

            If _DebugMode Then DebugLog("########################################")
            If _DebugMode Then DebugLog("Closing file copy function")
            If _DebugMode Then DebugLog("########################################")

            ' Removes fixed-name files from the user temp folder, and a missing file is
            ' ignored. GetTempPath already ends with a separator, so these paths contain a
            ' doubled backslash, which Windows accepts.
            Try
                Kill(System.IO.Path.GetTempPath() & "\q.txt")
            Catch ex As Exception
            End Try

            Try
                Kill(System.IO.Path.GetTempPath() & "\q-cd.jpg")
            Catch ex As Exception
            End Try
            Try
                Kill(System.IO.Path.GetTempPath() & "\ipodQ.playcounts")
            Catch ex As Exception
            End Try

7040:           If _DebugMode Then DebugLog("Removed all temp files from directory")

7050:       Catch ex As Exception
            ' Erl shows how far this method got before the failure. Reaching this handler
            ' skips the end-of-run reset, so _bInCopyFunction stays True and the Close button
            ' is not set up.
            DebugLog(Err.Description & "-" & Erl())

7060:           ReportCrash(ex)
7070:       End Try
    End Sub

End Class
