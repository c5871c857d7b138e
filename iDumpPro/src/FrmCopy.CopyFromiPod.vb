Imports System.IO
Imports PodLib.Parsers
Imports AudioSoundRecorder

Partial Public Class FrmCopy
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works as a one-shot start trigger: it switches tmrStart off first so the long copy loop
    ''' below, which pumps messages with DoEvents, cannot be re-entered by another tick.
    ''' </summary>
    Private Sub tmrStart_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrStart.Tick
        ' One-based position of the track being processed. It drives the "Copying Track n Of m"
        ' label, the overall progress bar and the every-tenth-track garbage collection.
        Dim lngCount As Long '-- Just A Counter.
        ' These cleaned metadata strings are declared once for the whole run, so if computing them
        ' throws for a track they still hold the previous track's values.
        Dim sCommonArtist As String
        Dim sCommonAlbum As String
        Dim sCommonTitle As String
        Dim sCommonGenre As String
        Dim sCommonTrackNumber As String
        Dim sCommonYear As String
        Dim lngRetry As Long
        ' Receives up to ten characters starting at the last dot of the device file path. It is
        ' cleared only once before the loop, not per track.
        Dim sExt As String 'Just The File Extension.
        Dim sNewFile As String 'The Full Path And Filename Of The New File It Will Be Copying To.
        ' Starting search position for the backward scan that finds the last dot in the device
        ' path. It is set to the path length for each track.
        Dim lngLen As Long
        ' Once True, later tracks no longer test whether their destination exists; they replay the
        ' last _Action instead.
        Dim booFileAlreadyParsed As Boolean
        Dim sAction As String
        Dim sFileForSafety As String
        ' Position of the dot found by the backward scan; reset to zero for each track.
        Dim lngPos As Long
        ' Start time captured before the loop and shown next to the finish time when the run ends.
        Dim aStart As Object
        Dim booCreateXml As Boolean
        Dim bProcessedOK As Boolean 'Note If We Could Copy It OK.
        Dim booEncode As Boolean
        ' bDoCopy and bDeleteExisting are set to False once before the loop and never reset per
        ' track. A branch that does not assign them leaves the previous track's decision in force.
        Dim bDoCopy As Boolean
        Dim bDeleteExisting As Boolean
        Dim sTargetFolder As String
        Dim xmlWriter As ITunesFileWriter
        ' Collects the ids returned by the XML writer for each written file entry, in loop order,
        ' so they can be listed in the single playlist entry written after the loop.
        Dim lstTrackIds As List(Of Long)
        Dim sFormatExt As String
        Dim sEncodeMode As String
        Dim objPlaylist As iTunesDB.Playlist
        ' Holds the trimmed playlist name from the start form, but only if the iPod has a playlist
        ' of that name; otherwise it is cleared before being handed to the XML writer.
        Dim sPlaylistName As String
        ' Seconds part (0 to 59) of the clock, read once before the loop and used as a two-digit
        ' suffix for fallback titles. For example, 7 gives "Unknown Artist07".
        Dim lngSecond As Long
        Dim sNewFileObjectOnly As String 'Working File Name Only.
        ' For converted tracks, names the intermediate copy pulled off the device, which is
        ' deleted after tagging.
        Dim sTempSourceFile As String
        Dim sCleanTitle As String
        ' Index for the backward scan over the destination path that looks for the last backslash.
        Dim xLen As Long
        Dim sBase As DirectoryInfo
        Dim sRoot As String
        Dim sTempFix As String
        Dim frmError As FrmCopyError
        Dim sFileToCopyBeforeTagWriting As String 'The Original File To Copy, But Before Tag Writing.
        ' Device path used only for the existence check; the copy calls rebuild their own path
        ' from DriveLetter and FilePath.
        Dim sDevicePath As String
        Dim xPos As Integer
        ' Human-readable size of the converted file, used only in the debug log. It stays "0000"
        ' when the size cannot be read.
        Dim SongSize As String
        ' lCurPic and nImageSize track the index and width of the widest artwork image found on
        ' the track while scanning its artwork list.
        Dim lCurPic As Long
        Dim nImageSize As Long
        Dim lngArtIndex As Long
        Dim bmp As Bitmap
        Dim sPath As String
        ' sNAPath and sAmazonPath are local copies of a downloaded cover, named from the temp
        ' directory, artist and album.
        Dim sNAPath As String
        Dim sAmazonPath As String
        Dim tagFile As TagLib.File
        Dim songperformers() As String
        Dim songComposers() As String
        Dim songGenres() As String
        Dim PicArtwork As TagLib.Picture

10:         tmrStart.Enabled = False
        ' Debug-only logging; these lines change no state.
        If _DebugMode Then DebugLog("STARTED CREATING COPYTRACKS enumeration") 'DEBUGMODE
        If _DebugMode Then DebugLog("TOTAL NUMBER OF TRACKS IN LIBRARY AFTER iTunesDB CREATED") 'DEBUGMODE
        If _DebugMode Then DebugLog("STARTED CREATING COPYTRACKS enumeration") 'DEBUGMODE
20:         If _DebugMode Then DebugLog("STARTED CREATE LOG LIST FUNCTION.") 'DEBUGMODE
30:
40:
50:
60:
70:
80:
90:
100:
110:        booFileAlreadyParsed = False
120:        sAction = ""
130:        sFileForSafety = ""
140:        sErrorList.Clear()
150:        sExt = ""
160:        sNewFile = ""
170:        tmrTimer1.Enabled = True
180:        frmCopyActive = True
190:        ExistOpts = 0
200:        errCount = 0
210:        If Trim(frmStart.txtBrowsePath.Text) = "" Then
220:            MsgBox("You Need To Select A Folder To Copy The Songs To.", MsgBoxStyle.OkOnly, Nothing)
230:            Me.Close()
            ' Closing the form does not end this method, so the exit is needed to stop the copy
            ' from running without a target folder. tmrTimer1 and frmCopyActive have already been
            ' switched on at this point.
            Exit Sub
240:
        End If
250:        If _DebugMode Then DebugLog("GETTING TIME FOR CREATELIST OPERATION") 'DEBUGMODE
260:        If frmStart.mnuCopyModeFull.Checked = True Then '--We Want To Copy The Whole File, Failsafe / Safetransfer Mode Is On.
270:            _iPod.FileSystem.FailsafeMode = True
280:
        Else
290:            _iPod.FileSystem.FailsafeMode = False
300:
        End If
310:
        ' Everything from here on runs inside one outer Try. An exception that escapes the
        ' per-step handlers is logged together with Erl and the last numeric label reached, then
        ' reported. Because the end-of-copy UI reset is skipped in that case, _bInCopyFunction
        ' stays True.
        Try
320:            _bInCopyFunction = True
330:            sEncodeMode = ""
340:            booEncode = True
350:            sFormatExt = ""
360:            If _DebugMode Then DebugLog("")
370:
380:            With frmStart
390:                sEncodeMode = .cboEncodeMode.Text
400:                Select Case .cboAudioFormat.Text
                    ' WAV output needs no recorder setup: booEncode is turned off, and later the
                    ' device file is copied straight to the destination without conversion.
                    Case "WAV"
410:                        booEncode = False
420:                        sFormatExt = ""
430:                        If _DebugMode Then DebugLog("")
440:
                    ' Sets the recorder to write WAV and picks unsigned 8-bit or signed 16, 24 or
                    ' 32-bit PCM from the encode-mode text. If no branch matches, the recorder
                    ' keeps whatever WAV mode it already had.
                    Case ""
450:                        sFormatExt = ""
460:                        audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_WAV
470:                        If sEncodeMode = "" Then
480:                            audioSoundRecorder1.EncodeFormats.WAV.EncodeMode = enumWavEncodeModes.WAV_ENCODE_PCM_U8
490:
                        ElseIf sEncodeMode = "" Then
500:                            audioSoundRecorder1.EncodeFormats.WAV.EncodeMode = enumWavEncodeModes.WAV_ENCODE_PCM_S16
510:
                        ElseIf sEncodeMode = "" Then
520:                            audioSoundRecorder1.EncodeFormats.WAV.EncodeMode = enumWavEncodeModes.WAV_ENCODE_PCM_S24
530:
                        ElseIf sEncodeMode = "" Then
540:                            audioSoundRecorder1.EncodeFormats.WAV.EncodeMode = enumWavEncodeModes.WAV_ENCODE_PCM_S32
550:
                        End If
560:                        If _DebugMode Then DebugLog("")
570:
                    ' Sets MP3 output in preset mode and picks the insane, extreme or standard
                    ' preset from the quality text. If no branch matches, the recorder's current
                    ' preset is left unchanged.
                    Case "MP3"
580:                        sFormatExt = ""
590:                        audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_MP3
600:                        audioSoundRecorder1.EncodeFormats.MP3.EncodeMode = enumMp3EncodeModes.MP3_ENCODE_PRESETS
610:                        If frmStart.cboQuality.Text = "" Then
620:                            audioSoundRecorder1.EncodeFormats.MP3.Preset = enumMp3EncodePresets.MP3_PRESET_INSANE
630:
                        ElseIf frmStart.cboQuality.Text = "" Then
