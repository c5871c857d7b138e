' Copies the device tracks held in _CopyTracks into the destination iTunes library held in
' _libraryDestiTunes, one track at a time on the UI thread. Each track is either copied from the
' device or converted by audioSoundRecorder1 into a folder built from the library's music folder.
' It is then tagged and given cover art with TagLib, then found or added in the library, given the
' device metadata and put into the chosen playlist. During a conversion the loop waits, pumping
' messages, until the shared bExportCompleted flag turns True. Library edits are saved once after
' the loop, and errors collect in lstErrors, which is shown at the end.
Imports iTunesLibraryEditor
Imports PodLib
Imports PodLib.Parsers.iTunesDB
Imports CrashReporterDotNET
Imports System.Threading
Imports System.Data.SqlClient
Imports System.web.HttpUtility
Imports System
Imports System.IO
Imports System.Security.Cryptography
Imports System.Xml
Imports System.Security.AccessControl
Imports TagLib
Imports TagLib.File
Imports System.Reflection
Imports System.Drawing.Imaging

Partial Public Class frmCopyToiTunes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole copy in one pass on the UI thread, calling Application.DoEvents so the form
    ''' and the cancel button keep responding. Every choice comes from frmStart: the copy mode
    ''' menus, the conversion and quality combos and the playlist combo. _bInCopyFunction and
    ''' tmrTimer1 are switched on for the run and off at the normal end; if an exception reaches the
    ''' outer Catch they are left as they were set.
    ''' </summary>
    Private Sub CopyiPodTracksToLibrary()
        XPBar0.Value = 0
        XPBar1.Value = 0
        XPBar2.Value = 0

        ' FailsafeMode is set here from the Full menu item, but the Buffer menu check further down
        ' sets it again before any file is read, so that later check decides the mode the copy
        ' uses.
        If frmStart.mnuCopyModeFull.Checked = True Then
            _iPod.FileSystem.FailsafeMode = True
        Else
            _iPod.FileSystem.FailsafeMode = False
        End If

        Dim bConvert As Boolean = True
        Dim sDestiTunesConversion As String = ""
        Dim sDestiTunesQuality As String = ""
        Dim sTrackAdded As Boolean = False
        Dim sExtension As String = ""
        Dim sNewExtension As String = ""
        Dim sSaveTempFile As Boolean = False
        Dim sCopyTrackNumber As Long = 0
        Dim sErrorLog As String = ""
        Dim sSaveOldFileName As String = ""
        Dim sSaveNewFileName As String = ""
        Dim sSaveDirectory As String = ""
        Dim sCopyStartTime As String = ""
        Dim bTrackwasAdded As Boolean = False
        Dim bError As Boolean = False
        Dim sDestinationFilename As String = ""
        Dim sTimeStarted As String = ""
        Dim iTunesPlayList As iTunesLibraryEditor.Playlist
        Dim iTunesPlayListName As String = ""
        Dim StartTime As Long
        Dim EndTime As Long
        Dim StartMin As Long
        Dim EndMin As Long
        Dim EndSec As Long
        Dim Elapsed As Long
        Dim sMinutes As Long
        Dim sPictureSize As Long
        Dim sLargestPicture As Long
        Dim sPictureNumber As Long
        Dim bm As BindingSource
        Dim sTempExportDirectory As String = ""
        Dim bUseMasterPlayList As Boolean = False

        Try
            If _DebugMode = True Then DebugLog("buildplaylist")
            If _DebugMode = True Then DebugLog("ExportAsXml")

            _iTunesAutomaticallyAddtoiTunesFolder = _libraryDestiTunes.MusicFolderLocation
            _iTunesAutomaticallyAddtoiTunesFolder = _iTunesAutomaticallyAddtoiTunesFolder.ToLower()
            _iTunesAutomaticallyAddtoiTunesFolder = Replace(_iTunesAutomaticallyAddtoiTunesFolder, "file://localhost/", "", 1, -1, CompareMethod.Text)
            _iTunesAutomaticallyAddtoiTunesFolder = Replace(_iTunesAutomaticallyAddtoiTunesFolder, "/", "\", 1, -1, CompareMethod.Text)
            _iTunesAutomaticallyAddtoiTunesFolder = Replace(_iTunesAutomaticallyAddtoiTunesFolder, "%20", " ", 1, -1, CompareMethod.Text)

            DebugLog("New folder location for actual saving of file on itunes localmachine: " & Trim(_libraryDestiTunes.FilePath))

            DebugLog("New folder location automatic copy: " & Trim(_iTunesAutomaticallyAddtoiTunesFolder))

            tmrTimer1.Enabled = True

            sDestiTunesConversion = ""
            sDestiTunesQuality = ""
            bConvert = True
            sExtension = ""
            sNewExtension = ""
            sSaveTempFile = False

            _bInCopyFunction = True

            With frmStart
                sDestiTunesConversion = .cboDestiTunesConversion.Text
                sDestiTunesQuality = .cboDestiTunesQuality.Text
            End With

            ' The cases must match the combo item text exactly. Unmatched text, like "No
            ' Conversion", sends every track through the plain device copy.
            Select Case sDestiTunesConversion
                ' With bConvert False, sExtension stays empty here. Inside the loop it is replaced
                ' by each source file's own extension, so copied files keep their device format.
                Case "No Conversion"
                    bConvert = False
                    sExtension = ""
                ' The encoder settings are applied once to audioSoundRecorder1 before the loop and
                ' then serve every track converted in this run.
                Case "Wav (16 bit)-(48khz)"
                    sExtension = ".WAV"
                    audioSoundRecorder1.EncodeFormats.ForRecording = AudioSoundRecorder.enumEncodingFormats.ENCODING_FORMAT_WAV
                    audioSoundRecorder1.EncodeFormats.WAV.EncodeMode = AudioSoundRecorder.enumWavEncodeModes.Pcm16bit48khzStereo
                Case "AIFF (Pcm 16 bit)-(44.1khz)"
                    sExtension = ".AIFF"
                    audioSoundRecorder1.EncodeFormats.ForRecording = AudioSoundRecorder.enumEncodingFormats.ENCODING_FORMAT_AIFF
                    audioSoundRecorder1.EncodeFormats.AIFF.EncodeMode = AudioSoundRecorder.enumAIFFEncodeModes.Pcm16bit441khzStereo
                Case "CAF (Pcm int 16 bit)-(44.1khz)"
                    sExtension = ".CAF"
                    audioSoundRecorder1.EncodeFormats.ForRecording = AudioSoundRecorder.enumEncodingFormats.ENCODING_FORMAT_CAF
                    audioSoundRecorder1.EncodeFormats.CAF.EncodeMode = AudioSoundRecorder.enumCAFEncodeModes.PcmInt16bit441khzStereo
                Case "MP3 (Constant 320kbps)"
                    sExtension = ".MP3"
                    audioSoundRecorder1.EncodeFormats.ForRecording = AudioSoundRecorder.enumEncodingFormats.ENCODING_FORMAT_MP3
                    audioSoundRecorder1.EncodeFormats.MP3.EncodeMode = AudioSoundRecorder.enumMp3EncodeModes.Cbr
                    ' Quality only changes the MP3 preset here and the AAC quality below. Quality
                    ' text other than Excellent, Medium or Low leaves whatever value the component
                    ' already held.
                    If frmStart.cboDestiTunesQuality.Text = "Excellent" Then
                        audioSoundRecorder1.EncodeFormats.MP3.Preset = AudioSoundRecorder.enumMp3EncodePresets.Cbr320kbps
                    ElseIf frmStart.cboDestiTunesQuality.Text = "Medium" Then
                        audioSoundRecorder1.EncodeFormats.MP3.Preset = AudioSoundRecorder.enumMp3EncodePresets.Cbr192kbps
                    ElseIf frmStart.cboDestiTunesQuality.Text = "Low" Then
                        audioSoundRecorder1.EncodeFormats.MP3.Preset = AudioSoundRecorder.enumMp3EncodePresets.Cbr128kbps
                    End If
                Case "AAC-(Wrap in MP4) - (44Khz)"
                    sExtension = ".M4A"
                    audioSoundRecorder1.EncodeFormats.ForRecording = AudioSoundRecorder.enumEncodingFormats.ENCODING_FORMAT_AAC
                    audioSoundRecorder1.EncodeFormats.AAC.EncodeMode = AudioSoundRecorder.enumAacEncodeModes.Vbr
                    audioSoundRecorder1.EncodeFormats.AAC.WrapInMP4 = True
                    If frmStart.cboDestiTunesQuality.Text = "Excellent" Then
                        audioSoundRecorder1.EncodeFormats.AAC.Quality = 500
                    ElseIf frmStart.cboDestiTunesQuality.Text = "Medium" Then
                        audioSoundRecorder1.EncodeFormats.AAC.Quality = 300
                    ElseIf frmStart.cboDestiTunesQuality.Text = "Low" Then
                        audioSoundRecorder1.EncodeFormats.AAC.Quality = 200
                    End If
                ' Any other conversion text also turns conversion off, and the encoder is not
                ' configured at all.
                Case Else
                    bConvert = False
            End Select

            If _DebugMode = True Then DebugLog("buildplaylist: sDestiTunesConversion:" & sDestiTunesConversion & "/" & sDestiTunesQuality)
            sCopyTrackNumber = 0
            bError = False
            sTrackAdded = False
            sCopyStartTime = ""
            sTimeStarted = ""
            sSaveNewFileName = ""
            sSaveDirectory = ""
            ' sCopyStartTime holds a clock string from GetTime and is used only in the final
            ' label.
            sCopyStartTime = GetTime()
            sDestinationFilename = ""

            ' This setting is the one that applies to the copy: with Buffer checked FailsafeMode
            ' is off, otherwise it is on. When it is on, the per-track bar is set to full after
            ' tagging.
            If frmStart.mnuCopyModeBuffer.Checked = True Then
                _iPod.FileSystem.FailsafeMode = False
            Else
                _iPod.FileSystem.FailsafeMode = True
            End If

            ' The trimmed combo text is the name used to look up and create the playlist, while
            ' the master test below reads the untrimmed text.
            iTunesPlayListName = frmStart.cboDestiTunesPlayList.Text.Trim
            iTunesPlayList = Nothing

            ' "No Conversion" is the first item the combo is refilled with at 745. It and "MASTER"
            ' both select Playlists(0). bUseMasterPlayList True here means the per-playlist add at
            ' 653 is skipped.
            If frmStart.cboDestiTunesPlayList.Text = "No Conversion" Or frmStart.cboDestiTunesPlayList.Text.ToUpper = "MASTER" Then
                iTunesPlayList = _libraryDestiTunes.Playlists(0)
                bUseMasterPlayList = True

            Else
                iTunesPlayList = _libraryDestiTunes.Playlists.GetPlaylistByName(iTunesPlayListName)
                bUseMasterPlayList = False
            End If

            Dim bAddSuccess As Boolean = False

            ' Resolves the playlist to add to when the master is not chosen. A smart playlist is
            ' not added to directly; a new playlist named "NEW - " plus its name is made instead,
            ' so smart "Top Rated" gives "NEW - Top Rated". A name that is not found is created as
            ' a new playlist. If Add throws, the target stays Nothing and the run jumps to the
            ' closing steps without copying anything.
            If bUseMasterPlayList = False Then
                Dim oTargetPlayList As iTunesLibraryEditor.Playlist = Nothing

                If (Not iTunesPlayList Is Nothing) Then

                    If iTunesPlayList.IsSmartPlaylist = True Then
                        iTunesPlayListName = "NEW - " & iTunesPlayListName
                        bAddSuccess = True

                        Try
                            oTargetPlayList = _libraryDestiTunes.Playlists.Add(iTunesPlayListName)
                        Catch ex As Exception
                            DebugLog("Error:could not create a playlist, playlist may already exist")
                        End Try
                    Else
                        oTargetPlayList = iTunesPlayList
                    End If
                Else
                    Try
                        oTargetPlayList = _libraryDestiTunes.Playlists.Add(iTunesPlayListName)
                    Catch ex As Exception
                        DebugLog("Error:could not create a playlist, playlist may already exist")
                    End Try
                End If

                If (oTargetPlayList Is Nothing) Then
                    DebugLog("Error:could not add new playlist: " & iTunesPlayListName)
                    DebugLog("Error:playlist may already exist or invalid playlist name")
                    lstErrors.Items.Add(GetTime() & "|Error|could not add new playlist: " & iTunesPlayListName)
                    GoTo TimeTotempAbort
                Else
                    iTunesPlayList = oTargetPlayList
                End If
            End If

            ' Shows the destination playlist's tracks in the frmStart grid before the loop. Inside
            ' the loop the grid is bound straight to the track list, and at the end it is bound
            ' through bm again.
            bm = New BindingSource
            bm.DataSource = iTunesPlayList.Tracks
            frmStart.olvSongsiTunesTracks.DataSource = bm
            frmStart.olvSongsiTunesTracks.Refresh()
            Application.DoEvents()

            StartTime = Second(Date.Now)

            ' Each pass handles one device track. A failure in one track jumps to NextTrack so the
            ' following tracks still run, and cancel takes effect only between tracks.
            For Each iCopy As PodLib.Parsers.iTunesDB.Track In (_CopyTracks)
                XPBar0.Value = 0

                If _DebugMode = True Then DebugLog("buildplaylist: Name: " & iCopy.Title)
                bTrackwasAdded = False
                sDestinationFilename = ""
                sSaveNewFileName = ""
                ' The counter goes up for every track taken from the list, including ones rejected
                ' below, so the label and the overall bar show position in _CopyTracks, not the
                ' number of successes.
                sCopyTrackNumber = sCopyTrackNumber + 1
                lblCopying.Text = "Copying Track: " & sCopyTrackNumber & " of " & _CopyTracks.Count
                lblCurrentFile.Text = iCopy.Artist & " - " & iCopy.Title
                Application.DoEvents()

                If _DebugMode = True Then DebugLog("buildplaylist: 0")

                ' Tracks with an empty path, or a path without the text "ipod" in any case, are
                ' rejected before the device is touched. Rejected tracks still count in sCopyTrackNumber.
                If Trim(iCopy.FilePath) = "" Or InStr(iCopy.FilePath, "ipod", CompareMethod.Text) = 0 Then
                    lstErrors.Items.Add(GetTime() & "|Error|invalid path: ")
                    lstErrors.Items.Add(GetTime() & "|Error|invalid path: " & iCopy.Title & "|" & iCopy.Artist)
                    DebugLog("Error:track path is not valid")
                    DebugLog("Error:invalid path: " & iCopy.Title & "|" & iCopy.Artist)
                ElseIf (Not _iPod.FileSystem.FileExists(_iPod.FileSystem.DriveLetter & iCopy.FilePath)) Then
                    '****CANNOT FIND FULL FILE PATH ON THE IPOD****
                    lstErrors.Items.Add(GetTime() & "|Error|Cannot find file on iPod")
                    lstErrors.Items.Add(GetTime() & "|Error|invalid path: " & iCopy.Title & "|" & iCopy.Artist)
                    DebugLog("Error:track path is not valid")
                    DebugLog("Error:invalid path: " & iCopy.Title & "|" & iCopy.Artist)
                Else
                    If _DebugMode = True Then DebugLog("buildplaylist: 3")

                    frmStart.olvSongsiTunesTracks.DataSource = iTunesPlayList.Tracks
                    Application.DoEvents()
                    sDestinationFilename = ""

                    If bConvert = False Then
                        sExtension = IO.Path.GetExtension(iCopy.FilePath)
                    End If

                    If _DebugMode = True Then DebugLog("Debug is on new extension is: " & sExtension)

                    ' Artist, album and title are cleaned by GetCleanFile before they become path
                    ' parts. An empty artist or album becomes Unknown; a title that cleans to
                    ' empty is not replaced, so the file name is then only the extension.
                    Dim sCleanArtist As String = GetCleanFile(Trim(iCopy.Artist), False, True)
                    Dim sCleanAlbum As String = GetCleanFile(Trim(iCopy.Album), False, True)
                    Dim sCleanTitle As String = GetCleanFile(Trim(iCopy.Title), False, True)

                    If sCleanArtist.Trim = "" Then sCleanArtist = "Unknown"
                    If sCleanAlbum.Trim = "" Then sCleanAlbum = "Unknown"

                    sTempExportDirectory = _iTunesAutomaticallyAddtoiTunesFolder

                    ' Example: folder c:\music\, blank artist, album Blue, title Song and
                    ' extension .mp3 give c:\music\Unknown\Blue\Song.mp3 before GetDosPath is
                    ' applied.
                    sDestinationFilename = sTempExportDirectory & sCleanArtist & "\" & sCleanAlbum & "\" & sCleanTitle & sExtension
                    sDestinationFilename = GetDosPath(sDestinationFilename)

                    Dim dirInfoSave As System.IO.DirectoryInfo = IO.Directory.GetParent(sDestinationFilename)
                    Dim sSaveFileDirectory As String = dirInfoSave.FullName

                    ' A failed CreateDirectory is only logged, and the track still goes on to the
                    ' copy or conversion step.
                    If (Not System.IO.Directory.Exists(sSaveFileDirectory)) Then
                        Try
                            System.IO.Directory.CreateDirectory(sSaveFileDirectory)
                        Catch ex As Exception
                            DebugLog("Error could not create directory: " & ex.Message)
                        End Try
                    End If

                    ' An existing destination file is reused as it is: copying, conversion, cover
                    ' art and tag writing are all skipped, and the track goes straight to the
                    ' library lookup. Running the copy a second time therefore leaves earlier
                    ' files and their tags unchanged.
                    If System.IO.File.Exists(sDestinationFilename) = True Then
                        '***FILE ALREADY AVALAIBLE JUST USE THAT ONE***
                    Else

                        ' Without conversion the file is copied straight to its destination, and
                        ' control jumps past the conversion wait to cover art and tagging. A copy
                        ' failure skips the whole track, including the library add.
                        If bConvert = False Then
                            If _DebugMode = True Then DebugLog("buildplaylist: copy from ipod to itunes track: " & _iPod.FileSystem.DriveLetter & iCopy.FilePath & " to " & sDestinationFilename)
                            Try
                                _iPod.FileSystem.CopyFileFromDevice(_iPod.FileSystem.DriveLetter & iCopy.FilePath, sDestinationFilename)

                                If _DebugMode = True Then DebugLog("buildplaylist: copied file from ipod to itunes tracks folder")

                            Catch ex As Exception
                                lstErrors.Items.Add(GetTime() & "|Error:could not copy track: " & ex.Message)
                                lstErrors.Items.Add(GetTime() & "|Error: file will be left in codec format and this it could be possible it cannot convert or play it")
                                DebugLog("Error: could not copy track: " & ex.Message)
                                GoTo NextTrack
                            End Try

                            GoTo NoCopyOrConvert
                        End If

                        ' For conversion the source is either a temp copy or the file read in
                        ' place on the device. With drive letter "/" the file is first copied to a
                        ' temp name that keeps the source extension, and that temp file is deleted
                        ' once conversion ends. Otherwise sHoldFile points at the device path and
                        ' nothing is deleted.
                        Dim sHoldFile As String = GetTempFileGUID() & IO.Path.GetExtension(iCopy.FilePath)

                        If _iPod.FileSystem.DriveLetter = "/" Then
                            If _DebugMode = True Then DebugLog("buildplaylist: copy from ipod to temp track: " & _iPod.FileSystem.DriveLetter & iCopy.FilePath & " to " & sHoldFile)

                            Try
                                _iPod.FileSystem.CopyFileFromDevice(_iPod.FileSystem.DriveLetter & iCopy.FilePath, sHoldFile)

                                If _DebugMode = True Then DebugLog("buildplaylist: copied file from ipod to itunes tracks folder")
                            Catch ex As Exception
                                lstErrors.Items.Add(GetTime() & "|Error:could not copy track: " & ex.Message)
                                lstErrors.Items.Add(GetTime() & "|Error: file will be left in codec format and this it could be possible it cannot convert or play it")
                                DebugLog("Error: could not copy track: " & ex.Message)
                                GoTo NextTrack
                            End Try

                            GoTo ContinueWithCopy
                        End If

                        ' On a lettered drive no temp copy is made, so the per-track bar shows
                        ' full here and is reset to 0 just before conversion starts.
                        XPBar0.Value = 100

                        Application.DoEvents()

                        sHoldFile = _iPod.FileSystem.DriveLetter & iCopy.FilePath

ContinueWithCopy:
                        ' Both flags are reset for each track. bExportCompleted must be False
                        ' before StartFromFile, because the wait below ends only when it turns
                        ' True, and this method never sets it True.
                        booCdRequestPictureFailed = False
                        bExportCompleted = False
                        XPBar0.Value = 0
                        lblCurrentFile.Text = "Converting: " & Strings.Left(iCopy.Title, 60).Trim() & "..."
                        Application.DoEvents()
                        If _DebugMode = True Then DebugLog("buildplaylist: 4")
                        ' The argument order is destination first, then source. A return of ERR_NOERROR
                        ' means the conversion started and the code waits at SkipInitError. Any
                        ' other value is listed and the track is skipped without waiting.
                        If audioSoundRecorder1.StartFromFile(sDestinationFilename, sHoldFile) = AudioSoundRecorder.enumErrorCodes.ERR_NOERROR Then GoTo SkipInitError

                        If _DebugMode = True Then DebugLog("buildplaylist: INIT ERROR: " & audioSoundRecorder1.LastError.ToString)
                        Try
                            sErrorLog = "ERROR: " & audioSoundRecorder1.LastError.ToString
                            sErrorLog = sErrorLog & " track not added"
                            lstErrors.Items.Add(sErrorLog)
                        Catch ex As Exception

                        End Try
                        GoTo NextTrack

' These two labels form a loop: while bExportCompleted is False, messages are pumped and the flag
' is read again. There is no time limit, so the method waits for as long as the flag stays False.
' Once it turns True, about half a second more (50 × 10 ms) is spent pumping messages before the
' output file is used.
SkipIsCompleted:
                        Application.DoEvents()
SkipInitError:
                        If bExportCompleted = False Then GoTo SkipIsCompleted
                        Dim XX As Integer
                        For XX = 1 To 50
                            Thread.Sleep(10)
                            Application.DoEvents()
                        Next XX
CheckConversionError:
                        ' The temp copy made for drive letter "/" is not needed once the conversion has ended.
                        If _iPod.FileSystem.DriveLetter = "/" Then
                            Try
                                System.IO.File.Delete(sHoldFile)
                            Catch ex As Exception
                            End Try
                        End If

                        ' When LastError is -83 the track is listed as a conversion problem but is
                        ' not skipped. It still goes on to cover art, tagging and the library add.
                        If audioSoundRecorder1.LastError = -83 Then
                            lstErrors.Items.Add(GetTime() & "|ERROR: Problem converting file - " & iCopy.Title)
                            DebugLog("ERROR: Problem converting file - " & iCopy.Title)
                        Else
                            If _DebugMode = True Then DebugLog("buildplaylist: exporting has come back with a reply")
                        End If
NoCopyOrConvert:

                        '**COPY COVER ART*
                        sPictureNumber = 0
                        ' Cover art is taken from the device first. The artwork with the greatest
                        ' width wins, and the first one wins a tie because the test is strictly
                        ' greater: widths 100, 320, 320 pick index 1. If every width is 0, index 0
                        ' is used; if the scan throws partway through, the best index found so far
                        ' is kept.
                        sLargestPicture = 0
                        sPictureSize = 0

                        ' sPicPath is a class field that holds this track's picture path. It is
                        ' emptied whenever no device picture could be saved, and an empty value
                        ' triggers the online lookup below.
                        sPicPath = GetTempFileGUID() & ".jpg"

                        Try
                            If iCopy.Artwork.Count > 0 Then
                                lblCurrentFile.Text = "Updating Track: " & Strings.Left(iCopy.Title, 90).Trim() & "..."
                                Application.DoEvents()
                                Dim sStripArtWork As String = ""

                                sLargestPicture = 0

                                Try
                                    For sPictureNumber = 0 To iCopy.Artwork.Count - 1
                                        If iCopy.Artwork(CInt(sPictureNumber)).Width > sPictureSize Then
                                            sPictureSize = iCopy.Artwork(CInt(sPictureNumber)).Width
                                            sLargestPicture = sPictureNumber
                                        End If
                                    Next
                                Catch ex As Exception

                                End Try

                                Dim bt As Bitmap
                                Try
                                    ' The loaded Bitmap is saved as JPEG whatever its source
                                    ' format, and any failure while loading or saving empties
                                    ' sPicPath.
                                    bt = iCopy.Artwork(CInt(sLargestPicture)).LoadFromFile()
                                    bt.Save(sPicPath, ImageFormat.Jpeg)
                                    bt.Dispose()
                                Catch ex As Exception
                                    sPicPath = ""
                                End Try
                            Else
                                sPicPath = ""
                            End If
                        Catch ex As Exception
                            sPicPath = ""
                        End Try

                        ' As a fallback, cover art is looked up by artist and album through
                        ' audioDjStudio1, asking for the smallest size available. A lookup that
                        ' throws is only logged in debug mode and leaves sPicPath empty.
                        If sPicPath.Trim() = "" Then
                            lblCurrentFile.Text = "Fetching Album Picture Information: " & Strings.Left(iCopy.Title, 90) & "..."
                            Application.DoEvents()
                            Dim sSearchAlbum As String = iCopy.Album
                            Dim sSearchArtist As String = iCopy.Artist

                            sPicPath = ""
                            If _DebugMode = True Then DebugLog("getting information from cdkey")
                            Application.DoEvents()

                            Try
                                lblCurrentFile.Text = "Fetching Album Picture Information: " & Strings.Left(iCopy.Title, 90) & " (Internet Lookup)..."
                                Application.DoEvents()

                                sPicPath = audioDjStudio1.CdAlbumCoverFileGetSync(iCopy.Artist, iCopy.Album, "", AudioDjStudio.enumCdCoverSizes.UseSmallestAvailable)
                            Catch ex As Exception
                                If _DebugMode = True Then DebugLog("ERROR: Fetching from Web service failed..." & ex.Message)
                            End Try

                            If Not sPicPath.Trim() = "" And GetFileLength(sPicPath) > 0 Then
                                If _DebugMode = True Then DebugLog("Fetch Web Service Successsfully Loaded Picture...")
                            End If

                            Dim sCopyPicPath As String = GetTempDirectory() & "\" & sCleanArtist & "\" & sCleanAlbum & "\"

                            ' A returned file that has data is copied to a new temp name, and that
                            ' copy is used when it exists; if the copy fails, the returned path
                            ' itself is kept.
                            If Not (Trim(sPicPath) = "") And GetFileLength(sPicPath) > 0 Then
                                If System.IO.File.Exists(sPicPath) Then
                                    booCdRequestPictureFailed = False
                                    Try
                                        sCopyPicPath = GetTempFileGUID() & IO.Path.GetExtension(sPicPath)

                                        System.IO.File.Copy(sPicPath, sCopyPicPath)
                                    Catch ex As Exception
                                        If _DebugMode = True Then DebugLog("ERROR: Copying Picture: " & sPicPath & " to " & sCopyPicPath)
                                    End Try

                                    If System.IO.File.Exists(sCopyPicPath) Then
                                        sPicPath = sCopyPicPath
                                    End If

                                    sCopyPicPath = ""
                                Else
                                    booCdRequestPictureFailed = True
                                End If
                            End If

                            sLargestPicture = 0
                        End If

                        ' Tags are not written when the WAV conversion was chosen. Such files keep
                        ' only what the encoder wrote, but they still get the device metadata in
                        ' the library record below.
                        If sDestiTunesConversion <> "Wav (16 bit)-(48khz)" Then

                            '** START EXPORT INFORMATION TO ITUNES TAGS*****
                            Dim sLyrics As String = ""

                            ' Each field is set in its own Try, so one bad value, such as a
                            ' Nothing Composer making ToString throw, skips only that field. If
                            ' TagLib cannot open the file at all, the outer Catch silently skips
                            ' all tags and the artwork.
                            Try
                                lblCurrentFile.Text = "Updating Track: " & Strings.Left(iCopy.Title, 90) & "..."
                                Application.DoEvents()
                                Dim tagFile As TagLib.File = TagLib.File.Create(sDestinationFilename)
                                Dim cArtistsArray() As String
                                Dim cComposerArray() As String
                                Dim cGenreArray() As String
                                Dim picCoverArt As TagLib.Picture

                                Try
                                    tagFile.Tag.Title = iCopy.Title.ToString
                                Catch ex As Exception

                                End Try

                                cArtistsArray = New String() {iCopy.Artist}
                                Try
                                    tagFile.Tag.Performers = cArtistsArray

                                Catch ex As Exception

                                End Try

                                Try
                                    tagFile.Tag.Album = iCopy.Album.ToString
                                Catch ex As Exception

                                End Try

                                Try
                                    cComposerArray = New String() {iCopy.Composer.ToString}
                                    tagFile.Tag.Composers = cComposerArray
                                Catch ex As Exception

                                End Try

                                Try
                                    cGenreArray = New String() {iCopy.Genre.ToString}
                                    tagFile.Tag.Genres = cGenreArray
                                Catch ex As Exception

                                End Try

                                Try
                                    tagFile.Tag.Track = iCopy.TrackNumber
                                Catch ex As Exception

                                End Try

                                Try
                                    tagFile.Tag.Year = iCopy.Year
                                Catch ex As Exception

                                End Try

                                Try
                                    tagFile.Tag.Comment = iCopy.Comment.ToString
                                Catch ex As Exception

                                End Try

                                Try
                                    tagFile.Tag.Disc = iCopy.DiscNumber
                                Catch ex As Exception

                                End Try

                                Try
                                    tagFile.Tag.DiscCount = iCopy.TotalDiscCount
                                Catch ex As Exception

                                End Try

                                Try
                                    tagFile.Tag.TrackCount = iCopy.AlbumTrackCount
                                Catch ex As Exception

                                End Try

                                If (Not sLyrics.Trim = "") Then
                                    Try
                                        tagFile.Tag.Lyrics = sLyrics.ToString
                                    Catch ex As Exception

                                    End Try
                                End If

                                ' The text tags are saved before the artwork step, which has its
                                ' own Try, so a failure with the picture does not lose them.
                                tagFile.Save()

                                XPBar0.Value = 100

                                '****UPDATE ARTWORK ***
                                Try
                                    If _DebugMode = True Then DebugLog("buildplaylist: delete all pix: got to updateartwork")
                                    ' Artwork is written only when the picture file is larger than
                                    ' 50 bytes. It replaces every picture already in the file with
                                    ' one front cover, and the file is then saved a second time.
                                    If (GetFileLength(sPicPath) > 50) Then

                                        picCoverArt = TagLib.Picture.CreateFromPath(sPicPath)
                                        picCoverArt.Type = TagLib.PictureType.FrontCover
                                        picCoverArt.Description = "ITunes Photo Import Thumbnail"

                                        tagFile.Tag.Pictures = New TagLib.IPicture() {picCoverArt}
                                        tagFile.Save()

                                        If _DebugMode = True Then DebugLog("buildplaylist: DONE UPDATEARTWORK")

                                        lblCurrentFile.Text = "Updating Track: " & Strings.Left(iCopy.Title, 90) & "..."
                                        Application.DoEvents()
                                    End If
                                Catch ex As Exception
                                    If _DebugMode = True Then DebugLog("ERROR couldnt Add Track Picture to album: " & ex.Message)
                                End Try

                            Catch ex As Exception

                            End Try

                        End If

                        If (_iPod.FileSystem.FailsafeMode = True) Then
                            XPBar0.Value = 100
                        End If
                    End If

                    If _DebugMode = True Then DebugLog("buildplaylist: now see if this record already exists on the file system")

                    ''*******EXPORT SONG INFORMATION TOO ITUNES DATABASE NOW**

                    '******   NOW COMPLETE EXPORT TO ITUNES NOW*****************************
                    '****DO A CHECK FOR VALID TRACK BEFORE ADDING
                    '****DO A CHECK FOR ALREADY EXISTS OR ADD BY REGULAR PATH****
                    'copy tags over now*
                    Dim iTrackReady As iTunesLibraryEditor.Track

                    ' The match is an exact string comparison on FilePath. If the stored path
                    ' differs in case or form from sDestinationFilename, Add is tried instead, and the
                    ' "already exists" failure below is tolerated.
                    iTrackReady = _libraryDestiTunes.Tracks.Find(Function(y) y.FilePath = sDestinationFilename)

                    ' When Add fails with the "already exists" message, iTrackReady stays Nothing,
                    ' so the metadata and playlist steps below are skipped and only the progress
                    ' bar is updated. Any other Add failure is listed and the track skips to
                    ' NextTrack.
                    If (iTrackReady Is Nothing) Then
                        Try
                            iTrackReady = _libraryDestiTunes.Tracks.Add(sDestinationFilename)
                            bTrackwasAdded = True
                        Catch ex As Exception

                            If InStr(ex.Message, "That object already exists in the collection.", CompareMethod.Text) = 0 Then
                                '***************ERROR ON TRACK ADDING PROBABLY DUPE OR RECORD MISSING FROM IPOD COPY****
                                lstErrors.Items.Add("ERROR:track '" & iCopy.Title & "' cannot find path to track on itunes. " & iTunesPlayList.Name & "|" & ex.Message)
                                DebugLog("Error:track '" & iCopy.Title & "' cannot find path to track on newly created itunes track. " & iTunesPlayList.Name & "|" & ex.Message)
                                GoTo NextTrack
                            End If
                        End Try
                    End If
                    Try
                        If _DebugMode = True Then DebugLog("trying to finally upload all vital information")

                        ' The library track gets the device metadata whether it was just added or
                        ' was already present, so a rerun overwrites these fields in the library
                        ' with the device values.
                        If Not (iTrackReady Is Nothing) Then
                            iTrackReady.Title = iCopy.Title
                            iTrackReady.Album = iCopy.Album
                            iTrackReady.AlbumArtist = iCopy.AlbumArtist
                            iTrackReady.AlbumTrackCount = iCopy.AlbumTrackCount
                            iTrackReady.Artist = iCopy.Artist
                            iTrackReady.Comment = iCopy.Comment
                            iTrackReady.Composer = iCopy.Composer
                            iTrackReady.IsCompilation = iCopy.IsCompilation

                            iTrackReady.MediaType = iCopy.MediaType

                            ' The device gives 20 for each star. A track without a whole star
                            ' leaves the library track's rating as it was.
                            If iCopy.Rating.Value >= 20 Then iTrackReady.Rating = New iTunesLibraryEditor.DataTypes.ITunesRating(iCopy.Rating.Value \ 20)

                            iTrackReady.Title = iCopy.Title
                            iTrackReady.TotalDiscCount = iCopy.TotalDiscCount


                            iTrackReady.TrackNumber = iCopy.TrackNumber
                            iTrackReady.Year = iCopy.Year

                            ' MediaType is first copied from the device, then reset to Audio, then
                            ' mapped by independent If tests. A device type that matches none of
                            ' them stays Audio; AudioPodcast and Podcast both become Podcast.
                            iTrackReady.MediaType = iTunesLibraryEditor.MediaType.Audio

                            If iCopy.MediaType = PodLib.Parsers.iTunesDB.MediaType.Audio Then iTrackReady.MediaType = iTunesLibraryEditor.MediaType.Audio
                            If iCopy.MediaType = PodLib.Parsers.iTunesDB.MediaType.Movie Then iTrackReady.MediaType = iTunesLibraryEditor.MediaType.Movie

                            If iCopy.MediaType = PodLib.Parsers.iTunesDB.MediaType.TVshow Then iTrackReady.MediaType = iTunesLibraryEditor.MediaType.TVShow
                            If iCopy.MediaType = PodLib.Parsers.iTunesDB.MediaType.Podcast Then iTrackReady.MediaType = iTunesLibraryEditor.MediaType.Podcast

                            If iCopy.MediaType = PodLib.Parsers.iTunesDB.MediaType.VideoPodcast Then iTrackReady.MediaType = iTunesLibraryEditor.MediaType.VideoPodcast

                            If iCopy.MediaType = 16384 Then iTrackReady.MediaType = iTunesLibraryEditor.MediaType.Audio

                            If iCopy.MediaType = PodLib.Parsers.iTunesDB.MediaType.iTunesU Then iTrackReady.MediaType = iTunesLibraryEditor.MediaType.iTunesU
                            If iCopy.MediaType = PodLib.Parsers.iTunesDB.MediaType.AudioPodcast Then iTrackReady.MediaType = iTunesLibraryEditor.MediaType.Podcast

                            If iCopy.MediaType = PodLib.Parsers.iTunesDB.MediaType.MusicVideo Then iTrackReady.MediaType = iTunesLibraryEditor.MediaType.MusicVideo
                            If iCopy.MediaType = PodLib.Parsers.iTunesDB.MediaType.VideoNoVideo Then iTrackReady.MediaType = iTunesLibraryEditor.MediaType.VideoNoVideo

                            '*** GET FILE TO ADD**
                            If bUseMasterPlayList = False Then
                                ' Only a chosen, non-master playlist gets the track here; in the
                                ' master case the library add is all that happens. A track already
                                ' in the playlist jumps to the progress step and is not added
                                ' twice.
                                If _DebugMode = True Then DebugLog("Adding Previous PlayList: " & iTunesPlayList.Name)

                                If iTunesPlayList.ContainsTrack(iTrackReady) = True Then
                                    DebugLog("Track: " & iTrackReady.Title & "' cannot find path to track on newly created itunes track. " & iTunesPlayList.Name & " skipping addition to playlist " & iTunesPlayList.Name & ".")
                                    GoTo ProgressBarControl
                                Else
                                    Try
                                        iTunesPlayList.AddTrack(iTrackReady)
                                        bTrackwasAdded = True
                                        If _DebugMode = True Then DebugLog("track: add successfull from playback")
                                    Catch ex As Exception
                                        DebugLog("Error:track '" & iCopy.Title & "' cannot find path to track on newly created itunes track. " & iTunesPlayList.Name & "' cannot find path to track on itunes. " & iTunesPlayList.Name & "|" & ex.Message)
                                    End Try
                                    ' This lookup by title is used only for logging. It matches
                                    ' any library track with the same title, so it may find a
                                    ' different track that shares that title.
                                    Try
                                        Dim iTrackFind As iTunesLibraryEditor.Track
                                        iTrackFind = _libraryDestiTunes.Tracks.Find(Function(y) y.Title = iTrackReady.Title)

                                        If (iTrackFind Is Nothing) Then
                                            DebugLog("Error:Track: " & iCopy.Title & " - " & iCopy.Artist & " not found")
                                        End If

                                    Catch ex As Exception
                                        lstErrors.Items.Add("ERROR:track '" & iCopy.Title & "' cannot find path to track on itunes. " & iTunesPlayList.Name & "|" & ex.Message)
                                        DebugLog("Error:track '" & iCopy.Title & "' cannot find path to track on itunes. " & iTunesPlayList.Name & "|" & ex.Message)
                                    End Try
                                End If
                            End If
                        End If

                    Catch ex As Exception
                        lstErrors.Items.Add("ERROR:track '" & iCopy.Title & "' cannot find path to track on itunes. " & iTunesPlayList.Name & "|" & ex.Message)
                        lstErrors.Items.Add("Error:Error update track for : " & iTunesPlayList.Name & " " & ex.Message)
                    End Try
                    If _DebugMode = True Then DebugLog("buildplaylist: if the itunes track is null then get it again")
                    Application.DoEvents()
ProgressBarControl:
                    Try
                        ' Overall progress is position over total: track 3 of 8 gives 37.5, which
                        ' CInt rounds to 38. Rejected tracks never reach this step, so the bar
                        ' catches up at the next track that does. Once the bar reaches 100 it is
                        ' not changed again.
                        If XPBar1.Value < 100 Then
                            XPBar1.Value = CInt((sCopyTrackNumber / _CopyTracks.Count) * 100)
                        End If
                    Catch ex As Exception
                    End Try

                    Application.DoEvents()
                End If
NextTrack:

                If (bTrackwasAdded = True) Then
                    Try

                    Catch ex As Exception

                    End Try

                End If

                xBarLoop.Value = 100


                ' The cancel flag is read only here, after each track. The jump goes to the
                ' closing steps, past SaveChanges and the short pause.
                If _gCancel = True Then

                    cmdCancel.Enabled = False
                    lstErrors.Items.Add(GetTime() & "|Copying Items Stopped|")

                    DebugLog("User Select the cancel button now stop exporting")
                    GoTo TimeTotempAbort
                End If

            Next
            Try
                ' All library edits from the run are written in this one call. A failure is
                ' listed, and the closing UI steps still run.
                _libraryDestiTunes.SaveChanges()

            Catch ex As Exception
                lstErrors.Items.Add(GetTime() & "|Cannot save itunes track data")
                DebugLog("Error: couldnt save the data to the playlist: " & ex.Message)
            End Try
            lblCurrentFile.Text = "Syncronising iTunes XML Track Information. Please Be Patient....."
            Application.DoEvents()
            Thread.Sleep(250)
' The normal end, a cancel and a playlist failure all arrive here to fill the bars and restore the
' UI.
TimeTotempAbort:
            '***GOT TO END HERE ITS BEEN ABORTED****
            XPBar1.Value = 100
            XPBar0.Value = 100
            XPBar2.Value = 100
            lblCurrentFile.Text = "Syncronising iTunes XML Track Information. Please Be Patient....."
            Application.DoEvents()
            'build again*
            If (bUseMasterPlayList = False) Then
                Dim origText As String = frmStart.cboDestiTunesPlayList.Text
                frmStart.cboDestiTunesPlayList.Items.Clear()
                Dim nTextField As String = frmStart.cboDestiTunesPlayList.Text
                frmStart.cboDestiTunesPlayList.Items.Add("No Conversion")

                For Each newSearchPlayList As iTunesLibraryEditor.Playlist In _libraryDestiTunes.Playlists
                    If newSearchPlayList.IsMaster = False And newSearchPlayList.IsSmartPlaylist = False Then
                        frmStart.cboDestiTunesPlayList.Items.Add(newSearchPlayList.Name)
                    End If
                Next
                frmStart.cboDestiTunesPlayList.Text = origText

            End If

            ' bm is only made once a playlist was found or created; the jump at 220 skips it.
            If Not (bm Is Nothing) Then
                bm.DataSource = iTunesPlayList.Tracks
                frmStart.olvSongsiTunesTracks.DataSource = bm
                frmStart.olvSongsiTunesTracks.Refresh()
            End If
            Application.DoEvents()

            lblCopying.Text = "Copying..."
            cmdCancel.Text = "Ok"

            ' The error list is shown, with the form grown to 400 pixels high, only when something
            ' was listed during the run.
            If lstErrors.Items.Count > 0 Then
                Me.Height = 400
                lstErrors.Visible = True
            End If

            lstErrors.Refresh()
            cmdCancel.Enabled = True
            ' The label shows the start clock time and the end clock time from GetTime, not a
            ' computed duration.
            Me.lblCurrentFile.Text = "Time Elapsed: " & sCopyStartTime & " Time Ended:" & GetTime()
            Me.Refresh()
            frmStart.Refresh()
            lblCopying.Text = "Copy Complete!"
            cmdCancel.Text = "Ok"

            DebugLog("***COPY SONGS COMPLETED AT " & GetTime() & "***")

            DebugLog("WARNING! PLEASE CLICK ON APPLICATION ONLY ONCE CLICK ON ANOTHER PROGRAM AFTER IT IS CLOSED")

            cmdCancel.Enabled = True

            ' The timer and the in-copy flag are cleared only on this path, which both the normal
            ' end and the abort jumps reach.
            tmrTimer1.Enabled = False
            xBarLoop.Value = 100

            _bInCopyFunction = False

            If _DebugMode = True Then DebugLog("end of buildplaylist")

        Catch ex As Exception
            ' Any unhandled exception goes to ReportCrash, and the method ends without running the
            ' closing UI steps above.
            ReportCrash(ex)
        End Try

    End Sub

End Class
