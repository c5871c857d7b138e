' Copies every track in _CopyFileTracks into the folder held in
' _iTunesAutomaticallyAddtoiTunesFolder, in one pass run from a timer tick on the form's thread.
' Each track is either copied byte for byte or converted through audioSoundRecorder1, depending on
' the encoder chosen in frmStart's combo boxes; those settings are read once, before the loop.
' Each new audio file is then tagged with TagLib from the track's fields, and a cover is fetched
' through audioDjStudio1 and embedded. State shared with the rest of the form includes
' _bInCopyFunction (True while the loop runs), bExportCompleted (cleared before each conversion
' and awaited after it), _gCancel (checked after each track), and sPicPath. Application.DoEvents
' is called throughout so the labels, progress bars and Cancel button stay live during the run.
Option Explicit On

Imports AudioSoundRecorder
Imports AudioDjStudio
Imports PodLib

Partial Public Class frmCopyToiTunes
    Inherits System.Windows.Forms.Form

#Region "Copy Functions"

    ''' <summary>
    ''' Runs the entire copy inside a single tick. iCurrentError is stepped forward before almost
    ''' every statement as a marker of how far the run got. Any exception not caught by an inner Try
    ''' ends the whole run in the outer Catch at the bottom of the method.
    ''' </summary>
    Private Sub tmrStartFromExplorer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStartFromExplorer.Tick
        Dim iCurrentError As Integer = 10
        ' The timer is switched off first, which makes this a one-shot handler. The body calls
        ' DoEvents many times, so a still-enabled timer could raise Tick again and start a second
        ' copy in the middle of the first.
        tmrStartFromExplorer.Enabled = False

        iCurrentError = 20
        ' There are three bars. XPBar0 shows progress within one track and is reset for each
        ' track. XPBar1 shows overall progress and is recomputed after each finished track. XPBar2
        ' is only ever set to 100, at the end.
        XPBar0.Value = 0

        iCurrentError = 30
        XPBar1.Value = 0

        iCurrentError = 40
        XPBar2.Value = 0

        If _DebugMode Then DebugLog("-----------------------------------")

        If _DebugMode Then DebugLog("Entering CopyToiTunes")

        If _DebugMode Then DebugLog("-----------------------------------")

        iCurrentError = 100
        Try

            iCurrentError = 110
            If _DebugMode Then DebugLog("We have iTunes XML")

            iCurrentError = 120
            If _DebugMode Then DebugLog("iTunesAutomaticallyAddtoiTunesFolder = " & _iTunesAutomaticallyAddtoiTunesFolder)

            iCurrentError = 200
            ' tmrTimer1 runs for the whole copy and is switched off again near the end of the
            ' normal path.
            tmrTimer1.Enabled = True

            iCurrentError = 210
            Dim sInputEncoder As String = ""
            Dim sInputEncoderQuality As String = ""

            iCurrentError = 220
            Dim bConvert As Boolean = True

            iCurrentError = 230
            Dim ext As String = ""

            iCurrentError = 240
            Dim sErr As String = ""

            iCurrentError = 250
            Dim directEncodeiTunes As Boolean = False

            iCurrentError = 260
            ' This flag stays True from here until the normal end of the method, so other code on
            ' the form can tell that a copy is in progress.
            _bInCopyFunction = True

            iCurrentError = 270

            iCurrentError = 280
            ' The encoder and quality are read from frmStart's default instance, so this form
            ' depends on frmStart being loaded and its combo boxes already set.
            With My.Forms.frmStart
                iCurrentError = 290
                sInputEncoder = .cboDestiTunesConversion.Text()

                iCurrentError = 300
                sInputEncoderQuality = .cboDestiTunesQuality.Text()

                iCurrentError = 310
                ' Encoder settings are set once, before the loop, and every track shares them.
                ' "None", or any text not listed, turns conversion off. The quality choice matters
                ' only for MP3 and AAC, and any quality text other than Best, Normal or Smallest
                ' leaves the recorder's current preset or quality unchanged.
                Select Case sInputEncoder
                    Case Is = "None"
                        iCurrentError = 320
                        bConvert = False
                        iCurrentError = 330
                        ext = ""
                        iCurrentError = 340

                    Case Is = "WAV File"
                        iCurrentError = 350
                        ext = ".wav"
                        iCurrentError = 360
                        ' For WAV, the recorder writes lossless output, and the extension is fixed
                        ' to .wav for every track.
                        audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_WAV
                        iCurrentError = 370
                        audioSoundRecorder1.EncodeFormats.WAV.EncodeMode = enumWavEncodeModes.Lossless
                        iCurrentError = 380

                    Case Is = "AIFF File"
                        iCurrentError = 390
                        ext = ".aif"
                        iCurrentError = 400
                        audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_AIFF
                        iCurrentError = 410
                        audioSoundRecorder1.EncodeFormats.AIFF.EncodeMode = enumAIFFEncodeModes.AIFFMode
                        iCurrentError = 420

                    Case Is = "CAF"
                        iCurrentError = 430
                        ext = ".caf"
                        iCurrentError = 440
                        audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_CAF
                        iCurrentError = 450
                        audioSoundRecorder1.EncodeFormats.CAF.EncodeMode = enumCAFEncodeModes.LPCM
                        iCurrentError = 460

                    Case Is = "MP3 File"
                        iCurrentError = 470
                        ext = ".mp3"
                        iCurrentError = 480
                        audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_MP3
                        iCurrentError = 490
                        ' MP3 output uses VBR. Quality text maps to a preset as follows: Best
                        ' gives VeryHigh, Normal gives High, and Smallest gives Medium.
                        audioSoundRecorder1.EncodeFormats.MP3.EncodeMode = enumMp3EncodeModes.VBR
                        iCurrentError = 500
                        If My.Forms.frmStart.cboDestiTunesQuality.Text = "Best" Then
                            iCurrentError = 510
                            audioSoundRecorder1.EncodeFormats.MP3.Preset = enumMp3EncodePresets.VeryHigh
                            iCurrentError = 520
                        ElseIf My.Forms.frmStart.cboDestiTunesQuality.Text = "Normal" Then
                            iCurrentError = 530
                            audioSoundRecorder1.EncodeFormats.MP3.Preset = enumMp3EncodePresets.High
                            iCurrentError = 540
                        ElseIf My.Forms.frmStart.cboDestiTunesQuality.Text = "Smallest" Then
                            iCurrentError = 550
                            audioSoundRecorder1.EncodeFormats.MP3.Preset = enumMp3EncodePresets.Medium
                            iCurrentError = 560
                        End If
                        iCurrentError = 570

                    Case Is = "AAC File"
                        iCurrentError = 580
                        ext = ".m4a"
                        iCurrentError = 590
                        audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_AAC
                        iCurrentError = 600
                        ' AAC output uses ABR and is wrapped in an MP4 container, which is why the
                        ' extension is .m4a. Best, Normal and Smallest set the quality to 500, 300
                        ' and 200 respectively.
                        audioSoundRecorder1.EncodeFormats.AAC.EncodeMode = enumAacEncodeModes.ABR
                        iCurrentError = 610
                        audioSoundRecorder1.EncodeFormats.AAC.WrapInMP4 = True
                        iCurrentError = 620
                        If My.Forms.frmStart.cboDestiTunesQuality.Text = "Best" Then
                            iCurrentError = 630
                            audioSoundRecorder1.EncodeFormats.AAC.Quality = 500
                            iCurrentError = 640
                        ElseIf My.Forms.frmStart.cboDestiTunesQuality.Text = "Normal" Then
                            iCurrentError = 650
                            audioSoundRecorder1.EncodeFormats.AAC.Quality = 300
                            iCurrentError = 660
                        ElseIf My.Forms.frmStart.cboDestiTunesQuality.Text = "Smallest" Then
                            iCurrentError = 670
                            audioSoundRecorder1.EncodeFormats.AAC.Quality = 200
                            iCurrentError = 680
                        End If

                        iCurrentError = 690
                    ' Here ext stays empty, but because bConvert is False, each track later takes
                    ' its extension from its own source file.
                    Case Else
                        bConvert = False
                End Select


                iCurrentError = 700
            End With


            iCurrentError = 710
            If _DebugMode Then DebugLog("Destination encoding: " & sInputEncoder & " : " & sInputEncoderQuality)

            iCurrentError = 720

            iCurrentError = 730
            ' The counter goes up for every track, including tracks that are skipped for a missing
            ' path or file. The label and the overall bar therefore count tracks attempted, not
            ' tracks copied.
            Dim iTrackNumber As Long = 0

            iCurrentError = 740
            Dim RealsInftTime As Boolean = False

            iCurrentError = 750
            Dim sCopyStartTime As String = ""
            Dim a As String = ""
            Dim a3 As String = ""
            Dim a4 As String = ""
            Dim a5 As String = ""
            Dim a1 As String = ""

            iCurrentError = 760
            ' The start time is kept for the summary line shown in lblCurrentFile after the loop.
            sCopyStartTime = GetTime()

            iCurrentError = 770
            Dim sNewFileName As String = ""

            iCurrentError = 1280
            Dim iLastSecond As Long = Second(Date.Now)

            iCurrentError = 1290
            ' Tracks are processed in the order of _CopyFileTracks.
            For Each oTrack2 As NewTrack In _CopyFileTracks

                Try
                    iCurrentError = 1292
                    ' The matching row in frmStart's song list is scrolled into view and selected
                    ' as the track starts. Any exception here is swallowed, so highlighting can
                    ' never stop the copy.
                    My.Forms.frmStart.olvSongs.DeselectAll()
                    iCurrentError = 1294
                    My.Forms.frmStart.olvSongs.EnsureModelVisible(oTrack2)
                    iCurrentError = 1296
                    My.Forms.frmStart.olvSongs.SelectObject(oTrack2, True)

                Catch ex As Exception

                End Try


                iCurrentError = 1300
                ' XPBar0 is reset so this track's progress starts at zero.
                XPBar0.Value = 0

                iCurrentError = 1310
                If _DebugMode Then DebugLog("Copying:" & oTrack2.Title)

                iCurrentError = 1320
                Dim bFoundVideo As Boolean = False

                iCurrentError = 1330
                Dim sListFile2Add As String = ""

                iCurrentError = 1340
                Dim sListFile2AddOriginal As String = ""

                iCurrentError = 1350
                iTrackNumber = iTrackNumber + 1

                iCurrentError = 1360
                ' For example, the third track of ten shows "Copying track 3 of 10".
                lblCopying.Text = "Copying track " & iTrackNumber & " of " & _CopyFileTracks.Count

                iCurrentError = 1370
                lblCurrentFile.Text = oTrack2.Artist & " - " & oTrack2.Title

                iCurrentError = 1380
                ' DoEvents is needed here because the handler runs on the UI thread; without it,
                ' the new label text would not paint until the loop yields.
                Application.DoEvents()

                iCurrentError = 1390
                If _DebugMode Then DebugLog("getting iTunes details")

                iCurrentError = 1400
                ' A track goes on only when its path is non-blank. A blank path is listed as an
                ' error and the track is skipped.
                If Trim(oTrack2.FilePath) = "" Then
                    iCurrentError = 1410
                    lstErrors.Items.Add(GetTime() & " - Cannot open iPod File")

                    iCurrentError = 1420
                    lstErrors.Items.Add(GetTime() & " - File ==> " & oTrack2.Title & " : " & oTrack2.Artist)

                    iCurrentError = 1430
                    DebugLog("Cannot find file")

                    iCurrentError = 1440
                    DebugLog("File " & oTrack2.Title & " by " & oTrack2.Artist)

                    iCurrentError = 1450
                Else

                    iCurrentError = 1470
                    ' A non-blank path that does not exist on disk gets the same treatment as a
                    ' blank path. Two lines go to lstErrors, the failure is logged, and the track
                    ' is skipped. Unlike the other error paths, this one does not pass through
                    ' clearup by GoTo, but it still falls through to clearup.
                    If IO.File.Exists(oTrack2.FilePath) = False Then
                        iCurrentError = 1480
                        lstErrors.Items.Add(GetTime() & " - Cannot find File")

                        iCurrentError = 1490
                        lstErrors.Items.Add(GetTime() & " - File ==> " & oTrack2.Title & " : " & oTrack2.Artist)

                        iCurrentError = 1500
                        DebugLog("Cannot find file")

                        iCurrentError = 1510
                        DebugLog("File " & oTrack2.Title & " by " & oTrack2.Artist)

                        iCurrentError = 1520
                    Else


                        iCurrentError = 1560
                        Application.DoEvents()


                        iCurrentError = 1570

                        iCurrentError = 1580
                        sNewFileName = ""

                        iCurrentError = 1590
                        ' Because bConvert is fixed for the whole run, a plain copy keeps each
                        ' file's own extension with its case unchanged. For example, a source at
                        ' D:\x\y.MP3 gives ".MP3". The extension is taken again for every track,
                        ' replacing the previous track's value.
                        If bConvert = False Then
                            iCurrentError = 1600
                            ext = IO.Path.GetExtension((oTrack2.FilePath))
                            iCurrentError = 1610
                        End If


                        iCurrentError = 1620
                        If _DebugMode Then DebugLog("extOriginal = " & ext)

                        iCurrentError = 1650
                        Dim sCleanArtistTitle As String
                        ' The destination name comes from the artist and the title, not from the
                        ' album, followed by the chosen extension.
                        sCleanArtistTitle = GetCleanFile(Trim(oTrack2.Artist & " " & oTrack2.Title), False, True)

                        iCurrentError = 1700
                        sNewFileName = _iTunesAutomaticallyAddtoiTunesFolder & "\" & sCleanArtistTitle & ext

                        iCurrentError = 1720
                        sNewFileName = GetDosPath(sNewFileName)

                        iCurrentError = 1730

                        iCurrentError = 1740
                        ' The parent folder is taken from the final destination name and created
                        ' if it is missing. A failure to create it is only logged. The copy or
                        ' conversion that follows then fails inside its own error handling.
                        Dim oDirInfo As IO.DirectoryInfo = IO.Directory.GetParent(sNewFileName)

                        iCurrentError = 1750
                        Dim sDestFolder As String = oDirInfo.FullName

                        iCurrentError = 1760
                        If IO.Directory.Exists(sDestFolder) = False Then
                            iCurrentError = 1770
                            Try
                                iCurrentError = 1780
                                IO.Directory.CreateDirectory(sDestFolder)
                                iCurrentError = 1790
                            Catch xdir As Exception
                                iCurrentError = 1800
                                DebugLog("Cannot create new iTunes Music folder: " & xdir.Message)

                                iCurrentError = 1810
                            End Try
                            iCurrentError = 1820
                        End If

                        'conversion
                        iCurrentError = 1830
                        ' An existing destination is never overwritten. A later track whose
                        ' cleaned artist and title match an earlier one finds the file already
                        ' there and gets no copy, conversion, tags or artwork, and nothing is added
                        ' to the error list.
                        If IO.File.Exists(sNewFileName) = False Then
                            iCurrentError = 1840
                            If bConvert = False Then
                                iCurrentError = 1850
                                If _DebugMode Then DebugLog("We are not decoding, so just copying: " & oTrack2.FilePath & " TO " & sNewFileName)

                                iCurrentError = 1860
                                Try

                                    ' The mnuCopyModeBuffer menu choice selects FileCopyBuffer
                                    ' instead of IO.File.Copy. The code treats an empty string
                                    ' returned from FileCopyBuffer as success and any other text
                                    ' as the error message. On failure, the message is listed and
                                    ' control jumps to clearup, which skips tagging, artwork and
                                    ' the overall progress update for this track.
                                    If My.Forms.frmStart.mnuCopyModeBuffer.Checked = True Then
                                        iCurrentError = 1862
                                        Dim sError As String
                                        sError = FileCopyBuffer(oTrack2.FilePath, sNewFileName)
                                        If sError = "" Then
                                            ' No Error
                                        Else
                                            iCurrentError = 1900
                                            lstErrors.Items.Add(GetTime() & " - File access error ==> " & sError)
                                            iCurrentError = 1920
                                            DebugLog("File Access error: " & sError)
                                            iCurrentError = 1930
                                            GoTo clearup
                                        End If
                                    Else
                                        iCurrentError = 1870
                                        ' IO.File.Copy is called without the overwrite flag, so it
                                        ' would throw if the target existed. The existence check
                                        ' above ensures this call only runs when the target is
                                        ' absent.
                                        IO.File.Copy(oTrack2.FilePath, sNewFileName)
                                    End If

                                    iCurrentError = 1880
                                    If _DebugMode Then DebugLog("copy OK")

                                    iCurrentError = 1890
                                Catch xno2 As Exception
                                    ' Any copy exception lists two lines: the exception message,
                                    ' and a hint about the iPod's WELCOME.TXT. Control then jumps
                                    ' to clearup, so a failed copy is never tagged.
                                    lstErrors.Items.Add(GetTime() & " - Copy Error: " & xno2.Message)
                                    lstErrors.Items.Add(GetTime() & " - Does iPod copy have WELCOME.TXT file on it??")
                                    DebugLog("File Access error: " & xno2.Message)
                                    GoTo clearup
                                End Try
                                iCurrentError = 1950
                            Else

                                iCurrentError = 1960
                                Dim sConvertSource As String = GetTempFileGUID() & IO.Path.GetExtension(oTrack2.FilePath)


                                'end original
                                iCurrentError = 2090
                                XPBar0.Value = 100
                                Application.DoEvents()

                                iCurrentError = 2100
                                ' Conversion reads the original file directly, and sConvertSource
                                ' is overwritten with the source track path here.
                                sConvertSource = oTrack2.FilePath

                                iCurrentError = 2120
                                ' Both flags are cleared before the recorder starts. The wait loop
                                ' below ends only when bExportCompleted becomes True again.
                                booCdRequestPictureFailed = False

                                iCurrentError = 2130
                                bExportCompleted = False

                                iCurrentError = 2140
                                XPBar0.Value = 0

                                iCurrentError = 2150
                                lblCurrentFile.Text = "Converting Audio File: " & Strings.Left(oTrack2.Title, 60).Trim & " ..."

                                iCurrentError = 2160
                                Application.DoEvents()

                                iCurrentError = 2170
                                If _DebugMode Then DebugLog("AudioSoundEditor set...")

                                iCurrentError = 2180
                                ' StartFromFile takes the output path first and the input path
                                ' second. Any result other than ERR_NOERROR is written as one line
                                ' to lstErrors. sErr is then emptied, so the next failing track
                                ' builds its own message.
                                If audioSoundRecorder1.StartFromFile(sNewFileName, sConvertSource) <> AudioSoundRecorder.enumErrorCodes.ERR_NOERROR Then
                                    iCurrentError = 2190
                                    If _DebugMode Then DebugLog("AudioSoundEditor error = :" & audioSoundRecorder1.LastError.ToString)

                                    iCurrentError = 2200
                                    Try
                                        iCurrentError = 2210
                                        If sErr = "" Then
                                            sErr = "last error: " & audioSoundRecorder1.LastError.ToString
                                        End If

                                        iCurrentError = 2220
                                        sErr = sErr & " - trying to and copy the original format file"

                                        iCurrentError = 2230
                                        lstErrors.Items.Add(sErr)
                                        sErr = ""

                                        iCurrentError = 2240
                                    Catch
                                        iCurrentError = 2250
                                    End Try
                                    iCurrentError = 2260
                                Else

                                    iCurrentError = 2280
                                    ' This loop busy-waits while pumping messages, with no
                                    ' timeout. The method stays here until bExportCompleted is
                                    ' True.
                                    Do Until bExportCompleted = True
                                        iCurrentError = 2290
                                        Application.DoEvents()
                                        iCurrentError = 2300
                                    Loop

                                    iCurrentError = 2310

                                    iCurrentError = 2320
                                    ' After the export completes, there is a further pause of
                                    ' about half a second (50 × 10 ms) with messages pumped. Only
                                    ' then is the destination opened for tagging.
                                    For I = 1 To 50 Step 1
                                        iCurrentError = 2330
                                        Threading.Thread.Sleep(10)

                                        iCurrentError = 2340
                                        Application.DoEvents()

                                        iCurrentError = 2350
                                    Next
                                End If


                                iCurrentError = 2360
                                ' This check runs whether or not StartFromFile succeeded. A
                                ' LastError of -83 is listed as a DRM-protected track. Even then,
                                ' the track goes on to the artwork and tagging steps.
                                If audioSoundRecorder1.LastError = -83 Then
                                    iCurrentError = 2370
                                    lstErrors.Items.Add(GetTime() & " - File is protected by DRM: " & oTrack2.Title)

                                    iCurrentError = 2380
                                    DebugLog("File is protected by DRM " & oTrack2.Title)

                                    iCurrentError = 2390
                                Else
                                    iCurrentError = 2400
                                    If _DebugMode Then DebugLog("File is not DRM protected")

                                    iCurrentError = 2410
                                End If

                                iCurrentError = 2420
                            End If

                            ' Artwork is looked up only when the source is not a video. This
                            ' applies to both the plain-copy path and the conversion path.
                            If Not isFileVideo(oTrack2.FilePath) Then

                                iCurrentError = 2730
                                lblCurrentFile.Text = "Converting Audio File: " & Strings.Left(oTrack2.Title, 90) & " ..."

                                iCurrentError = 2740
                                Application.DoEvents()


                                'rip artwork here

                                iCurrentError = 2750
                                Dim sAlbum As String = oTrack2.Album

                                iCurrentError = 2760
                                Dim sArtist As String = oTrack2.Artist

                                iCurrentError = 2770
                                ' sPicPath is reset for each audio track, so a cover found for the
                                ' previous track cannot be attached to this one when the web
                                ' lookup returns nothing.
                                sPicPath = ""

                                iCurrentError = 2780
                                If _DebugMode Then DebugLog("Artwork from Web")

                                iCurrentError = 2790
                                Application.DoEvents()
                                iCurrentError = 2800
                                Try
                                    iCurrentError = 2810
                                    lblCurrentFile.Text = "Converting Audio File: " & Strings.Left(oTrack2.Title, 90) & " Trying to get artwork from web... "
                                    iCurrentError = 2820
                                    Application.DoEvents()
                                    iCurrentError = 2830
                                    ' The lookup is synchronous and uses artist and album only,
                                    ' with the medium cover size. Any exception leaves sPicPath
                                    ' empty and is logged only in debug mode.
                                    sPicPath = audioDjStudio1.CdAlbumCoverFileGetSync(oTrack2.Artist, oTrack2.Album, "", enumCdCoverSizes.COVER_SIZE_MEDIUM)
                                    iCurrentError = 2840
                                Catch ex As Exception
                                    iCurrentError = 2850
                                    If _DebugMode Then DebugLog("Cannot get any artwork from the web: " & ex.Message)
                                    iCurrentError = 2860
                                End Try
                                iCurrentError = 2870
                                If sPicPath.Trim <> "" And GetFileLength(sPicPath) > 0 Then
                                    iCurrentError = 2880
                                    If _DebugMode Then DebugLog("Artwork from Web DOWNLOAD OK")
                                    iCurrentError = 2890
                                End If

                                iCurrentError = 2900
                                Dim sNewJpgFileName As String = GetTempDirectory() & "_" & sAlbum & "_" & sArtist & ".jpg"

                                iCurrentError = 2910
                                If Trim(sPicPath) <> "" And GetFileLength(sPicPath) > 0 Then

                                    iCurrentError = 2920
                                    If IO.File.Exists(sPicPath) Then
                                        iCurrentError = 2930
                                        booCdRequestPictureFailed = False

                                        'Song images
                                        iCurrentError = 2940

                                        iCurrentError = 2950
                                        Try
                                            iCurrentError = 2960

                                            iCurrentError = 2970
                                            ' The downloaded cover is copied into the temp folder
                                            ' as Album_Artist.jpg; for example, album "Blue" and
                                            ' artist "Abc" give Blue_Abc.jpg. A second track from
                                            ' the same album makes IO.File.Copy throw because that
                                            ' file already exists. The Catch only logs this, and
                                            ' the existence check below still picks up the earlier
                                            ' copy.
                                            sNewJpgFileName = GetTempDirectory() & "\" & sAlbum & "_" & sArtist & ".jpg"

                                            iCurrentError = 2980
                                            IO.File.Copy(sPicPath, sNewJpgFileName)
                                            iCurrentError = 2990
                                        Catch xError As Exception
                                            iCurrentError = 3000
                                            If _DebugMode Then DebugLog("Error copying the online artwork (temp dir): " & sPicPath & " TO " & sNewJpgFileName)
                                            iCurrentError = 3010
                                        End Try
                                        iCurrentError = 3020
                                        ' The path switches to the temp copy only if that file
                                        ' exists. Otherwise, sPicPath keeps pointing at the
                                        ' downloaded file.
                                        If IO.File.Exists(sNewJpgFileName) Then
                                            iCurrentError = 3030
                                            sPicPath = sNewJpgFileName
                                            iCurrentError = 3040
                                        End If
                                        iCurrentError = 3050
                                        sNewJpgFileName = ""
                                        iCurrentError = 3060
                                    Else
                                        iCurrentError = 3070
                                        ' This branch is reached when the returned path reports a
                                        ' length above zero but IO.File.Exists says there is no
                                        ' such file. In that case the failure flag is set.
                                        booCdRequestPictureFailed = True
                                        iCurrentError = 3080
                                    End If
                                    iCurrentError = 3090
                                End If

                            End If

                            ' Now begin with lyrics and tags
                            iCurrentError = 3120
                            ' Tagging is skipped when the chosen encoder is WAV and when the
                            ' source is a video. The test uses the combo text, not the file, so
                            ' with "None" a copied .wav source still goes through TagLib.
                            If sInputEncoder <> "WAV File" And Not isFileVideo(oTrack2.FilePath) Then
                                iCurrentError = 3130
                                Dim sLyrics As String = ""

                                iCurrentError = 3140
                                Try
                                    iCurrentError = 3150
                                    lblCurrentFile.Text = "Converting Audio File: " & Strings.Left(oTrack2.Title, 90) & " ..."

                                    iCurrentError = 3160
                                    Application.DoEvents()
                                    iCurrentError = 3170
                                    Dim tagFile As TagLib.File
                                    ' TagLib chooses its reader from the destination file. An
                                    ' unsupported or unreadable file throws here, and the
                                    ' outermost Catch of this block swallows it, so the track is
                                    ' left untagged with no entry in lstErrors.
                                    tagFile = TagLib.File.Create(sNewFileName)

                                    iCurrentError = 3180
                                    Try
                                        iCurrentError = 3190
                                        Try
                                            iCurrentError = 3200
                                            ' Each field sits in its own Try, so one failure, such
                                            ' as calling ToString on a Nothing value, skips only
                                            ' that field and the remaining tags are still written.
                                            tagFile.Tag.Title = oTrack2.Title.ToString
                                            iCurrentError = 3210
                                        Catch xmp3g As Exception
                                            iCurrentError = 3220
                                        End Try

                                        iCurrentError = 3230
                                        ' TagLib takes performers, composers and genres as arrays,
                                        ' so the single artist, composer or genre is wrapped in a
                                        ' one-element array.
                                        Dim sAryPerformers(0) As String

                                        iCurrentError = 3240
                                        sAryPerformers(0) = oTrack2.Artist

                                        iCurrentError = 3250
                                        Try
                                            iCurrentError = 3260
                                            tagFile.Tag.Performers = sAryPerformers
                                            iCurrentError = 3270
                                        Catch xmp3h As Exception
                                            iCurrentError = 3280
                                        End Try

                                        iCurrentError = 3290
                                        Try
                                            iCurrentError = 3300
                                            tagFile.Tag.Album = oTrack2.Album.ToString
                                            iCurrentError = 3310
                                        Catch xmp3i As Exception
                                            iCurrentError = 3320
                                        End Try

                                        iCurrentError = 3330
                                        Try
                                            iCurrentError = 3340
                                            Dim sAryComposer(0) As String
                                            iCurrentError = 3350
                                            sAryComposer(0) = oTrack2.Composer.ToString
                                            iCurrentError = 3360
                                            tagFile.Tag.Composers = sAryComposer
                                            iCurrentError = 3370
                                        Catch ee As Exception
                                            iCurrentError = 3380
                                        End Try

                                        iCurrentError = 3390
                                        Try
                                            iCurrentError = 3400
                                            Dim sAryGenres(0) As String
                                            iCurrentError = 3410
                                            sAryGenres(0) = oTrack2.Genre.ToString
                                            iCurrentError = 3420
                                            tagFile.Tag.Genres = sAryGenres
                                            iCurrentError = 3430
                                        Catch ex2 As Exception
                                            iCurrentError = 3440
                                        End Try

                                        iCurrentError = 3450
                                        Try
                                            iCurrentError = 3460
                                            ' Track, Year, Disc, DiscCount and TrackCount are
                                            ' unsigned integers in TagLib. A value that cannot
                                            ' convert, such as a negative number, throws and is
                                            ' skipped by its own Try.
                                            tagFile.Tag.Track = oTrack2.TrackNumber
                                            iCurrentError = 3470
                                        Catch ex2 As Exception
                                            iCurrentError = 3480
                                        End Try

                                        iCurrentError = 3490
                                        Try
                                            iCurrentError = 3500
                                            tagFile.Tag.Year = oTrack2.Year
                                            iCurrentError = 3510
                                        Catch ex2 As Exception
                                            iCurrentError = 3520
                                        End Try

                                        iCurrentError = 3530
                                        Try
                                            iCurrentError = 3540
                                            tagFile.Tag.Comment = oTrack2.Comments.ToString
                                            iCurrentError = 3550
                                        Catch ex2 As Exception
                                            iCurrentError = 3560
                                        End Try

                                        iCurrentError = 3570
                                        Try
                                            iCurrentError = 3580
                                            tagFile.Tag.Disc = oTrack2.DiscNumber
                                            iCurrentError = 3590
                                        Catch ex2 As Exception
                                            iCurrentError = 3600
                                        End Try

                                        iCurrentError = 3610
                                        Try
                                            iCurrentError = 3620
                                            tagFile.Tag.DiscCount = oTrack2.TotalDiscCount
                                            iCurrentError = 3630
                                        Catch ex2 As Exception
                                            iCurrentError = 3640
                                        End Try


                                        iCurrentError = 3650
                                        Try
                                            iCurrentError = 3660
                                            tagFile.Tag.TrackCount = oTrack2.AlbumTrackCount
                                            iCurrentError = 3670
                                        Catch ex2 As Exception
                                            iCurrentError = 3680
                                        End Try

                                        iCurrentError = 3690
                                        If sLyrics.Trim <> "" Then
                                            iCurrentError = 3700
                                            Try
                                                iCurrentError = 3710
                                                tagFile.Tag.Lyrics = sLyrics
                                                iCurrentError = 3720
                                            Catch oLyric2 As Exception
                                                iCurrentError = 3730
                                            End Try

                                            iCurrentError = 3740
                                        End If

                                        'IMPORTANT save file (that has no artwork on it)
                                        iCurrentError = 3750
                                        ' The text tags are saved before the picture stage starts.
                                        ' An exception while loading or embedding the cover then
                                        ' leaves the text tags already on disk.
                                        tagFile.Save()

                                        iCurrentError = 3760
                                        XPBar0.Value = 100

                                        iCurrentError = 3770
                                        Try

                                            iCurrentError = 3780
                                            If _DebugMode Then DebugLog("About to save artwork")

                                            iCurrentError = 3790
                                            ' A cover is embedded only when the file at sPicPath
                                            ' is longer than 50 bytes. Otherwise the track keeps
                                            ' only the text tags saved above.
                                            If GetFileLength(sPicPath) > 50 Then

                                                iCurrentError = 3800
                                                Dim myPicture As TagLib.Picture
                                                myPicture = TagLib.Picture.CreateFromPath(sPicPath)

                                                iCurrentError = 3810
                                                myPicture.Type = TagLib.PictureType.FrontCover
                                                iCurrentError = 3820
                                                myPicture.Description = "artwork"

                                                iCurrentError = 3830
                                                ' Assigning a new one-element array replaces any
                                                ' pictures already in the file with this single
                                                ' front cover.
                                                tagFile.Tag.Pictures = New TagLib.IPicture() {myPicture}

                                                iCurrentError = 3840
                                                tagFile.Save()
                                                iCurrentError = 3850
                                                If _DebugMode Then DebugLog("Artwork saved")
                                                iCurrentError = 3860
                                                lblCurrentFile.Text = "Artwork saved: " & Strings.Left(oTrack2.Title, 90) & " ..."
                                                iCurrentError = 3870
                                                Application.DoEvents()
                                                iCurrentError = 3880
                                            End If
                                            iCurrentError = 3890
                                        Catch xmp3Pic As Exception
                                            iCurrentError = 3900
                                            If _DebugMode Then DebugLog("Cannot save artwork: " & xmp3Pic.Message)
                                            iCurrentError = 3910
                                        End Try
                                        iCurrentError = 3920

                                    Catch xmp3 As Exception
                                        ' An exception from the tag reads or the first Save lands
                                        ' here and is ignored, leaving the track as it was last
                                        ' saved.
                                        iCurrentError = 3930
                                        iCurrentError = 3940
                                    End Try
                                    iCurrentError = 3950

                                Catch xpic As Exception
                                    iCurrentError = 3960
                                End Try
                                iCurrentError = 3970
                            End If

                            iCurrentError = 3990
                            XPBar0.Value = 100

                            'End with lyrics and tags
                        End If

                        iCurrentError = 4780
                        Try
                            iCurrentError = 4790
                            If XPBar1.Value < 100 Then
                                ' The overall bar is set to the share of tracks done. For example,
                                ' track 3 of 8 gives 37.5, which becomes 38 when assigned to the
                                ' bar's Integer value. This line is reached only for tracks that
                                ' get past both path checks and do not jump to clearup.
                                XPBar1.Value = (iTrackNumber / _CopyFileTracks.Count) * 100
                            End If
                            iCurrentError = 4800
                        Catch xProg As Exception
                            iCurrentError = 4810
                        End Try

                        iCurrentError = 4820
                        Application.DoEvents()

                    End If
                End If

' Every track arrives here, either by falling through or by GoTo from a failed copy. Tracks that
' jumped here skip the overall-bar update above.
clearup:
                iCurrentError = 4830
                If bFoundVideo = True Then
                    iCurrentError = 4840

                    Try
                        iCurrentError = 4850

                        iCurrentError = 4860
                    Catch xmp8 As Exception

                        iCurrentError = 4870
                    End Try
                    iCurrentError = 4880
                End If

                iCurrentError = 4890
                ' xBarLoop is set to full at the end of each track, whatever the outcome.
                xBarLoop.Value = 100

                iCurrentError = 4900
                ' Cancel is checked only after a track has finished. Jumping to outofit skips the
                ' temp-file cleanup for this track and leaves every remaining track unprocessed.
                If _gCancel = True Then
                    iCurrentError = 4910
                    cmdCancel.Enabled = False
                    iCurrentError = 4920
                    lstErrors.Items.Add(GetTime() & " - Cancelled by User!")
                    iCurrentError = 4930
                    DebugLog("Cancelled by User!")
                    iCurrentError = 4940
                    GoTo outofit
                End If

                ' Try and delete the program's own temp files stored in the c:\windows\temp
                Try
                    ' Kill with a wildcard removes the matching files that carry the program's
                    ' "iDump~" temp prefix (GetTempFileGUID), and raises an error when nothing
                    ' matches. Each pattern has its own Try so that an empty match for one still
                    ' lets the others run.
                    Kill(System.IO.Path.GetTempPath() & "\iDump~*.mp3")
                Catch
                End Try
                Try
                    Kill(System.IO.Path.GetTempPath() & "\iDump~*.m4a")
                Catch
                End Try
                Try
                    Kill(System.IO.Path.GetTempPath() & "\iDump~*.wav")
                Catch
                End Try
                iCurrentError = 4960

            Next

' outofit is reached either when the loop ends normally or when the user cancels. From here the
' run is wrapped up the same way in both cases, apart from the lblCopying text.
outofit:
            iCurrentError = 5060
            XPBar1.Value = 100

            iCurrentError = 5070
            XPBar0.Value = 100

            iCurrentError = 5080
            XPBar2.Value = 100

            If _gCancel = True Then
                iCurrentError = 5270
                lblCopying.Text = "Cancelled..."
            Else
                lblCopying.Text = "Completed Copying to iTunes!"
            End If

            iCurrentError = 5280
            cmdCancel.Text = "Close"

            iCurrentError = 5290
            ' The form's height is set to 400 only when at least one error was listed. Otherwise
            ' it keeps its current height.
            If lstErrors.Items.Count > 0 Then
                Me.Height = 400
            End If

            iCurrentError = 5300
            lstErrors.Refresh()

            iCurrentError = 5310
            cmdCancel.Enabled = True

            iCurrentError = 5320
            ' Shows the start time recorded before the loop and the current time from GetTime.
            lblCurrentFile.Text = "User canceled, Start Time: " & sCopyStartTime & " Finish Time: " & GetTime()

            iCurrentError = 5330
            Me.Refresh()

            iCurrentError = 5340
            My.Forms.frmStart.Refresh()

            iCurrentError = 5360
            cmdCancel.Text = "Close"

            iCurrentError = 5370
            DebugLog("Telling user copying completed...")

            iCurrentError = 5380
            DebugLog("Copying Completed!")

            iCurrentError = 5390
            cmdCancel.Enabled = True

            iCurrentError = 5400
            ' Stops the timer that was started at the beginning of the run.
            tmrTimer1.Enabled = False

            iCurrentError = 5410
            xBarLoop.Value = 100
            ' Replaces the running animation with the static progress image.
            picAnimateBalls.Image = My.Resources.static_progress

            iCurrentError = 5420
            ' _bInCopyFunction is cleared only on this normal or cancelled path. It is not cleared
            ' in the outer Catch.
            _bInCopyFunction = False

            iCurrentError = 5430
            If _DebugMode Then DebugLog("Farewell from the Copy to iTunes!!")

            If _DebugMode Then DebugLog("-----------------------------------")

            If _DebugMode Then DebugLog("Leaving CopyToiTunes")

            If _DebugMode Then DebugLog("-----------------------------------")

            iCurrentError = 5440
        Catch xAll As Exception
            ' An exception reaching this point ends the run for all remaining tracks. The
            ' end-of-run steps above never execute, so tmrTimer1 keeps running, _bInCopyFunction
            ' stays True, and the Cancel button keeps its old text. The exception is passed to
            ' ReportCrash.
            If _DebugMode Then DebugLog("Error in Copy to iTunes at line: " & Erl())
            iCurrentError = 5450
            ReportCrash(xAll)
            iCurrentError = 5460
        End Try

    End Sub

#End Region

End Class