640:                            audioSoundRecorder1.EncodeFormats.MP3.Preset = enumMp3EncodePresets.MP3_PRESET_EXTREME
650:
                        ElseIf frmStart.cboQuality.Text = "" Then
660:                            audioSoundRecorder1.EncodeFormats.MP3.Preset = enumMp3EncodePresets.MP3_PRESET_STANDARD
670:
                        End If
680:                        If _DebugMode Then DebugLog("")
690:
                    ' Sets WMA output in variable-bitrate quality mode, with quality 100, 60 or 30
                    ' depending on the quality text. If no branch matches, the previous quality
                    ' stays.
                    Case "WMA"
700:                        sFormatExt = ""
710:                        audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_WMA
720:                        audioSoundRecorder1.EncodeFormats.WMA.EncodeMode = enumWmaEncodeModes.WMA_ENCODE_VBR_QUALITY
730:                        If frmStart.cboQuality.Text = "" Then
740:                            audioSoundRecorder1.EncodeFormats.WMA.Quality = 100
750:
                        ElseIf frmStart.cboQuality.Text = "" Then
760:                            audioSoundRecorder1.EncodeFormats.WMA.Quality = 60
770:
                        ElseIf frmStart.cboQuality.Text = "" Then
780:                            audioSoundRecorder1.EncodeFormats.WMA.Quality = 30
790:
                        End If
800:
                    ' Sets OGG output in quality mode with quality 10, 6 or 4 picked from the
                    ' quality text. If no branch matches, the recorder's current OGG quality is
                    ' kept.
                    Case "OGG"
810:                        sFormatExt = ""
820:                        audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_OGG
830:                        audioSoundRecorder1.EncodeFormats.OGG.EncodeMode = enumOggEncodeModes.OGG_ENCODE_QUALITY
840:                        If frmStart.cboQuality.Text = "" Then
850:                            audioSoundRecorder1.EncodeFormats.OGG.Quality = 10
860:
                        ElseIf frmStart.cboQuality.Text = "" Then
870:                            audioSoundRecorder1.EncodeFormats.OGG.Quality = 6
880:
                        ElseIf frmStart.cboQuality.Text = "" Then
890:                            audioSoundRecorder1.EncodeFormats.OGG.Quality = 4
900:
                        End If
910:                        If _DebugMode Then DebugLog("")
920:
                    ' Sets AAC output in quality mode, wrapped in an MP4 container, with quality
                    ' 500, 300 or 200 from the quality text. If no branch matches, the current AAC
                    ' quality stays.
                    Case "AAC"
930:                        sFormatExt = ""
940:                        audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_AAC
950:                        audioSoundRecorder1.EncodeFormats.AAC.EncodeMode = enumAacEncodeModes.AAC_ENCODE_QUALITY
960:                        audioSoundRecorder1.EncodeFormats.AAC.WrapInMP4 = True
970:                        If frmStart.cboQuality.Text = "" Then
980:                            audioSoundRecorder1.EncodeFormats.AAC.Quality = 500
990:
                        ElseIf frmStart.cboQuality.Text = "" Then
1000:                           audioSoundRecorder1.EncodeFormats.AAC.Quality = 300
1010:
                        ElseIf frmStart.cboQuality.Text = "" Then
1020:                           audioSoundRecorder1.EncodeFormats.AAC.Quality = 200
1030:
                        End If
1040:                       If _DebugMode Then DebugLog("")
1050:
                    ' Sets AIFF output and picks unsigned 8-bit or signed 16, 24 or 32-bit PCM
                    ' from the encode-mode text. If no branch matches, the current AIFF mode
                    ' stays.
                    Case ""
1060:                       sFormatExt = ""
1070:                       audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_AIFF
1080:                       If sEncodeMode = "" Then
1090:                           audioSoundRecorder1.EncodeFormats.AIFF.EncodeMode = enumAIFFEncodeModes.AIFF_ENCODE_PCM_U8
1100:
                        ElseIf sEncodeMode = "" Then
1110:                           audioSoundRecorder1.EncodeFormats.AIFF.EncodeMode = enumAIFFEncodeModes.AIFF_ENCODE_PCM_S16
1120:
                        ElseIf sEncodeMode = "" Then
1130:                           audioSoundRecorder1.EncodeFormats.AIFF.EncodeMode = enumAIFFEncodeModes.AIFF_ENCODE_PCM_S24
1140:
                        ElseIf sEncodeMode = "" Then
1150:                           audioSoundRecorder1.EncodeFormats.AIFF.EncodeMode = enumAIFFEncodeModes.AIFF_ENCODE_PCM_S32
1160:
                        End If
1170:                       If _DebugMode Then DebugLog("")
1180:
                    ' Sets AU output with signed 8, 16, 24 or 32-bit PCM chosen from the
                    ' encode-mode text. If no branch matches, the recorder's AU mode is left as it
                    ' was.
                    Case ""
1190:                       sFormatExt = ""
1200:                       audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_AU
1210:                       If sEncodeMode = "" Then
1220:                           audioSoundRecorder1.EncodeFormats.AU.EncodeMode = enumAUEncodeModes.AU_ENCODE_PCM_S8
1230:
                        ElseIf sEncodeMode = "" Then
1240:                           audioSoundRecorder1.EncodeFormats.AU.EncodeMode = enumAUEncodeModes.AU_ENCODE_PCM_S16
1250:
                        ElseIf sEncodeMode = "" Then
1260:                           audioSoundRecorder1.EncodeFormats.AU.EncodeMode = enumAUEncodeModes.AU_ENCODE_PCM_S24
1270:
                        ElseIf sEncodeMode = "" Then
1280:                           audioSoundRecorder1.EncodeFormats.AU.EncodeMode = enumAUEncodeModes.AU_ENCODE_PCM_S32
1290:
                        End If
1300:                       If _DebugMode Then DebugLog("")
1310:
                    ' Sets PAF output with signed 8, 16 or 24-bit PCM. The fourth branch assigns
                    ' nothing, so reaching it keeps the recorder's current PAF mode.
                    Case ""
1320:                       sFormatExt = ""
1330:                       audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_PAF
1340:                       If sEncodeMode = "" Then
1350:                           audioSoundRecorder1.EncodeFormats.PAF.EncodeMode = enumPAFEncodeModes.PAF_ENCODE_PCM_S8
1360:
                        ElseIf sEncodeMode = "" Then
1370:                           audioSoundRecorder1.EncodeFormats.PAF.EncodeMode = enumPAFEncodeModes.PAF_ENCODE_PCM_S16
1380:
                        ElseIf sEncodeMode = "" Then
1390:                           audioSoundRecorder1.EncodeFormats.PAF.EncodeMode = enumPAFEncodeModes.PAF_ENCODE_PCM_S24
1400:
                        ElseIf sEncodeMode = "" Then
1410:
                        End If
1420:                       If _DebugMode Then DebugLog("")
1430:
                    ' Sets SVX output. Only the first two branches assign a mode (signed 8 or
                    ' 16-bit PCM); the others leave the current SVX mode unchanged.
                    Case ""
1440:                       sFormatExt = ""
1450:                       audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_SVX
1460:                       If sEncodeMode = "" Then
1470:                           audioSoundRecorder1.EncodeFormats.SVX.EncodeMode = enumSVXEncodeModes.SVX_ENCODE_PCM_S8
1480:
                        ElseIf sEncodeMode = "" Then
1490:                           audioSoundRecorder1.EncodeFormats.SVX.EncodeMode = enumSVXEncodeModes.SVX_ENCODE_PCM_S16
1500:
                        ElseIf sEncodeMode = "" Then
1510:
                        ElseIf sEncodeMode = "" Then
1520:
                        End If
1530:                       If _DebugMode Then DebugLog("")
1540:
                    ' Sets NIST output with signed 8, 16, 24 or 32-bit PCM picked from the
                    ' encode-mode text. If no branch matches, the current NIST mode stays.
                    Case ""
1550:                       sFormatExt = ""
1560:                       audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_NIST
1570:                       If sEncodeMode = "" Then
1580:                           audioSoundRecorder1.EncodeFormats.NIST.EncodeMode = enumNISTEncodeModes.NIST_ENCODE_PCM_S8
1590:
                        ElseIf sEncodeMode = "" Then
1600:                           audioSoundRecorder1.EncodeFormats.NIST.EncodeMode = enumNISTEncodeModes.NIST_ENCODE_PCM_S16
1610:
                        ElseIf sEncodeMode = "" Then
1620:                           audioSoundRecorder1.EncodeFormats.NIST.EncodeMode = enumNISTEncodeModes.NIST_ENCODE_PCM_S24
1630:
                        ElseIf sEncodeMode = "" Then
1640:                           audioSoundRecorder1.EncodeFormats.NIST.EncodeMode = enumNISTEncodeModes.NIST_ENCODE_PCM_S32
1650:
                        End If
1660:                       If _DebugMode Then DebugLog("")
1670:
                    ' Sets IRCAM output. The first branch assigns nothing; the others pick signed
                    ' 16, 24 or 32-bit PCM.
                    Case ""
1680:                       sFormatExt = ""
1690:                       audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_IRCAM
1700:                       If sEncodeMode = "" Then
1710:
                        ElseIf sEncodeMode = "" Then
1720:                           audioSoundRecorder1.EncodeFormats.IRCAM.EncodeMode = enumIRCAMEncodeModes.IRCAM_ENCODE_PCM_S16
1730:
                        ElseIf sEncodeMode = "" Then
1740:                           audioSoundRecorder1.EncodeFormats.IRCAM.EncodeMode = enumIRCAMEncodeModes.IRCAM_ENCODE_PCM_S24
1750:
                        ElseIf sEncodeMode = "" Then
1760:                           audioSoundRecorder1.EncodeFormats.IRCAM.EncodeMode = enumIRCAMEncodeModes.IRCAM_ENCODE_PCM_S32
1770:
                        End If
1780:                       If _DebugMode Then DebugLog("")
1790:
                    ' Sets VOC output. Only unsigned 8-bit and signed 16-bit PCM are assigned; the
                    ' last two branches keep the current VOC mode.
                    Case ""
1800:                       sFormatExt = ""
1810:                       audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_VOC
1820:                       If sEncodeMode = "" Then
1830:                           audioSoundRecorder1.EncodeFormats.VOC.EncodeMode = enumVOCEncodeModes.VOC_ENCODE_PCM_U8
1840:
                        ElseIf sEncodeMode = "" Then
1850:                           audioSoundRecorder1.EncodeFormats.VOC.EncodeMode = enumVOCEncodeModes.VOC_ENCODE_PCM_S16
1860:
                        ElseIf sEncodeMode = "" Then
1870:
                        ElseIf sEncodeMode = "" Then
1880:
                        End If
1890:                       If _DebugMode Then DebugLog("")
1900:
                    ' Sets PVF output with signed 8, 16 or 32-bit PCM. The third branch assigns
                    ' nothing.
                    Case ""
1910:                       sFormatExt = ""
1920:                       audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_PVF
1930:                       If sEncodeMode = "" Then
1940:                           audioSoundRecorder1.EncodeFormats.PVF.EncodeMode = enumPVFEncodeModes.PVF_ENCODE_PCM_S8
1950:
                        ElseIf sEncodeMode = "" Then
1960:                           audioSoundRecorder1.EncodeFormats.PVF.EncodeMode = enumPVFEncodeModes.PVF_ENCODE_PCM_S16
1970:
                        ElseIf sEncodeMode = "" Then
1980:
                        ElseIf sEncodeMode = "" Then
1990:                           audioSoundRecorder1.EncodeFormats.PVF.EncodeMode = enumPVFEncodeModes.PVF_ENCODE_PCM_S32
2000:
                        End If
2010:                       If _DebugMode Then DebugLog("")
2020:
                    ' Sets CAF output with signed 8, 16, 24 or 32-bit PCM chosen from the
                    ' encode-mode text. If no branch matches, the current CAF mode stays.
                    Case ""
2030:                       sFormatExt = ""
2040:                       audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_CAF
2050:                       If sEncodeMode = "" Then
2060:                           audioSoundRecorder1.EncodeFormats.CAF.EncodeMode = enumCAFEncodeModes.CAF_ENCODE_PCM_S8
2070:
                        ElseIf sEncodeMode = "" Then
2080:                           audioSoundRecorder1.EncodeFormats.CAF.EncodeMode = enumCAFEncodeModes.CAF_ENCODE_PCM_S16
2090:
                        ElseIf sEncodeMode = "" Then
2100:                           audioSoundRecorder1.EncodeFormats.CAF.EncodeMode = enumCAFEncodeModes.CAF_ENCODE_PCM_S24
2110:
                        ElseIf sEncodeMode = "" Then
2120:                           audioSoundRecorder1.EncodeFormats.CAF.EncodeMode = enumCAFEncodeModes.CAF_ENCODE_PCM_S32
2130:
                        End If
2140:                       If _DebugMode Then DebugLog("")
2150:
                    ' Sets RAW output with signed 8, 16, 24 or 32-bit PCM. If no branch matches,
                    ' the recorder keeps its current RAW mode.
                    Case ""
2160:                       sFormatExt = ""
2170:                       audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_RAW
2180:                       If sEncodeMode = "" Then
2190:                           audioSoundRecorder1.EncodeFormats.RAW.EncodeMode = enumRAWEncodeModes.RAW_ENCODE_PCM_S8
2200:
                        ElseIf sEncodeMode = "" Then
2210:                           audioSoundRecorder1.EncodeFormats.RAW.EncodeMode = enumRAWEncodeModes.RAW_ENCODE_PCM_S16
2220:
                        ElseIf sEncodeMode = "" Then
2230:                           audioSoundRecorder1.EncodeFormats.RAW.EncodeMode = enumRAWEncodeModes.RAW_ENCODE_PCM_S24
2240:
                        ElseIf sEncodeMode = "" Then
2250:                           audioSoundRecorder1.EncodeFormats.RAW.EncodeMode = enumRAWEncodeModes.RAW_ENCODE_PCM_S32
2260:
                        End If
2270:                       If _DebugMode Then DebugLog("")
2280:
                    ' Sets FLAC output with signed 8, 16 or 24-bit PCM. The last branch assigns
                    ' nothing.
                    Case ""
2290:                       sFormatExt = ""
2300:                       audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_FLAC
2310:                       If sEncodeMode = "" Then
2320:                           audioSoundRecorder1.EncodeFormats.FLAC.EncodeMode = enumFLACEncodeModes.FLAC_ENCODE_PCM_S8
2330:
                        ElseIf sEncodeMode = "" Then
2340:                           audioSoundRecorder1.EncodeFormats.FLAC.EncodeMode = enumFLACEncodeModes.FLAC_ENCODE_PCM_S16
2350:
                        ElseIf sEncodeMode = "" Then
2360:                           audioSoundRecorder1.EncodeFormats.FLAC.EncodeMode = enumFLACEncodeModes.FLAC_ENCODE_PCM_S24
2370:
                        ElseIf sEncodeMode = "" Then
2380:
                        End If
2390:                       If _DebugMode Then DebugLog("")
2400:
                End Select
2410:
            End With
2420:           If _DebugMode Then DebugLog("" & sEncodeMode & "")
2430:           sTargetFolder = ""
2440:           sTargetFolder = Trim(frmStart.txtBrowsePath.Text)
2450:           If Strings.Right(sTargetFolder, 1) <> "\" Then sTargetFolder &= "\"
2460:           If Strings.Right(_iPodDrive, 1) = "\" Then _iPodDrive = Strings.Left(_iPodDrive, Len(_iPodDrive) - 1)
2470:           ensureValidFileString(sTargetFolder, True)
2480:           If _DebugMode Then DebugLog("")
2490:           aStart = GetTime()
2500:           DebugLog("")
2510:           DebugLog("")
2520:           If _DebugMode Then DebugLog("")
2530:
2540:           booCreateXml = frmStart.chkCreateXML.Checked
2550:           xmlWriter = Nothing
2560:           If booCreateXml Then
2570:               xmlWriter = New ITunesFileWriter(sTargetFolder)
2580:               xmlWriter.StartTracksSection()
2590:
            End If
2600:           lstTrackIds = New List(Of Long)
2610:           bDeleteExisting = False
2620:           bDoCopy = False
2630:
2640:           bProcessedOK = False
2650:           lngSecond = Second(Now)
2660:           sPlaylistName = frmStart.cboPlaylists.Text.Trim()
2670:           objPlaylist = _iPod.Playlists.GetPlaylistByName(sPlaylistName)
2680:           If objPlaylist IsNot Nothing Then
2690:
            Else
2700:               sPlaylistName = ""
2710:
            End If
2720:           If _DebugMode Then DebugLog("")

2730:           For Each oTrack As iTunesDB.Track In _CopyTracks

                ' Scrolls the start form's song list to the current track and selects it. Any
                ' failure here is swallowed so a list problem never stops the copy.
                Try
2732:                   frmStart.olvSongs.DeselectAll()
2734:                   frmStart.olvSongs.EnsureModelVisible(oTrack)
2736:                   frmStart.olvSongs.SelectObject(oTrack, True)
                Catch ex As Exception
                End Try

2740:               If _DebugMode Then DebugLog("COPYING TRACK: " & oTrack.Title) 'DEBUGMODE

                '-- ############ BEGIN THE COPYING PROGRESS ############
2750:               bProcessedOK = False
2760:               sTempSourceFile = ""
2770:               sNewFileObjectOnly = ""
                ' Clearing the per-track names keeps a track that fails to build a path from
                ' reusing the previous track's destination.
                sNewFile = ""
2780:               lngCount += 1
2790:               lngPos = 0

                '-- Update Progress Of Files Being Copied Indicator.
2800:               lblCopying.Text = "Copying Track " & lngCount & " Of " & _CopyTracks.Count
2810:               lblCurrentFile.Text = oTrack.Artist & " - " & oTrack.Title
2820:               XPBar0.Value = 0
2830:               System.Windows.Forms.Application.DoEvents()
2840:               lngLen = Len(oTrack.FilePath)
2850:               If _DebugMode Then DebugLog("STARTING COPY PERCENT COMPLETE") 'DEBUGMODE
2860:               If Trim(oTrack.FilePath) = "" Then
2870:                   lstErrors.Items.Add(GetTime() & " Error: Cannot Retrieve iPod Filename.")
2880:                   lstErrors.Items.Add(GetTime() & " Error: " & oTrack.Title & " By: " & oTrack.Artist)
2890:
                Else
2910:                   If InStr(oTrack.FilePath, ".") = 0 Then
2920:
                    Else
2940:                       Do
2950:                           lngPos = InStr(lngLen, oTrack.FilePath, ".", CompareMethod.Text)
2960:                           If lngPos > 0 Then
2970:                               sExt = Mid(oTrack.FilePath, lngPos, 10)
2980:                               Exit Do
                            End If
3000:                           lngLen -= 1
3010:
                        Loop
3020:                       If userStop = True Then
3030:                           cmdCancel.Enabled = False
3040:                           lstErrors.Items.Add(GetTime() & " Copy Cancelled.")
3050:                           DebugLog("Info: Copying Paused.")
3060:                           GoTo EndOfCopy
                        End If
3080:
                        ' The whole destination-name build is guarded. If any part throws, only a
                        ' debug message is logged, and sNewFile keeps whatever part of the path
                        ' had been built so far.
                        Try
                            '-- Special Handling If No Artist Or Album Is Selected.
3090:                           If oTrack.Artist = "" And oTrack.Album = "" Then
3100:                               sNewFile = "" & GetCleanFile(oTrack.Title, False, True)
3110:
                            Else
3130:                               If InStr(frmStart.txtOutPutFormat.Text.ToUpper(), "", CompareMethod.Text) = 0 Then
3140:                                   frmStart.txtOutPutFormat.Text = Trim(frmStart.txtOutPutFormat.Text) & ""
3150:
                                End If
3160:                               If _DebugMode Then DebugLog("")
3170:                               sCleanTitle = oTrack.Title
3180:                               ensureValidFileString(sCleanTitle, False)
3190:
                                ' Cleans each metadata field separately for use in the pattern.
                                ' Track number and year go through CStr first, so track 3 becomes
                                ' "3". On an exception the variables keep their earlier values.
                                Try
3200:                                   sCommonArtist = GetCleanFile(Trim(oTrack.Artist), False, True)
3210:                                   sCommonAlbum = GetCleanFile(Trim(oTrack.Album), False, True)
3220:                                   sCommonTitle = GetCleanFile(Trim(oTrack.Title), False, True)
3230:                                   sCommonGenre = GetCleanFile(Trim(oTrack.Genre), False, True)
3240:                                   sCommonTrackNumber = GetCleanFile(Trim(CStr(oTrack.TrackNumber)), False, True)
3250:                                   sCommonYear = GetCleanFile(Trim(CStr(oTrack.Year)), False, True)
3260:
                                Catch ex As Exception
3270:
                                End Try
                                ' Writes the upper-cased pattern back into the textbox, so the
                                ' user and every later track see it upper-cased. For example,
                                ' "ARTIST\ALBUM\TRACKNUMBER - TITLE" with Muse, Origin, 3 and
                                ' Hysteria becomes "Muse\Origin\3 - Hysteria" before the final
                                ' clean-up.
                                frmStart.txtOutPutFormat.Text = frmStart.txtOutPutFormat.Text.ToUpper()
3280:
                                ' The pattern's placeholders, matched in upper case only so a
                                ' value such as the title "Happy New Year" is not replaced, get
                                ' the cleaned values, and the whole result is cleaned once more
                                ' with different flags.
                                Try
3290:                                   sNewFile = Replace(frmStart.txtOutPutFormat.Text, "ARTIST", sCommonArtist, 1, -1)
3300:                                   sNewFile = Replace(sNewFile, "ALBUM", sCommonAlbum, 1, -1)
3310:                                   sNewFile = Replace(sNewFile, "TITLE", sCommonTitle, 1, -1)
3320:                                   sNewFile = Replace(sNewFile, "GENRE", sCommonGenre, 1, -1)
3330:                                   sNewFile = Replace(sNewFile, "TRACKNUMBER", sCommonTrackNumber, 1, -1)
3340:                                   sNewFile = Replace(sNewFile, "YEAR", sCommonYear, 1, -1)
3350:                                   sNewFile = GetCleanFile(sNewFile, False, False)
3360:
                                Catch ex As Exception
3370:
                                End Try
3380:
                                ' Builds a second name from the same pattern with the title
                                ' placeholder removed and the other values substituted. Title is
                                ' removed before album here, unlike the order used for sNewFile.
                                Try
3390:                                   sNewFileObjectOnly = Replace(frmStart.txtOutPutFormat.Text, "ARTIST", sCommonArtist, 1, -1)
3400:                                   sNewFileObjectOnly = Replace(sNewFileObjectOnly, "TITLE", "", 1, -1)
3410:                                   sNewFileObjectOnly = Replace(sNewFileObjectOnly, "ALBUM", sCommonAlbum, 1, -1)
3420:                                   sNewFileObjectOnly = Replace(sNewFileObjectOnly, "GENRE", sCommonGenre, 1, -1)
3430:                                   sNewFileObjectOnly = Replace(sNewFileObjectOnly, "TRACKNUMBER", sCommonTrackNumber, 1, -1)
3440:                                   sNewFileObjectOnly = Replace(sNewFileObjectOnly, "YEAR", sCommonYear, 1, -1)
3450:
                                Catch ex As Exception
3460:
                                End Try
                            End If
3470:
                            ' Joins the target folder, the pattern result and the device file's
                            ' extension. For example, "D:\Music\" + "Muse\Origin\3 - Hysteria" +
                            ' ".m4a", which is then passed through GetDosPath.
                            Try
3480:                               sNewFileObjectOnly = sTargetFolder & sNewFileObjectOnly
3490:                               sNewFile = sTargetFolder & sNewFile
3500:                               sNewFile &= sExt
3510:                               sNewFile = GetDosPath(sNewFile)
3520:
                            Catch ex As Exception
3530:
                            End Try
3540:
                            ' Recomputes the cleaned artist, album and title, which later name the
                            ' cover temp file and gate the cover download. If this throws, any
                            ' value that is still Nothing gets a fallback.
                            Try
3550:                               sCommonArtist = GetCleanFile(Trim(oTrack.Artist), False, True)
3560:                               sCommonAlbum = GetCleanFile(Trim(oTrack.Album), False, True)
3570:                               sCommonTitle = GetCleanFile(Trim(oTrack.Title), False, True)
3580:
                            Catch ex As Exception
3590:                               If sCommonArtist Is Nothing Then sCommonArtist = "Unknown Artist"
3600:                               If sCommonAlbum Is Nothing Then sCommonAlbum = "Unknown Artist"
3610:                               If sCommonTitle Is Nothing Then sCommonTitle = "Unknown Artist" & Format(lngSecond, "00")
3620:
                            End Try
3630:
                        Catch ex As Exception
3640:                           If _DebugMode Then DebugLog("DEBUG: ERROR: Track Has No Metadata On The iPod.") 'DEBUGMODE
3650:
                        End Try
3660:
                        ' Replaces blank values with fallbacks; a blank title gets the seconds
                        ' suffix, for example "Unknown Artist42". Calling Trim on a Nothing value
                        ' throws, and the Catch then fills only the values that are Nothing.
                        Try
3670:                           If sCommonArtist.Trim() = "" Then sCommonArtist = "Unknown Artist"
3680:                           If sCommonAlbum.Trim() = "" Then sCommonAlbum = "Unknown Artist"
3690:                           If sCommonTitle.Trim() = "" Then sCommonTitle = "Unknown Artist" & Format(lngSecond, "00")
3700:
                        Catch ex As Exception
3710:                           If sCommonArtist Is Nothing Then sCommonArtist = "Unknown Artist"
3720:                           If sCommonAlbum Is Nothing Then sCommonAlbum = "Unknown Artist"
3730:                           If sCommonTitle Is Nothing Then sCommonTitle = "Unknown Artist" & Format(lngSecond, "00")
3740:
                        End Try

3760:                       For xLen = Len(sNewFile) To 1 Step -1
3770:                           If Mid(sNewFile, xLen, 1) = "\" Then
3780:
                                ' The loop walks the destination path from the end, so the first
                                ' backslash it meets ends the folder part. For
                                ' "D:\Music\Muse\Origin\3 - Hysteria.m4a" it creates
                                ' "D:\Music\Muse\Origin". If that creation throws, Exit For is
                                ' skipped and the loop tries the next shorter prefix.
                                Try
3790:                                   System.IO.Directory.CreateDirectory(Strings.Left(sNewFile, xLen - 1))
3800:                                   Exit For
                                Catch ex As Exception
3820:
                                End Try
3830:
                            End If
3840:
                        Next

                        ' Checks the parent folder once more and creates it if needed. When a
                        ' format extension is set, the file's extension is swapped for it, so
                        ' "...\3 - Hysteria.m4a" with ".mp3" becomes "...\3 - Hysteria.mp3" in the
                        ' same folder.
                        Try
3850:
3860:                           sBase = Directory.GetParent(sNewFile)
3870:                           sRoot = sBase.FullName
3880:                           If Not Directory.Exists(sRoot) Then
3890:
                                ' A failure to create the folder is only logged; the later copy
                                ' then fails on its own and is reported there.
                                Try
3900:                                   If _DebugMode Then DebugLog("Creating Directory " & sRoot)
3910:                                   System.IO.Directory.CreateDirectory(sRoot)
3920:
                                Catch ex As Exception
3930:                                   DebugLog("Error creating the remaining directory: " & ex.Message)
3940:
                                End Try
3950:
                            End If
3970:                           If sFormatExt = "" Then
3980:                               GoTo NextStep
                            End If
3990:                           sTempFix = System.IO.Path.GetFileNameWithoutExtension(sNewFile)
4000:                           sTempFix &= sFormatExt
4010:                           sNewFile = sRoot & "\" & sTempFix
4020:
                        Catch ex As Exception
                            ' On failure sNewFile keeps the name built before the extension swap,
                            ' and processing continues at NextStep.
                            If _DebugMode Then DebugLog("DEBUG: Adding Action To End Of Filename Failed, Needed For iPod, AunchPad, Disk, Or Computer Object.") 'DEBUGMODE
                        End Try

' The two flags decided here drive the rest of the track. bDeleteExisting deletes the
' existing destination first, and bDoCopy performs the copy. ExistOpts 0 shows the
' dialog, 1 overwrites from then on, and 2 skips from then on. Once booFileAlreadyParsed is True,
' every later track skips the existence check and replays the last _Action.
NextStep:
3960:                       lngRetry = 0
4030:                       If frmStart.optUnattended.Checked = False Then
4040:                           If booFileAlreadyParsed = False Then
4050:                               If System.IO.File.Exists(sNewFile) Then
4060:                                   If frmStart.optUnattended.Checked = True Then
4070:                                       If frmStart.unOpt1.Checked = True Then ExistOpts = 1
4080:                                       If frmStart.unOpt2.Checked = True Then ExistOpts = 2
4090:
                                    End If
4100:                                   Select Case ExistOpts
                                        ' Shows the file-exists dialog modally, with the current
                                        ' file name filled in. After it closes, the Select on
                                        ' _Action below decides the flags.
                                        Case 0 '--THE DEFAULT SHOW THE POPUP BOX.
4110:
4120:                                           frmError = New FrmCopyError
4130:                                           frmError.StartPosition = FormStartPosition.CenterParent
4140:                                           frmError.txtRename.Text = System.IO.Path.GetFileName(sNewFile)
4150:                                           frmError.ShowDialog() '--SHOW 'FILE ALREADY EXISTS' DIALOG.
4160:                                           System.Windows.Forms.Application.DoEvents()
4170:
                                        ' Overwrite mode from the options: delete, then copy. The
                                        ' _Action Select that follows still runs and can replace
                                        ' these flags.
                                        Case 1
4180:                                           bDeleteExisting = True
4190:                                           bDoCopy = True : booFileAlreadyParsed = True
4200:                                           ExistOpts = 1
4210:
                                        ' Skip mode: the existing file is kept, and the skip is
                                        ' counted in errCount.
                                        Case 2
                                            ' Marks the check as done, so later tracks replay
                                            ' _Action instead of testing for existing files.
                                            booFileAlreadyParsed = True
4220:                                           errCount += 1
4230:                                           bDeleteExisting = False
4240:                                           ExistOpts = 2
4250:                                           bDoCopy = False
4260:
                                    End Select
4270:
                                Else
4280:                                   bDeleteExisting = False
4290:                                   bDoCopy = True
4300:                                   GoTo contextproc
                                End If
4320:                               Select Case _Action
                                    ' A one-off overwrite leaves booFileAlreadyParsed unchanged,
                                    ' so the next existing file goes through the check again.
                                    Case "Overwrite File"
4330:                                       If _DebugMode Then DebugLog("DEBUG: Over Write Existing Selected.")
4340:                                       bDeleteExisting = True
4350:                                       bDoCopy = True
4360:
                                    ' Overwrite for the rest of the run: sets ExistOpts to 1 and
                                    ' stops later existence checks.
                                    Case "Overwrite All"
4370:                                       If _DebugMode Then DebugLog("DEBUG: Overwrite All Selected.")
                                        ' From here on, every later track runs the replay branch
                                        ' below with the same overwrite choice.
                                        booFileAlreadyParsed = True
4380:                                       ExistOpts = 1
4390:                                       bDeleteExisting = True
4400:                                       bDoCopy = True
4410:
                                    ' Keeps this one existing file, counts it in errCount and sets
                                    ' no lasting mode.
                                    Case "Don't Overwrite File"
4420:                                       If _DebugMode Then DebugLog("DEBUG: Do Not Overwrite Selected.")
4430:                                       errCount += 1
4440:                                       bDeleteExisting = False
4450:                                       bDoCopy = False
4460:
                                    ' Sets ExistOpts to 2 but does not set booFileAlreadyParsed.
                                    ' The next existing file therefore reaches the Case 2 branch
                                    ' above, which does set booFileAlreadyParsed.
                                    Case "Don't Overwrite All"
4470:                                       If _DebugMode Then DebugLog("DEBUG: Do Not Overwrite All Selected.")
4480:                                       errCount += 1
4490:                                       ExistOpts = 2
4500:                                       bDeleteExisting = False
4510:                                       bDoCopy = False
4520:
                                End Select
4530:
                            Else '-- If We Have Done File Checks, Then Proceed To Do These Actions.
4540:                               Select Case _Action
                                    ' Replay branch: it no longer checks whether the destination
                                    ' exists. With an overwrite action, the delete below is
                                    ' attempted on every track, and File.Delete does nothing when
                                    ' the file is absent.
                                    Case "Overwrite File"
4550:                                       If _DebugMode Then DebugLog("DEBUG: Over Write Existing Selected.")
4560:                                       bDeleteExisting = True
4570:                                       bDoCopy = True
4580:
                                    ' Repeats the overwrite-all settings; ExistOpts and
                                    ' booFileAlreadyParsed already hold these values by this
                                    ' point.
                                    Case "Overwrite All"
4590:                                       If _DebugMode Then DebugLog("DEBUG: Overwrite All Selected.")
                                        ' Setting it again keeps the replay branch in force for
                                        ' the remaining tracks.
                                        booFileAlreadyParsed = True
4600:                                       ExistOpts = 1
4610:                                       bDeleteExisting = True
4620:                                       bDoCopy = True
4630:
                                    ' With this action replayed, every later track is counted in
                                    ' errCount and bDoCopy is False. The check at contextproc
                                    ' still copies tracks whose destination does not exist yet.
                                    Case "Don't Overwrite File"
4640:                                       If _DebugMode Then DebugLog("DEBUG: Do Not Overwrite Selected.")
4650:                                       errCount += 1
4660:                                       bDeleteExisting = False
4670:                                       bDoCopy = False
4680:
                                    ' Same as the single "don't overwrite" action here, but it
                                    ' also pins ExistOpts to 2.
                                    Case "Don't Overwrite All"
4690:                                       If _DebugMode Then DebugLog("DEBUG: Do Not Overwrite All Selected.")
4700:                                       errCount += 1
4710:                                       ExistOpts = 2
4720:                                       bDeleteExisting = False
4730:                                       bDoCopy = False
4740:
                                End Select
                            End If
4750:
                        Else 'DO THINGS AUTOMATICALLY IN ORDER TO CONTINUE...
4760:                           If frmStart.unOpt1.Checked = True Then
4770:                               bDeleteExisting = True
4780:                               bDoCopy = True
4790:
                            End If
4800:                           If frmStart.unOpt2.Checked = True Then
4810:                               bDeleteExisting = False
4820:                               bDoCopy = False
4830:                               If _DebugMode Then DebugLog("DEBUG: The File Already Exists On The Target So We Cannot Overwrite It.") 'DEBUGMODE
4840:
                            End If
4850:
                        End If

' A destination that does not exist is copied whatever was decided above. For example, after
' "Don't Overwrite All", a new file is still written, while an existing one is kept.
contextproc:
4860:                       If System.IO.File.Exists(sNewFile) = False Then
4870:                           bDoCopy = True
4880:
                        End If
4890:                       If bDeleteExisting = True Then
4900:                           If _DebugMode Then DebugLog("DEBUG: Overwriting iPod File") 'DEBUGMODE
                            '-- Delete The Destination File (Only If Overwrite On).
4910:
                            ' If deleting the old file fails, the error is listed and the copy
                            ' below is still attempted.
                            Try
4920:                               If _DebugMode Then DebugLog("DEBUG: DELETING: " & sNewFile) 'DEBUGMODE
4930:                               File.Delete(sNewFile)
4940:
                            Catch ex As Exception
4950:                               If _DebugMode Then DebugLog("DEBUG: ERROR DELETING iPod EXISTING TRACK IT MAYBE FOR SOME REASON IS STILL OPEN BY ANOTHER PROCESS: " & ex.Message) 'DEBUGMODE
4960:                               If _DebugMode Then DebugLog("DEBUG: UNABLE TO DELETE AND THEREFORE OVERWRITE WITH NEW FILE: " & oTrack.Title & " By: " & oTrack.Artist) 'DEBUGMODE
4970:                               lstErrors.Items.Add(GetTime() & " Error Deleting iPod Track: " & ex.Message)
4980:                               lstErrors.Items.Add(GetTime() & " Error: " & oTrack.Title & " By: " & oTrack.Artist)
4990:
                            End Try
5000:
                        End If
5010:                       If bDoCopy = True Then 'COPY THE FILE
5020:                           If _DebugMode Then DebugLog("DEBUG: Starting FileIO Operation Into FileBackup.") 'DEBUGMODE
5030:                           booCdRequestPictureFailed = False
5040:                           sFileToCopyBeforeTagWriting = ""
5050:                           sFileToCopyBeforeTagWriting = GetTempFileName() & System.IO.Path.GetExtension(oTrack.FilePath)
5060:                           If _DebugMode Then DebugLog("Writing To: " & sFileToCopyBeforeTagWriting)
5070:                           If _DebugMode Then DebugLog("Reading From: " & _iPod.FileSystem.DriveLetter & oTrack.FilePath)
                            ' Builds the device path used only for the existence check.
                            sDevicePath = _iPod.FileSystem.DriveLetter & oTrack.FilePath
                            ' When the drive letter is "/", the device uses forward slashes.
                            If _iPod.FileSystem.DriveLetter = "/" Then
                                ' For example, "/" joined with "\Music\F01\ABCD.m4a" gives
                                ' "/\Music\F01\ABCD.m4a", which becomes "//Music/F01/ABCD.m4a".
                                sDevicePath = Replace(sDevicePath, "\", "/", , , CompareMethod.Text)
                            End If
5080:                           If _iPod.FileSystem.FileExists(sDevicePath) Then
5090:                               If _DebugMode Then DebugLog("DEBUG: If audio output is Wav uncompressed...")
5100:                               If frmStart.cboAudioFormat.Text.Trim().ToUpper() = "WAV" Then
5110:                                   If _DebugMode Then DebugLog("DEBUG: Copying Device File To Temp File IPOD COPY AUDIO PATH - " & _iPod.FileSystem.DriveLetter & oTrack.FilePath & " +++++ " & sNewFile & "")
5120:
                                    ' WAV tracks are copied from the device straight to the
                                    ' destination, with short pauses on either side. The unused
                                    ' temp name moves into sTempSourceFile for cleanup, and the
                                    ' destination becomes the file to tag. A copy error lists the
                                    ' message and skips to NextTrack.
                                    Try
5130:                                       System.Threading.Thread.Sleep(10)
5140:                                       _iPod.FileSystem.CopyFileFromDevice(_iPod.FileSystem.DriveLetter & oTrack.FilePath, sNewFile)
5150:                                       sTempSourceFile = sFileToCopyBeforeTagWriting
5160:                                       sFileToCopyBeforeTagWriting = sNewFile
5170:                                       System.Threading.Thread.Sleep(10)
5180:                                       bProcessedOK = True
5190:                                       If _DebugMode Then DebugLog("DEBUG: Copying Device File To Temp File Success.") 'DEBUGMODE
5200:
                                    Catch ex As Exception
5210:                                       If _DebugMode Then DebugLog("DEBUG: Error Copying File From iPod: " & ex.Message) 'DEBUGMODE
5220:                                       lstErrors.Items.Add("DEBUG: Error Copying File From iPod: " & ex.Message)
5230:                                       GoTo NextTrack
                                    End Try
5250:
                                Else
5260:                                   If _DebugMode Then DebugLog("")
5270:                                   If _DebugMode Then DebugLog("")
5280:                                   If _DebugMode Then DebugLog("DEBUG: Copying Device File To Temp File IPOD COPY AUDIO PATH - " & _iPod.FileSystem.DriveLetter & oTrack.FilePath & " +++++ " & sFileToCopyBeforeTagWriting & "")
5290:
                                    ' Other formats are copied into the temp file first and then
                                    ' converted by the recorder into sNewFile. bExportCompleted is
                                    ' reset before the start, and the loop below spins, pumping
                                    ' messages, until that flag becomes True.
                                    Try
5300:                                       System.Threading.Thread.Sleep(10)
5310:                                       _iPod.FileSystem.CopyFileFromDevice(_iPod.FileSystem.DriveLetter & oTrack.FilePath, sFileToCopyBeforeTagWriting)
5320:                                       System.Threading.Thread.Sleep(10)
                                        ' Debug-only trace of the intermediate copy.
                                        If _DebugMode Then DebugLog("Copying Device File To Temp File IPOD COMPRESS COPY AUDIO PATH")
5330:                                       bExportCompleted = False
5340:                                       XPBar0.Value = 0
5350:                                       lblCurrentFile.Text = "Converting: " & Strings.Left(oTrack.Title, 90).Trim() & "..."
5360:                                       System.Windows.Forms.Application.DoEvents()
                                        ' StartFromFile takes the output path first and the
                                        ' input path second. A start that fails is listed with
                                        ' its error and the track is skipped.
                                        If _DebugMode Then DebugLog("ATTEMPTING TO CREATE NEW FILE USING COMPRESSION FROM: " & sFileToCopyBeforeTagWriting & " NEW: " & sNewFile)
5370:                                       If audioSoundRecorder1.StartFromFile(sNewFile, sFileToCopyBeforeTagWriting) <> enumErrorCodes.ERR_NOERROR Then
5380:                                           If _DebugMode Then DebugLog("ERROR: Compression: " & audioSoundRecorder1.LastError.ToString())
5390:                                           lstErrors.Items.Add(GetTime() & " " & "Error: Compression: " & audioSoundRecorder1.LastError.ToString())
5400:                                           GoTo NextTrack
                                        End If
5420:                                       While bExportCompleted = False
5430:                                           System.Windows.Forms.Application.DoEvents()
5440:
                                        End While
5450:
5460:                                       For xPos = 1 To 100
5470:                                           System.Threading.Thread.Sleep(10)
5480:                                           System.Windows.Forms.Application.DoEvents()
5490:
                                        Next
5500:                                       bProcessedOK = True
                                        ' The size is read only for the debug log; the default
                                        ' stays if reading fails.
                                        SongSize = "0000"
                                        ' FileInfo.Length throws if the converted file is missing,
                                        ' and that case is ignored here.
                                        Try
                                            ' Formats the converted file's byte length with two
                                            ' decimals for the log.
                                            SongSize = Helpers.GetFileSizeString(New System.IO.FileInfo(sNewFile).Length, 2)
                                        Catch exSongSize As Exception
                                        End Try
                                        ' Debug-only; the size has no effect on the copy.
                                        If _DebugMode Then DebugLog("DEBUG: Song Size: " & SongSize) 'DEBUGMODE
5510:
                                    Catch ex As Exception
5520:                                       If _DebugMode Then DebugLog("ERROR: Compression: " & audioSoundRecorder1.LastError.ToString()) 'DEBUGMODE
5530:                                       lstErrors.Items.Add(" Compression Error: " & audioSoundRecorder1.LastError.ToString())
5540:                                       GoTo NextTrack
                                    End Try
' LastError -83 after the conversion abandons the track. Otherwise the track is treated as
' processed, with the recorder output as the file to tag.
NextCopy:
5560:                                   If audioSoundRecorder1.LastError = -83 Then
5570:                                       lstErrors.Items.Add("Audio Compression Error: " & sNewFile)
5580:                                       DebugLog("Audio Compression Error: " & sNewFile)
5590:                                       GoTo NextTrack
                                    End If
5610:                                   sTempSourceFile = sFileToCopyBeforeTagWriting
5620:                                   sFileToCopyBeforeTagWriting = sNewFile
5630:                                   bProcessedOK = True
5640:
                                End If
                            Else
5641:                               lstErrors.Items.Add("Error: Device File doesn't exist: " & sNewFile)
5642:                               DebugLog("Error: Device File doesn't exist: " & sNewFile)
5643:                               GoTo NextTrack
                            End If
5660:                           If _DebugMode Then DebugLog("DEBUG: cboAudioFormat.Text - " & frmStart.cboAudioFormat.Text)
5670:                           If frmStart.cboAudioFormat.Text = "WAV" Or frmStart.cboAudioFormat.Text = "MP3" Or _
                                frmStart.cboAudioFormat.Text = "WMA" Or frmStart.cboAudioFormat.Text = "OGG" Or _
                                frmStart.cboAudioFormat.Text = "AAC" Then
5680:                               If _DebugMode Then DebugLog("DEBUG: ARTWORK ATTACHING CHECK.") 'DEBUGMODE
5690:                               lngArtIndex = 0 : lCurPic = 0 : nImageSize = 0
5700:                               sPicPath = Path.GetTempPath() & GetCleanFile(sCommonArtist, False, False) & "-" & GetCleanFile(sCommonAlbum, False, False) & ".jpg"
5710:                               If System.IO.File.Exists(sPicPath) = False And frmStart.mnuActionArtworkFromSource.Checked = True Then
5720:                                   If oTrack.Artwork.Count > 0 Then
5730:                                       lblCurrentFile.Text = "Converting: " & Strings.Left(oTrack.Title, 90).Trim() & "..."
5740:                                       System.Windows.Forms.Application.DoEvents()
5750:                                       sPath = ""
5760:                                       lCurPic = 0
5770:
                                        ' Picks the widest artwork image. A strictly larger width
                                        ' is needed to switch, so for widths 100, 300 and 300
                                        ' index 1 wins. With no positive width, index 0 is used.
                                        Try
5780:                                           For lngArtIndex = 0 To oTrack.Artwork.Count - 1
5790:                                               If oTrack.Artwork.Item(lngArtIndex).Width > nImageSize Then
5800:                                                   nImageSize = oTrack.Artwork.Item(lngArtIndex).Width
5810:                                                   lCurPic = lngArtIndex
5820:
                                                End If
5830:
                                            Next
5840:
                                        Catch ex As Exception
5850:
                                        End Try
5860:                                       bmp = Nothing 'Must be set to nothing if fails.
                                        ' A failed load is only logged; bmp stays Nothing, and the
                                        ' download branch below is tried instead.
                                        Try
5865:                                           bmp = oTrack.Artwork.Item(lCurPic).LoadFromFile()
                                        Catch exFailImg As Exception
                                            ' Debug-only report of the image load failure.
                                            If _DebugMode Then DebugLog("ERROR LOADING IMAGE FROM DATA: " & exFailImg.Message)
                                        End Try
5870:                                       If Not bmp Is Nothing Then
5880:
                                            ' Saves the chosen image to the track's cover temp
                                            ' path. A failed save is only logged, and the tag
                                            ' step's own Try copes with a missing file.
                                            Try
5890:                                               bmp.Save(sPicPath)
5900:                                               If _DebugMode Then DebugLog("DEBUG: iPod Artwork Converted To Ogg.")
5910:
                                            Catch ex As Exception
5920:                                               If _DebugMode Then DebugLog("DEBUG: Error Creating New Image For Ogg File: " & ex.Message)
5930:
                                            End Try
                                            ' The bitmap is disposed right after saving because
                                            ' the variable is reused for every track.
                                            bmp.Dispose()
5940:
                                        ElseIf frmStart.mnuActionArtworkFromAmazon.Checked = True Then
5950:                                           lblCurrentFile.Text = "Acquiring Cover From Internet: " & Strings.Left(oTrack.Title, 90) & "..."
5960:                                           System.Windows.Forms.Application.DoEvents()
5970:                                           If System.IO.File.Exists(sPicPath) = False And _isNetworkAvailable = True Then sPicPath = audioDjStudio1.CdAlbumCoverFileGetSync(oTrack.Artist, oTrack.Album, "", AudioDjStudio.enumCdCoverSizes.COVER_SIZE_LARGE)
5980:                                           sNAPath = GetTempDirectory() & "-" & sCommonArtist & "-" & sCommonAlbum & ".jpg"
5990:                                           If Trim(sPicPath) <> "" Then
6000:                                               If System.IO.File.Exists(sPicPath) = True And GetFileLength(sPicPath) > 0 Then
6010:                                                   If _DebugMode Then DebugLog("DEBUG : Apple Link To File : Sucessfully Dowloaded From Apple.") 'DEBUGMODE
6020:                                                   booCdRequestPictureFailed = False
6030:
6040:
                                                ' Copies the downloaded cover to a temp-directory
                                                ' name built from artist and album. File.Copy throws
                                                ' if that file already exists; the error is only
                                                ' logged, and the Exists test below still switches
                                                ' sPicPath to that copy.
                                                Try
6050:                                                   sNAPath = sNAPath & ".jpg"
6060:                                                   File.Copy(sPicPath, sNAPath)
6070:
                                                Catch ex As Exception
6080:                                                   If _DebugMode Then DebugLog("COULD NOT COPY APPLE FILE TO LOCAL TEMP.")
6090:
                                                End Try
6100:                                               If System.IO.File.Exists(sNAPath) Then
6110:                                                   sPicPath = sNAPath
6120:
                                                End If
6130:                                               sNAPath = ""
6140:
                                            Else
6150:                                               If _DebugMode Then DebugLog("ERROR: iPod Cover Not Downloaded From Apple, Please If Problem Reproducable, This May Be A Bug To Report.") 'DEBUGMODE
6160:                                               booCdRequestPictureFailed = True
6170:
                                            End If
6180:
                                        End If
6190:
                                    End If
6200:
                                Else
6210:                                   System.Windows.Forms.Application.DoEvents()
6220:                                   If sCommonArtist <> "Unknown Artist" AndAlso frmStart.mnuActionArtworkFromAmazon.Checked = True Then
6230:                                       sAmazonPath = GetTempDirectory() & "-" & sCommonArtist & "-" & sCommonAlbum & ".jpg"
6240:                                       lblCurrentFile.Text = "Acquiring Cover From Internet: " & Strings.Left(oTrack.Title, 90) & "..."
6250:                                       System.Windows.Forms.Application.DoEvents()
6260:                                       If System.IO.File.Exists(sPicPath) = False And _isNetworkAvailable = True Then sPicPath = audioDjStudio1.CdAlbumCoverFileGetSync(oTrack.Artist, oTrack.Album, "", AudioDjStudio.enumCdCoverSizes.COVER_SIZE_LARGE)
6270:                                       If Trim(sPicPath) <> "" Then
6280:                                           If _DebugMode Then DebugLog("DEBUG: COVER DOWNLOADED") 'DEBUGMODE
6290:                                           If System.IO.File.Exists(sPicPath) = True And GetFileLength(sPicPath) > 0 Then
6300:                                               booCdRequestPictureFailed = False
6310:
6320:
                                            ' This download branch is skipped for the "Unknown
                                            ' Artist" fallback, so tracks without an artist do not
                                            ' query for a cover. The copy works as in the branch
                                            ' above: if the local copy exists, sPicPath points at
                                            ' it.
                                            Try
6330:                                               sAmazonPath = sAmazonPath & ".jpg"
6340:                                               File.Copy(sPicPath, sAmazonPath)
6350:
                                            Catch ex As Exception
6360:                                               If _DebugMode Then DebugLog("COULD NOT COPY APPLE FILE TO LOCAL TEMP.")
6370:
                                            End Try
6380:                                           If System.IO.File.Exists(sAmazonPath) Then
6390:                                               sPicPath = sAmazonPath
6400:
                                            End If
6410:                                           sAmazonPath = ""
6420:
                                        Else
6430:                                           If _DebugMode Then DebugLog("ERROR: iPod Cover Not Downloaded From Apple, Please If Problem Reproducable, This May Be A Bug To Report.") 'DEBUGMODE
6440:                                           booCdRequestPictureFailed = True
6450:
                                        End If
6460:
                                    End If
6470:                                   lCurPic = 0
6480:
                                End If
6490:
                            End If
6500:
                        End If

                        '-- ##### NOW SET ALL ID TAGS AND SAVE ENTIRE FILE. ####
6510:
                        ' Tagging opens the destination file with TagLib. If Create fails, for
                        ' example on an unsupported or missing file, all tag and artwork writing
                        ' for this track is skipped.
                        Try
6520:                           lblCurrentFile.Text = "Writing Tags: " & Strings.Left(oTrack.Title, 90) & "..."
6530:                           System.Windows.Forms.Application.DoEvents()
6540:                           tagFile = TagLib.File.Create(sNewFile)
6550:                           If _DebugMode Then DebugLog("DEBUG: TagLib File Created.")
6560:
                            ' Each tag field below has its own Try, so one field that cannot be
                            ' read or set does not stop the rest.
                            Try
6570:
                                ' Title copied from the iPod database.
                                Try
6580:                                   tagFile.Tag.Title = oTrack.Title.ToString()
6590:
                                Catch ex As Exception
6600:
                                End Try
6610:                               songperformers = New String(0) {}
6620:                               songperformers(0) = oTrack.Artist
6630:
                                ' Artist is written as a single-element performers array.
                                Try
6640:                                   tagFile.Tag.Performers = songperformers
6650:
                                Catch ex As Exception
6660:
                                End Try
6670:
                                ' Album, as text.
                                Try
6680:                                   tagFile.Tag.Album = oTrack.Album.ToString()
6690:
                                Catch ex As Exception
6700:
                                End Try
6710:
                                ' ToString on a Nothing composer throws; the Catch then leaves the
                                ' file's composers unchanged.
                                Try
6720:                                   songComposers = New String(0) {}
6730:                                   songComposers(0) = oTrack.Composer.ToString()
6740:                                   tagFile.Tag.Composers = songComposers
6750:
                                Catch ex As Exception
6760:
                                End Try
6770:
                                ' Genre is written as a single-element genres array; a Nothing
                                ' genre is skipped the same way as a Nothing composer.
                                Try
6780:                                   songGenres = New String(0) {}
6790:                                   songGenres(0) = oTrack.Genre.ToString()
6800:                                   tagFile.Tag.Genres = songGenres
6810:
                                Catch ex As Exception
6820:
                                End Try
6830:
                                ' If the track number cannot be assigned, the tag keeps its
                                ' existing value.
                                Try
6840:                                   tagFile.Tag.Track = oTrack.TrackNumber
6850:
                                Catch ex As Exception
6860:
                                End Try
6870:
                                ' Year is copied as is; a failed assignment leaves the tag's year
                                ' alone.
                                Try
6880:                                   tagFile.Tag.Year = oTrack.Year
6890:
                                Catch ex As Exception
6900:
                                End Try
6910:
                                ' Comment, skipped if it is Nothing.
                                Try
6920:                                   tagFile.Tag.Comment = oTrack.Comment.ToString()
6930:
                                Catch ex As Exception
6940:
                                End Try
6950:
                                ' Disc number.
                                Try
6960:                                   tagFile.Tag.Disc = oTrack.DiscNumber
6970:
                                Catch ex As Exception
6980:
                                End Try
6990:
                                ' Total number of discs.
                                Try
7000:                                   tagFile.Tag.DiscCount = oTrack.TotalDiscCount
7010:
                                Catch ex As Exception
7020:
                                End Try
7030:
                                ' Number of tracks on the album.
                                Try
7040:                                   tagFile.Tag.TrackCount = oTrack.AlbumTrackCount
7050:
                                Catch ex As Exception
7060:
                                End Try
7070:
                                ' Saving the text tags first means they stay written even if the
                                ' artwork step below fails.
                                Try
7080:                                   tagFile.Save()
7090:
7100:
                                Catch ex As Exception
7110:
                                End Try
7120:                               XPBar0.Value = 100
                                '-- Embed The Cover Art
7130:
                                ' sPicPath was rebuilt for this track at the start of the artwork
                                ' step. The picture becomes the file's only embedded picture,
                                ' replacing any that were there, and is saved again. If the file
                                ' was never created, CreateFromPath throws and only the artwork is
                                ' lost.
                                Try
7140:                                   If sPicPath <> "" Then
7150:                                       PicArtwork = TagLib.Picture.CreateFromPath(sPicPath)
7160:                                       PicArtwork.Type = TagLib.PictureType.FrontCover
7170:                                       PicArtwork.Description = "Cover (front)"
7180:                                       tagFile.Tag.Pictures = New TagLib.IPicture() {PicArtwork}
7190:                                       If _DebugMode Then DebugLog("DEBUG: Saving...")
7200:                                       tagFile.Save() '-- The Cover Art Has Been Added And Saved.
7210:
7220:                                       lblCurrentFile.Text = "Writing Artwork: " & Strings.Left(oTrack.Title, 90) & "..."
7230:                                       System.Windows.Forms.Application.DoEvents()
7240:
                                    Else
7250:
7260:
                                    End If
7270:
                                Catch ex As Exception
7280:                                   If sPicPath = "" Then
7290:
7300:
                                    Else
7310:
7320:
                                    End If
7330:
                                End Try
7340:
                            Catch ex As Exception
7350:
7360:
                            End Try
7370:
                        Catch ex As Exception
7380:
                        End Try
7390:
                        End If
7400:
                        ' Deleting the cover temp file means that, for a later track of the same
                        ' artist and album, the existence test in the artwork step does not find
                        ' it and the art is fetched again.
                        Try
7410:                           If System.IO.File.Exists(sPicPath) = True Then System.IO.File.Delete(sPicPath)
7420:
                        Catch ex As Exception
7430:
                        End Try
                        '-- Clean Up Temp File.
7440:
                        ' Removes the intermediate device copy, which is only needed as the
                        ' recorder's input.
                        Try
7450:                           If System.IO.File.Exists(sTempSourceFile) = True Then System.IO.File.Delete(sTempSourceFile)
7460:
                        Catch ex As Exception
7470:
                        End Try
7480:
                        Else
7490:
                        End If

' Reached by normal flow and by every per-track failure jump, so the overall progress always
' advances.
NextTrack:
7500:
                        ' For example, track 3 of 8 gives 37.5, which CInt rounds to the even
                        ' value 38. The bar is only moved while it is below 100.
                        Try
7510:                           If XPBar1.Value < 100 Then XPBar1.Value = CInt((lngCount / _CopyTracks.Count) * 100) ' Update The Percentage Completed As A Progress Bar.
7520:
                        Catch ex As Exception
7530:
                        End Try
7600:                       System.Windows.Forms.Application.DoEvents()
                    End If
                End If
7610:               xBarLoop.Value = 100
7620:               If booCreateXml And System.IO.File.Exists(sNewFile) Then
7630:                   lstTrackIds.Add(xmlWriter.WriteFileEntry(sNewFile, oTrack))
7640:
                End If
7650:               If _DebugMode Then DebugLog("" & lngCount & "/" & _CopyTracks.Count)
7660:
                ' A full garbage collection runs after every tenth track (10, 20, 30 and so on).
                Try
7670:                   If lngCount Mod 10 = 0 Then
7680:                       GC.Collect()
7690:
                    End If
7700:
                Catch ex As Exception
7710:
                End Try
                ' Removes a fixed-name image from the temp folder after each track. Kill throws if
                ' the file is absent, and that is ignored.
                Try
                    ' The name is the temp path followed by "0.jpg".
                    Kill(Path.GetTempPath() & "0.jpg")
                Catch ex As Exception
                End Try
7720:
            Next

7730:           If booCreateXml Then
7740:               If _DebugMode Then DebugLog("")
7750:               xmlWriter.EndTracksSection()
7760:               xmlWriter.StartPlaylistsSection()
7770:               xmlWriter.WritePlaylistEntry(sPlaylistName, lstTrackIds)
7780:               xmlWriter.EndPlaylistsSection()
7790:               xmlWriter.Save()
7800:
            End If
' Reached after the loop or straight from a user cancel. A cancel therefore skips closing and
' saving the XML writer. If anything was listed, the form is enlarged to show the error list.
EndOfCopy:
7810:           XPBar1.Value = 100
7820:           If lstErrors.Items.Count > 0 Then
7830:               Me.Height = 400 : lstErrors.Visible = True
7840:
            End If
7850:           lstErrors.Refresh()
7860:           lblCurrentFile.Text = "Started: " & aStart & " - " & "" & "" & GetTime()
7870:           Me.Refresh()
7880:           frmStart.Refresh()
7890:           lblCopying.Text = "All Files Copied."
7900:           cmdCancel.Text = ""
7910:           DebugLog("STOP-watch Stopped") 'DEBUGMODE
7920:           DebugLog("COPY COMPLETE") 'DEBUGMODE
7930:           cmdCancel.Enabled = True
7940:           _bInCopyFunction = False
7950:           tmrTimer1.Enabled = False
7960:           xBarLoop.Value = 100
            ' Swaps the progress animation for a static image once the run is over.
            picAnimateBalls.Image = My.Resources.static_progress
            ' Debug-only closing log lines; they change no state.
            If _DebugMode Then DebugLog("STARTED CREATING COPYTRACKS enumeration") 'DEBUGMODE
            If _DebugMode Then DebugLog("TOTAL NUMBER OF TRACKS IN LIBRARY AFTER iTunesDB CREATED") 'DEBUGMODE
            If _DebugMode Then DebugLog("STARTED CREATING COPYTRACKS enumeration") 'DEBUGMODE
7970:           If _DebugMode Then DebugLog("COPY COMPLETE AFTER TAGS CLOSED AND TAG APPLIED") 'DEBUGMODE
7980:

        Catch ex As Exception
8010:           DebugLog(Err.Description & vbCrLf & "Error at line: " & Erl()) 'DEBUGMODE
8020:           ReportCrash(ex)
8030:
        End Try

    End Sub

End Class
