' Exports every track in _CopyFileTracks to the folder typed on frmStart, reading each choice
' straight from that form's controls while it runs. Encoder settings are pushed into
' audioSoundRecorder1 once, before the loop. Then, for each track, a destination path is built
' from the output pattern and its folder is created. A clash with an existing file is settled from
' the unattended options, the remembered ExistOpts and bExists values, or the _Action answer left
' by FrmCopyError, and the file is then copied or re-encoded through a temporary copy, with the
' loop pumping messages until the shared bExportCompleted flag turns True. TagLib writes text tags
' and, for five formats, the cover art named by the shared sPicPath, and the temporary files are
' deleted; userStop is polled once per track and jumps to the cxl finishing block.
Imports System.IO
Imports AudioSoundRecorder

Partial Public Class FrmCopy
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole export inside one timer tick. It reads the settings from frmStart, then
    ''' copies or re-encodes every track in _CopyFileTracks, writes tags and cover art, and resets the
    ''' progress UI at the end. The numeric labels are what Erl() reports in the final Catch, so
    ''' removing or renumbering them changes which step the crash log points to.
    ''' </summary>
    Private Sub tmrCopyFiles_Tick(sender As System.Object, e As System.EventArgs) Handles tmrCopyFiles.Tick

        ' One-based position of the track being handled. It starts at 0 and is raised before any
        ' check on the track, so tracks with no path or no extension still count in the "n of m"
        ' label, the overall progress bar and the every-tenth garbage collection.
        Dim CurrentCount As Long

        ' Character index for the backward scan of sNewFile that looks for the deepest folder to
        ' create.
        Dim I As Long

        ' Position of the "." found by the backward InStr search. It is reset to 0 for each track.
        Dim oPos As Long
        ' Start position for the backward extension search. It begins at Len(FilePath) and drops
        ' by one on each pass until InStr finds the dot.
        Dim lngLen As Long
        ' Path deleted once the track is done. In the re-encode path it names the temporary source
        ' copy.
        Dim sTempSourceFile As String

        ' Full destination path, built from the target folder, the substituted output pattern and
        ' sExt. The extension may be swapped for sExtension when re-encoding.
        Dim sNewFile As String
        ' Built like sNewFile, but with the TITLE token replaced by an empty string and without an
        ' extension.
        Dim OFile As String

        ' Declared once per tick, so it persists across tracks. After an "all" answer sets it
        ' True, later tracks skip the File.Exists test in the interactive branch and are decided
        ' from _Action alone.
        Dim bExists As Boolean
        Dim fName As String
        Dim pName As String
        Dim sExt As String
        Dim oTmp As String
        ' Holds the GetTime() value taken before the loop. The final status label shows it as the
        ' start time.
        Dim iNow As Object

        ' Not reset per track. A track whose conflict handling sets neither flag keeps the value
        ' from the previous track.
        Dim bDeleteExisting As Boolean

        Dim sArtist As String
        Dim sAlbum As String
        Dim tTitle As String
        Dim sGenre As String
        Dim sTrackNum As String
        Dim sYear As String

10:
        ' Disabling the timer first makes the whole export a single pass of this handler. DoEvents
        ' calls below can therefore pump messages without the tick firing again.
        tmrCopyFiles.Enabled = False

        If _DebugMode Then DebugLog("tmrCopyFiles_Tick")
        If _DebugMode Then DebugLog("1")
        If _DebugMode Then DebugLog("tmrCopyFiles_Tick")

20:
        If _DebugMode Then DebugLog("CdRequestFlag")

30:
40:
50:
60:
70:
80:
90:
100:

110:

        bExists = False
120:
        fName = ""
130:
        pName = ""

140:
        ' Starts each run with an empty sErrorList.
        sErrorList.Clear()

150:
        sExt = ""
160:
        sNewFile = ""
170:
        ' tmrTimer1 runs for the length of the export and is switched off in the finishing block
        ' after cxl.
        tmrTimer1.Enabled = True

180:
        frmCopyActive = True
190:

        ' ExistOpts 0 means no "all" answer has been given yet, so the first existing destination
        ' opens the FrmCopyError dialog. A value of 1 remembers overwrite and 2 remembers skip.
        ExistOpts = 0
200:
        ' Counts destinations skipped because they already existed. Each skip answer adds one.
        errCount = 0

210:
        ' Only an empty or all-space path is refused here. The same text is trimmed again below to
        ' form sTargetFolder.
        If Trim(My.Forms.frmStart.txtBrowsePath.Text) = "" Then
220:
            MsgBox("A Directory must be chosen before beginning export.")
230:
            ' Returns before the main Try with tmrCopyFiles still disabled, so nothing is exported
            ' until the timer is started again.
            Exit Sub
        End If

310:
        Try 'copy ioPods

320:
            ' Stays True while tracks are being exported. It is set back to False in the finishing
            ' block after cxl.
            _bInCopyFunction = True

330:
            Dim sEncodeMode As String = ""

340:
            Dim bNoAudioEncode As Boolean = True

350:
            ' Empty means the source file is copied as is. A non-empty value replaces the last
            ' extension of the destination file name once the folder is known.
            Dim sExtension As String = ""
360:
            If _DebugMode Then DebugLog(".011")


370:

380:
            With My.Forms.frmStart
390:
                ' Used only by the PCM-style formats below, where it is compared against four
                ' fixed texts.
                sEncodeMode = .cboEncodeMode.Text

400:

                ' The Case texts are matched exactly, including case. Each matched Case sets
                ' ForRecording and its own per-format options on audioSoundRecorder1 before any
                ' track is touched.
                Select Case .cboAudioFormat.Text

                    Case "Unaltered Audio (MP3 if streamed from Store)" 'Unaltered Audio (MP3 if streamed from Store)
410:
                        ' No recorder setting is changed here, and the empty sExtension makes each
                        ' destination keep the source file's extension.
                        bNoAudioEncode = False
420:
                        sExtension = ""
430:
                        If _DebugMode Then DebugLog(".MP3")
440:

                    Case "WAV Encoding" 'WAV Encoding
450:
                        sExtension = ".wav"
460:
                        ' ForRecording picks the container that StartFromFile writes later. The If
                        ' chain below only sets the WAV EncodeMode.
                        audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_WAV
470:
                        ' sEncodeMode is compared exactly. A value not listed keeps whatever
                        ' EncodeMode the recorder already had.
                        If sEncodeMode = "16bit" Then
480:
                            audioSoundRecorder1.EncodeFormats.WAV.EncodeMode = enumWavEncodeModes.WAV_ENCODE_PCM_S16
490:
                        ElseIf sEncodeMode = "32bit" Then
500:
                            audioSoundRecorder1.EncodeFormats.WAV.EncodeMode = enumWavEncodeModes.WAV_ENCODE_PCM_S32
510:
                        ElseIf sEncodeMode = "ADPCM" Then
520:
                            audioSoundRecorder1.EncodeFormats.WAV.EncodeMode = enumWavEncodeModes.WAVADPCM
530:
                        ElseIf sEncodeMode = "MU-LAW" Then
540:
                            audioSoundRecorder1.EncodeFormats.WAV.EncodeMode = enumWavEncodeModes.WAVMULAW
550:
                        End If
560:
                        If _DebugMode Then DebugLog(".012W")
570:

                    Case "MP3 Encoding" 'MP3 encoding

580:
                        sExtension = ".mp3"
590:
                        audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_MP3
600:
                        ' MP3 output uses presets. The cboQuality text picks one of three, and any
                        ' other text keeps the preset the recorder already had.
                        audioSoundRecorder1.EncodeFormats.MP3.EncodeMode = enumMp3EncodeModes.MP3Presets
610:
                        If My.Forms.frmStart.cboQuality.Text = "320K" Then
620:
                            audioSoundRecorder1.EncodeFormats.MP3.Preset = enumMp3EncodePresets.Preset320k
630:
                        ElseIf My.Forms.frmStart.cboQuality.Text = "192K" Then
640:
                            audioSoundRecorder1.EncodeFormats.MP3.Preset = enumMp3EncodePresets.Preset192k

650:
                        ElseIf My.Forms.frmStart.cboQuality.Text = "128K" Then
660:
                            audioSoundRecorder1.EncodeFormats.MP3.Preset = enumMp3EncodePresets.Preset128k
670:
                        End If
680:
                        If _DebugMode Then DebugLog(".012M")
690:

                    Case "WMA Encoding" 'WMA Encoding
700:
                        sExtension = ".wma"
710:
                        audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_WMA
720:
                        ' The three cboQuality labels map to WMA Quality values of 100, 60 and 30.
                        ' A label not listed leaves Quality unchanged.
                        audioSoundRecorder1.EncodeFormats.WMA.EncodeMode = enumWmaEncodeModes.WMA2Pass
730:
                        If My.Forms.frmStart.cboQuality.Text = "320K" Then
740:
                            audioSoundRecorder1.EncodeFormats.WMA.Quality = 100
750:
                        ElseIf My.Forms.frmStart.cboQuality.Text = "192K" Then
760:
                            audioSoundRecorder1.EncodeFormats.WMA.Quality = 60
770:
                        ElseIf My.Forms.frmStart.cboQuality.Text = "128K" Then
780:
                            audioSoundRecorder1.EncodeFormats.WMA.Quality = 30
790:
                        End If
800:

                    Case "OGG Vorbis Encoding" 'Ogg Vorbis Encoding
810:
                        sExtension = ".ogg"
820:
                        audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_OGG
830:
                        ' The three cboQuality labels map to OGG Quality values of 10, 6 and 4.
                        ' Any other text keeps the earlier value.
                        audioSoundRecorder1.EncodeFormats.OGG.EncodeMode = enumOggEncodeModes.OGGvbr
840:
                        If My.Forms.frmStart.cboQuality.Text = "320K" Then
850:
                            audioSoundRecorder1.EncodeFormats.OGG.Quality = 10
860:
                        ElseIf My.Forms.frmStart.cboQuality.Text = "192K" Then
870:
                            audioSoundRecorder1.EncodeFormats.OGG.Quality = 6
880:
                        ElseIf My.Forms.frmStart.cboQuality.Text = "128K" Then
890:
                            audioSoundRecorder1.EncodeFormats.OGG.Quality = 4

900:
                        End If
910:
                        If _DebugMode Then DebugLog(".012OGG")
920:

                    Case "AAC Encoding" 'AAC Encoding
930:
                        sExtension = ".aac"
940:
                        audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_AAC
950:
                        audioSoundRecorder1.EncodeFormats.AAC.EncodeMode = enumAacEncodeModes.AACDefault
960:
                        audioSoundRecorder1.EncodeFormats.AAC.WrapInMP4 = True
970:
                        ' The three cboQuality labels map to AAC Quality values of 500, 300 and
                        ' 200. Any other text keeps the earlier value.
                        If My.Forms.frmStart.cboQuality.Text = "320K" Then
980:
                            audioSoundRecorder1.EncodeFormats.AAC.Quality = 500
990:
                        ElseIf My.Forms.frmStart.cboQuality.Text = "192K" Then
1000:
                            audioSoundRecorder1.EncodeFormats.AAC.Quality = 300
1010:
                        ElseIf My.Forms.frmStart.cboQuality.Text = "128K" Then
1020:
                            audioSoundRecorder1.EncodeFormats.AAC.Quality = 200
1030:
                        End If
1040:
                        If _DebugMode Then DebugLog(".012AAC")
1050:

                    Case "AIFF Encoding" 'AIFF Encoding
1060:
                        sExtension = ".aiff"
1070:
                        audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_AIFF
1080:
                        If sEncodeMode = "16bit" Then
1090:
                            audioSoundRecorder1.EncodeFormats.AIFF.EncodeMode = enumAIFFEncodeModes.AIFF_ENCODE_PCM_S16
1100:
                        ElseIf sEncodeMode = "32bit" Then
1110:
                            audioSoundRecorder1.EncodeFormats.AIFF.EncodeMode = enumAIFFEncodeModes.AIFF_ENCODE_PCM_S32
1120:
                        ElseIf sEncodeMode = "ADPCM" Then
1130:
                            audioSoundRecorder1.EncodeFormats.AIFF.EncodeMode = enumAIFFEncodeModes.AIFFADPCM
1140:
                        ElseIf sEncodeMode = "MU-LAW" Then
1150:
                            audioSoundRecorder1.EncodeFormats.AIFF.EncodeMode = enumAIFFEncodeModes.AIFFULAW
1160:
                        End If
1170:
                        If _DebugMode Then DebugLog(".012AI")
1180:

                    Case "AU Encoding" 'AU Encoding
1190:
                        sExtension = ".au"
1200:
                        audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_AU
1210:
                        If sEncodeMode = "16bit" Then
1220:
                            audioSoundRecorder1.EncodeFormats.AU.EncodeMode = enumAUEncodeModes.AU_ENCODE_PCM_S16
1230:
                        ElseIf sEncodeMode = "32bit" Then
1240:
                            audioSoundRecorder1.EncodeFormats.AU.EncodeMode = enumAUEncodeModes.AU_ENCODE_PCM_S32
1250:
                        ElseIf sEncodeMode = "ADPCM" Then
1260:
                            audioSoundRecorder1.EncodeFormats.AU.EncodeMode = enumAUEncodeModes.AUADPCM
1270:
                        ElseIf sEncodeMode = "MU-LAW" Then
1280:
                            audioSoundRecorder1.EncodeFormats.AU.EncodeMode = enumAUEncodeModes.AUULAW
1290:
                        End If
1300:
                        If _DebugMode Then DebugLog(".012AU")
1310:

                    Case "PAF Encoding" 'PAF Encoding
1320:
                        sExtension = ".paf"
1330:
                        audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_PAF
1340:
                        If sEncodeMode = "16bit" Then
1350:
                            audioSoundRecorder1.EncodeFormats.PAF.EncodeMode = enumPAFEncodeModes.PAF_ENCODE_PCM_S16
1360:
                        ElseIf sEncodeMode = "32bit" Then
1370:
                            audioSoundRecorder1.EncodeFormats.PAF.EncodeMode = enumPAFEncodeModes.PAF_ENCODE_PCM_S24
1380:
                        ElseIf sEncodeMode = "ADPCM" Then
1390:
                            audioSoundRecorder1.EncodeFormats.PAF.EncodeMode = enumPAFEncodeModes.PAFPCM32Int

1400:
                        ElseIf sEncodeMode = "MU-LAW" Then
1410:

                        End If
1420:
                        If _DebugMode Then DebugLog(".012PAF")
1430:

                    Case "SVX Encoding" 'SVX Encoding
1440:
                        sExtension = ".svx"
1450:
                        audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_SVX
1460:
                        If sEncodeMode = "16bit" Then
1470:
                            audioSoundRecorder1.EncodeFormats.SVX.EncodeMode = enumSVXEncodeModes.SVX_ENCODE_PCM_S8
1480:
                        ElseIf sEncodeMode = "32bit" Then
1490:
                            audioSoundRecorder1.EncodeFormats.SVX.EncodeMode = enumSVXEncodeModes.VX8BitFibonacci

1500:
                        ElseIf sEncodeMode = "ADPCM" Then
1510:

                        ElseIf sEncodeMode = "MU-LAW" Then
1520:

                        End If
1530:
                        If _DebugMode Then DebugLog(".012NI")
1540:

                    Case "NIST Encoding" 'Nist Encoding
1550:
                        sExtension = ".nist"
1560:
                        audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_NIST
1570:
                        If sEncodeMode = "16bit" Then
1580:
                            audioSoundRecorder1.EncodeFormats.NIST.EncodeMode = enumNISTEncodeModes.NIST_ENCODE_PCM_S16
1590:
                        ElseIf sEncodeMode = "32bit" Then
1600:
                            audioSoundRecorder1.EncodeFormats.NIST.EncodeMode = enumNISTEncodeModes.NIST_ENCODE_PCM_S24
1610:
                        ElseIf sEncodeMode = "ADPCM" Then
1620:
                            audioSoundRecorder1.EncodeFormats.NIST.EncodeMode = enumNISTEncodeModes.NIST_ENCODE_PCM_S32
1630:
                        ElseIf sEncodeMode = "MU-LAW" Then
1640:
                            audioSoundRecorder1.EncodeFormats.NIST.EncodeMode = enumNISTEncodeModes.NISTULaw
1650:
                        End If
1660:
                        If _DebugMode Then DebugLog(".012NI")
1670:

                    Case "IRCAM Encoding" 'Ircam Encoding
1680:
                        sExtension = ".ircam"
1690:
                        audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_IRCAM
1700:
                        If sEncodeMode = "16bit" Then
1710:

                        ElseIf sEncodeMode = "32bit" Then
1720:
                            audioSoundRecorder1.EncodeFormats.IRCAM.EncodeMode = enumIRCAMEncodeModes.IRCAMVAXInt16
1730:
                        ElseIf sEncodeMode = "ADPCM" Then
1740:
                            audioSoundRecorder1.EncodeFormats.IRCAM.EncodeMode = enumIRCAMEncodeModes.IRCAMVAXFloat32
1750:
                        ElseIf sEncodeMode = "MU-LAW" Then
1760:
                            audioSoundRecorder1.EncodeFormats.IRCAM.EncodeMode = enumIRCAMEncodeModes.IRCAMSunInt16
1770:
                        End If
1780:
                        If _DebugMode Then DebugLog(".012IR")
1790:

                    Case "VOC Encoding" 'Voc Encoding
1800:
                        sExtension = ".voc"
1810:
                        audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_VOC
1820:
                        If sEncodeMode = "16bit" Then
1830:
                            audioSoundRecorder1.EncodeFormats.VOC.EncodeMode = enumVOCEncodeModes.VOC_ENCODE_PCM_S16
1840:
                        ElseIf sEncodeMode = "32bit" Then
1850:
                            audioSoundRecorder1.EncodeFormats.VOC.EncodeMode = enumVOCEncodeModes.VOC_ENCODE_PCM_U8

1860:
                        ElseIf sEncodeMode = "ADPCM" Then
1870:

                        ElseIf sEncodeMode = "MU-LAW" Then
1880:

                        End If
1890:
                        If _DebugMode Then DebugLog(".012VO")
1900:

                    Case "PVF Encoding" 'PVF Encoding
1910:
                        sExtension = ".pvf"
1920:
                        audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_PVF
1930:
                        If sEncodeMode = "16bit" Then
1940:
                            audioSoundRecorder1.EncodeFormats.PVF.EncodeMode = enumPVFEncodeModes.PVF_ENCODE_PCM_S16
1950:
                        ElseIf sEncodeMode = "32bit" Then
1960:
                            audioSoundRecorder1.EncodeFormats.PVF.EncodeMode = enumPVFEncodeModes.PVF_ENCODE_PCM_S8

1970:
                        ElseIf sEncodeMode = "ADPCM" Then
1980:

                        ElseIf sEncodeMode = "MU-LAW" Then
1990:
                            audioSoundRecorder1.EncodeFormats.PVF.EncodeMode = enumPVFEncodeModes.PVF_ENCODE_PCM_S32
2000:
                        End If
2010:
                        If _DebugMode Then DebugLog(".012PV")
2020:

                    Case "CAF Encoding" 'CAF Encoding
2030:
                        sExtension = ".caf"
2040:
                        audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_CAF
2050:
                        If sEncodeMode = "16bit" Then
2060:
                            audioSoundRecorder1.EncodeFormats.CAF.EncodeMode = enumCAFEncodeModes.CAF_ENCODE_PCM_S16
2070:
                        ElseIf sEncodeMode = "32bit" Then
2080:
                            audioSoundRecorder1.EncodeFormats.CAF.EncodeMode = enumCAFEncodeModes.CAF_ENCODE_PCM_S24
2090:
                        ElseIf sEncodeMode = "ADPCM" Then
2100:
                            audioSoundRecorder1.EncodeFormats.CAF.EncodeMode = enumCAFEncodeModes.CAF_ENCODE_PCM_S32
2110:
                        ElseIf sEncodeMode = "MU-LAW" Then
2120:
                            audioSoundRecorder1.EncodeFormats.CAF.EncodeMode = enumCAFEncodeModes.CAFFLOAT
2130:
                        End If
2140:
                        If _DebugMode Then DebugLog(".012PV")
2150:

                    Case "RAW Encoding" 'Raw Encoding
2160:
                        sExtension = ".raw"
2170:
                        audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_RAW
2180:
                        If sEncodeMode = "16bit" Then
2190:
                            audioSoundRecorder1.EncodeFormats.RAW.EncodeMode = enumRAWEncodeModes.RAW_ENCODE_PCM_S16
2200:
                        ElseIf sEncodeMode = "32bit" Then
2210:
                            audioSoundRecorder1.EncodeFormats.RAW.EncodeMode = enumRAWEncodeModes.RAW_ENCODE_PCM_S8
2220:
                        ElseIf sEncodeMode = "ADPCM" Then
2230:
                            audioSoundRecorder1.EncodeFormats.RAW.EncodeMode = enumRAWEncodeModes.RAW_ENCODE_PCM_S24
2240:
                        ElseIf sEncodeMode = "MU-LAW" Then
2250:
                            audioSoundRecorder1.EncodeFormats.RAW.EncodeMode = enumRAWEncodeModes.RAW_ENCODE_PCM_S32
2260:
                        End If
2270:
                        If _DebugMode Then DebugLog(".012RA")
2280:

                    Case "FLAC Encoding" 'Flac Encoding
2290:
                        sExtension = ".flac"
2300:
                        audioSoundRecorder1.EncodeFormats.ForRecording = enumEncodingFormats.ENCODING_FORMAT_FLAC
2310:
                        If sEncodeMode = "16bit" Then
2320:
                            audioSoundRecorder1.EncodeFormats.FLAC.EncodeMode = enumFLACEncodeModes.FLAC_ENCODE_PCM_S8
2330:
                        ElseIf sEncodeMode = "32bit" Then
2340:
                            audioSoundRecorder1.EncodeFormats.FLAC.EncodeMode = enumFLACEncodeModes.FLAC_ENCODE_PCM_S16
2350:
                        ElseIf sEncodeMode = "ADPCM" Then
2360:
                            audioSoundRecorder1.EncodeFormats.FLAC.EncodeMode = enumFLACEncodeModes.FLAC_ENCODE_PCM_S24
2370:
                        ElseIf sEncodeMode = "MU-LAW" Then
2380:

                        End If
2390:
                        If _DebugMode Then DebugLog(".012FL")
2400:

                End Select
2410:
            End With

2420:
            If _DebugMode Then DebugLog(".015" & sEncodeMode)

2430:
            Dim sTargetFolder As String = ""

2440:
            ' Built once, before the loop. Every destination path below starts with this folder.
            sTargetFolder = Trim(My.Forms.frmStart.txtBrowsePath.Text)
2450:
            ' Adds the trailing backslash that the later "sTargetFolder & sNewFile" concatenation relies on.
            ' "E:\Out" becomes "E:\Out\".
            If Strings.Right(sTargetFolder, 1) <> "\" Then sTargetFolder = sTargetFolder & "\"
2470:
            ensureValidFileString(sTargetFolder, True)
2480:
            If _DebugMode Then DebugLog(".017")
2490:
            ' Start time of the run. The finishing block prints it next to the end time.
            iNow = GetTime()
2500:
            DebugLog("")
2510:
            DebugLog("*******************************************")

2520:
            If _DebugMode Then DebugLog("-----------------------Begin Export-----------------------")
2610:
            bDeleteExisting = False

2620:
            ' Declared outside the loop, so it carries over between tracks. The block at
            ' compewithit forces it to True whenever the destination does not exist.
            Dim bDoCopy As Boolean = False
2630:

2640:
            ' Reset per track. It decides, together with bDoCopy, whether the track counts as
            ' handled at NextOne.
            Dim bProcessedOK As Boolean = False

2650:
            ' The seconds field of the current time, 0 to 59, taken once per run. Every fallback
            ' title in this run therefore gets the same two-digit suffix.
            Dim lngSecond As Long = DateAndTime.Second(Date.Now())

2720:
            If _DebugMode Then DebugLog("About to iterate through _CopyTracks2")

2730:
            ' The loop writes back into oTrack. Artist and Album may be set to "Unknown Artist",
            ' so the change is visible to anything else holding the same track objects.
            For Each oTrack As PodLib.NewTrack In _CopyFileTracks

2740:
                If _DebugMode Then DebugLog("Export track: " & oTrack.Title)

2750:
                bProcessedOK = False
2760:
                sTempSourceFile = ""
2770:
                OFile = ""
2780:
                ' Counting happens before the empty-path and extension checks, so the label and
                ' progress math treat skipped tracks like processed ones.
                CurrentCount = CurrentCount + 1
2790:
                oPos = 0
2800:
                lblCopying.Text = "Copying file " & CurrentCount & " of " & _CopyFileTracks.Count()
2810:
                lblCurrentFile.Text = oTrack.Artist & " - " & oTrack.Title
2820:
                XPBar0.Value = 0
2830:
                ' Lets the labels repaint and lets a Cancel click set userStop. That flag is only
                ' read after the extension is found, further down.
                Application.DoEvents()
2840:
                lngLen = Len(oTrack.FilePath)
2850:
                If _DebugMode Then DebugLog(".02")
2860:
                ' An empty or blank FilePath adds two entries to lstErrors and writes no file.
                ' Because NextOne sits inside the Else branch, the overall progress bar is not
                ' advanced for such a track.
                If Trim(oTrack.FilePath) = "" Then
2870:
                    lstErrors.Items.Add(GetTime() & " Error location 1 of 20.  This could mean that we expected this file to be found in the iTunes library, but it was not.")
2880:
                    lstErrors.Items.Add(GetTime() & " REM:Error location 2 of 20.  This could mean that we expected this file to be found in the iTunes library, but it was not." & oTrack.Title & " " & oTrack.Artist)
2890:
                Else
2910:
                    ' Only tracks whose FilePath has an extension (a ".") go through the export.
                    ' Other tracks get no output and no entry in lstErrors.
                    If InStr(oTrack.FilePath, ".") = 0 Then
2920:
                    Else
2940:
' Walks the start position backwards from the end of FilePath until InStr finds ".". The result
' is the last occurrence, so sExt is the file's extension. The outer InStr test already proved a
' match exists, so the loop always ends. For "X\a.mp3", sExt becomes ".mp3".
Loop45:
2950:
                        ' InStr with a start position searches forward from there, so only a dot
                        ' at or after lngLen is found. Text comparison makes no difference for a
                        ' ".".
                        oPos = InStr(CInt(lngLen), oTrack.FilePath, ".", CompareMethod.Text)
2960:
                        If oPos > 0 Then
2970:
                            ' Mid takes at most 10 characters from the dot, so longer extensions
                            ' are cut short. ".mp3" stays whole, while ".abcdefghijk" becomes
                            ' ".abcdefghi".
                            sExt = Mid(oTrack.FilePath, CInt(oPos), 10)
2980:
                            GoTo SkipEmptySpot2
                        End If
3000:
                        lngLen = lngLen - 1
3010:
                        GoTo Loop45
SkipEmptySpot2:
3020:
                        ' Cancellation is checked once per track, before any file work. GoTo cxl
                        ' leaves the For Each, so the remaining tracks are not touched and the
                        ' normal finishing block runs.
                        If userStop Then
3030:
                            cmdCancel.Enabled = False
3040:
                            lstErrors.Items.Add(GetTime() & " Cancelling at user request..")
3050:
                            DebugLog(" Cancelling at user request..")
3060:
                            GoTo cxl
                        End If
3080:
                        Try 'copy
3090:
                            ' Only the case where both fields are empty is handled here, and it
                            ' changes the track object itself. A single empty field is covered
                            ' later by the "Unknown Artist" fallbacks on the cleaned copies.
                            If oTrack.Artist = "" And oTrack.Album = "" Then
                                oTrack.Artist = "Unknown Artist"
                                oTrack.Album = "Unknown Artist"
3100:
3110:
3120:
                            End If
3130:
                            ' The match on "Title" is case-insensitive. When the token is missing,
                            ' a backslash is appended to frmStart's text box itself, so the change
                            ' is seen by every later track in the run.
                            If InStr(My.Forms.frmStart.txtOutPutFormat.Text, "Title", CompareMethod.Text) = 0 Then
3140:
                                My.Forms.frmStart.txtOutPutFormat.Text = Trim(My.Forms.frmStart.txtOutPutFormat.Text) & "\"
3150:
                            End If
3160:
                            If _DebugMode Then DebugLog("output mask")
3170:
                            oTmp = oTrack.Title
3180:
                            ensureValidFileString(oTmp, False)
3190:
                            Try
3200:
                                ' sArtist, sAlbum and the others are declared at method level. If
                                ' a GetCleanFile call throws, the values not yet reached keep what
                                ' the previous track left in them.
                                sArtist = GetCleanFile(Trim(oTrack.Artist), False, True)
3210:
                                sAlbum = GetCleanFile(Trim(oTrack.Album), False, True)
3220:
                                tTitle = GetCleanFile(Trim(oTrack.Title), False, True)
3230:
                                sGenre = GetCleanFile(Trim(oTrack.Genre), False, True)
3240:
                                sTrackNum = GetCleanFile(Trim(CStr(oTrack.TrackNumber)), False, True)
3250:
                                sYear = GetCleanFile(Trim(CStr(oTrack.Year)), False, True)
3260:
                            Catch ex As Exception
3270:
                            End Try 'get clean strings
                            ' Upper-cases the pattern in the text box itself, so every later track
                            ' sees the upper-case form. The names below are matched in upper case
                            ' only, so a value such as the title "Happy New Year" is not replaced.
                            My.Forms.frmStart.txtOutPutFormat.Text = My.Forms.frmStart.txtOutPutFormat.Text.ToUpper
3280:
                            Try
3290:
                                ' Replace with start 1 and count -1 changes every occurrence,
                                ' using a case-sensitive match. With the pattern
                                ' "ARTIST\ALBUM\TRACKNUMBER - TITLE", artist Band, album Live,
                                ' track 3 and title Song, sNewFile becomes "Band\Live\3 - Song".
                                ' Tokens are replaced in turn, so an upper-case token inside an
                                ' earlier value is replaced too: an album named "LAST YEAR" ends
                                ' up with the year value in place of YEAR.
                                sNewFile = Replace(My.Forms.frmStart.txtOutPutFormat.Text, "ARTIST", sArtist, 1, -1)
3300:
                                sNewFile = Replace(sNewFile, "ALBUM", sAlbum, 1, -1)
3310:
                                sNewFile = Replace(sNewFile, "TITLE", tTitle, 1, -1)
3320:
                                sNewFile = Replace(sNewFile, "GENRE", sGenre, 1, -1)
3330:
                                sNewFile = Replace(sNewFile, "TRACKNUMBER", sTrackNum, 1, -1)
3340:
                                sNewFile = Replace(sNewFile, "YEAR", sYear, 1, -1)
3350:
                                sNewFile = GetCleanFile(sNewFile, False, False)
3360:
                            Catch ex As Exception
3370:
                            End Try
3380:
                            Try
3390:
                                ' Same substitutions as sNewFile, except TITLE is removed. For the
                                ' pattern above OFile becomes "Band\Live\3 - ".
                                OFile = Replace(My.Forms.frmStart.txtOutPutFormat.Text, "ARTIST", sArtist, 1, -1)
3400:
                                OFile = Replace(OFile, "TITLE", "", 1, -1)
3410:
                                OFile = Replace(OFile, "ALBUM", sAlbum, 1, -1)
3420:
                                OFile = Replace(OFile, "GENRE", sGenre, 1, -1)
3430:
                                OFile = Replace(OFile, "TRACKNUMBER", sTrackNum, 1, -1)
3440:
                                OFile = Replace(OFile, "YEAR", sYear, 1, -1)
3450:
                            Catch ex As Exception
3460:
                            End Try 'build dest file
3470:
                            Try

3480:
                                ' sTargetFolder already ends in a backslash, so "E:\Out\" &
                                ' "Band\Live\Song" gives "E:\Out\Band\Live\Song".
                                OFile = sTargetFolder & OFile
3490:
                                sNewFile = sTargetFolder & sNewFile
3500:
                                ' sExt is appended to the end of the built path, so it becomes part
                                ' of the file name. When re-encoding, only its last extension is
                                ' replaced further down.
                                sNewFile = sNewFile & sExt
3510:
                                sNewFile = _
                                  GetDosPath(sNewFile)
3520:
                            Catch ex As Exception
3530:
                            End Try 'build dest file
3540:
                            Try
3550:
                                ' The names are cleaned again, after sNewFile is already built.
                                ' What follows only feeds the blank-name fallbacks and the
                                ' cover-art lookup, so the destination path is not affected.
                                sArtist = GetCleanFile(Trim(oTrack.Artist), False, True)
3560:
                                sAlbum = GetCleanFile(Trim(oTrack.Album), False, True)
3570:
                                tTitle = GetCleanFile(Trim(oTrack.Title), False, True)
3580:
                            Catch ex As Exception
3590:
                                If sArtist Is Nothing Then sArtist = "Unknown Artist"
3600:
                                If sAlbum Is Nothing Then sAlbum = "Unknown Artist"
3610:
                                ' With lngSecond = 7, the fallback title is "Unknown Artist07".
                                If tTitle Is Nothing Then tTitle = "Unknown Artist" & Format(lngSecond, "00")
3620:
                            End Try 'get clean strings
3630:
                        Catch ex As Exception
3640:
                            If _DebugMode Then DebugLog(" ")
3650:
                        End Try

3660:
                        Try 'get clean strings
3670:
                            ' A Nothing value makes .Trim throw. That lands in the Catch below,
                            ' which gives the same defaults, so every name that reaches the
                            ' cover-art code is non-empty.
                            If sArtist.Trim = "" Then sArtist = "Unknown Artist"
3680:
                            If sAlbum.Trim = "" Then sAlbum = "Unknown Artist"
3690:
                            If tTitle.Trim = "" Then tTitle = "Unknown Artist" & Format(lngSecond, "00")
3700:
                        Catch ex As Exception
3710:
                            If sArtist Is Nothing Then sArtist = "Unknown Artist"
3720:
                            If sAlbum Is Nothing Then sAlbum = "Unknown Artist"
3730:
                            If tTitle Is Nothing Then tTitle = "Unknown Artist" & Format(lngSecond, "00")
3740:
                        End Try

3760:
                        ' Walks back from the end of sNewFile to the nearest backslash and creates
                        ' that folder, including any missing parents. If that fails, it tries the
                        ' next backslash further left. For "E:\Out\A\B\song", it creates
                        ' "E:\Out\A\B".
                        For I = Len(sNewFile) To 1 Step -1
3770:
                            ' Only a backslash marks a folder boundary here, so a path built with
                            ' forward slashes gets no folder created by this loop.
                            If Mid(sNewFile, CInt(I), 1) = "\" Then
3780:
                                Try
3790:
                                    ' Directory.CreateDirectory also creates any missing parent
                                    ' folders and does nothing for a folder that already exists.
                                    ' Left with length I - 1 drops the backslash itself, so for
                                    ' "E:\Out\A\song.mp3" it creates "E:\Out\A".
                                    System.IO.Directory.CreateDirectory(Strings.Left(sNewFile, CInt(I - 1)))
3800:
                                    Exit For
                                Catch ex As Exception
3820:
                                End Try
3830:
                            End If
3840:
                        Next I

                        Try 'make export folder
3850:
3860:
                            ' Directory.GetParent returns Nothing for a root path. In that case
                            ' reading FullName throws, and the Catch below only logs the problem.
                            Dim dirInf As DirectoryInfo = Directory.GetParent(sNewFile)
3870:
                            Dim pathRoot As String = dirInf.FullName
                            Try
                                ' A second attempt at the same folder. Its failure is ignored, and
                                ' a missing folder then shows up as a copy or encode error.
                                System.IO.Directory.CreateDirectory(pathRoot)
                            Catch ex As Exception
                            End Try
3970:
                            ' In unaltered mode the file name keeps sExt from the source, and the
                            ' extension-swap steps are skipped.
                            If sExtension = "" Then
3980:
                                GoTo nextfile
                            End If
3990:
                            ' Path.GetFileNameWithoutExtension removes only the last extension.
                            ' For "E:\Out\Band\Song.m4a" with sExtension ".mp3", fnString becomes
                            ' "Song.mp3" and sNewFile becomes "E:\Out\Band\Song.mp3".
                            Dim fnString As String = Path.GetFileNameWithoutExtension(sNewFile)
4000:
                            fnString = fnString & sExtension
4010:
                            sNewFile = pathRoot & "\" & fnString
4020:
                        Catch ex As Exception
                            ' When this Catch runs, sNewFile keeps the source extension even if an
                            ' encode format was chosen.
                            If _DebugMode Then DebugLog("I cant seem to get the directory info..")
                        End Try 'make export folder
' Both the unaltered path and the re-encode path meet here with sNewFile final. From this point it
' is the only destination name used for existence checks, deletion, copying, encoding and tagging.
nextfile:
3960:

                        Dim SeekErr As Long = 0
4030:
                        'check for existing file
                        If My.Forms.frmStart.optUnattended.Checked = False Then
4040:

                            ' Interactive mode. Once bExists is True, the existence test is
                            ' skipped for the rest of the run and the Else branch further down
                            ' applies _Action directly.
                            If bExists = False Then
4050:
                                If System.IO.File.Exists(sNewFile) Then
4060:
                                    If My.Forms.frmStart.optUnattended.Checked Then
4070:
                                        If My.Forms.frmStart.unOpt1.Checked = True Then ExistOpts = 1
4080:
                                        If My.Forms.frmStart.unOpt2.Checked = True Then ExistOpts = 2
4090:
                                    End If
4100:
                                    ' ExistOpts picks between asking the user (0) and reusing a
                                    ' remembered overwrite (1) or skip (2) answer.
                                    Select Case ExistOpts
                                        Case 0
4110:
4120:
                                            ' The dialog is modal and opens with the clashing file
                                            ' name filled in. Its answer is read from _Action by
                                            ' the Select that follows.
                                            Dim frmError As New FrmCopyError
4130:
                                            frmError.StartPosition = FormStartPosition.CenterParent
4140:
                                            frmError.txtRename.Text = System.IO.Path.GetFileName(sNewFile)

4150:
                                            frmError.ShowDialog()
4160:
                                            Application.DoEvents()
4170:
                                        ' No dialog is shown for 1 or 2, so the Select on _Action
                                        ' below runs with the answer left from the last time the
                                        ' dialog was shown.
                                        Case 1
4180:
                                            bDeleteExisting = True
4190:
                                            bDoCopy = True
                                            bExists = True 'file exists but we get new copy so we must delete original
4200:
                                            ExistOpts = 1
4210:
                                        ' After "Don't Overwrite All" has set ExistOpts to 2, the
                                        ' next existing destination lands here and sets bExists to
                                        ' True. From then on, each later track goes straight to
                                        ' the Else branch that reads _Action.
                                        Case 2
                                            bExists = True 'we are skipping file and not incrementing in case we missing
4220:
                                            errCount = errCount + 1
4230:
                                            bDeleteExisting = False
4240:
                                            ExistOpts = 2
4250:
                                            bDoCopy = False
4260:
                                    End Select
4270:
                                Else
4280:
                                    ' A destination that does not exist is always copied. GoTo
                                    ' compewithit skips the _Action rules entirely.
                                    bDeleteExisting = False
4290:
                                    bDoCopy = True 'file does not exist so copy it
4300:
                                    GoTo compewithit
                                End If
4320:
                                ' These rules, the answers FrmCopyError leaves in _Action, apply on
                                ' top of the ExistOpts result above. "Don't Overwrite File" and
                                ' "Don't Overwrite All" both count the file in errCount and turn
                                ' both copy flags off.
                                Select Case _Action
                                    Case "Overwrite File"
4330:
                                        If _DebugMode Then DebugLog("Always overwrite")
4340:
                                        bDeleteExisting = True
4350:
                                        bDoCopy = True
4360:
                                    Case "Overwrite All"
4370:
                                        If _DebugMode Then DebugLog(" *Never overwrite if newer*   ")
                                        bExists = True
4380:
                                        ExistOpts = 1
4390:
                                        bDeleteExisting = True
4400:
                                        bDoCopy = True
4410:
                                    Case "Don't Overwrite File"
4420:
                                        If _DebugMode Then DebugLog("Always skip existing")
4430:
                                        errCount = errCount + 1
4440:
                                        bDeleteExisting = False
4450:
                                        bDoCopy = False
4460:
                                    Case "Don't Overwrite All"
4470:
                                        If _DebugMode Then DebugLog("Always ask user")
4480:
                                        errCount = errCount + 1
4490:
                                        ExistOpts = 2
4500:
                                        bDeleteExisting = False
4510:
                                        bDoCopy = False
4520:
                                End Select
4530:
                            Else
4540:
                                ' Reached once bExists is True. It applies the same four answers
                                ' without checking for the file, so "Overwrite File" or "Overwrite
                                ' All" also asks for a delete of a file that may not exist.
                                Select Case _Action
                                    Case "Overwrite File"
4550:
                                        If _DebugMode Then DebugLog("Always overwrite")
4560:
                                        bDeleteExisting = True
4570:
                                        bDoCopy = True
4580:
                                    Case "Overwrite All"
4590:
                                        If _DebugMode Then DebugLog(" *Never overwrite if newer*   ")
                                        bExists = True
4600:
                                        ExistOpts = 1
4610:
                                        bDeleteExisting = True
4620:
                                        bDoCopy = True
4630:
                                    Case "Don't Overwrite File"
4640:
                                        If _DebugMode Then DebugLog("Always skip existing")
4650:
                                        errCount = errCount + 1
4660:
                                        bDeleteExisting = False
4670:
                                        bDoCopy = False
4680:
                                    Case "Don't Overwrite All"
4690:
                                        If _DebugMode Then DebugLog("Always ask user")
4700:
                                        errCount = errCount + 1
4710:
                                        ExistOpts = 2
4720:
                                        bDeleteExisting = False
4730:
                                        bDoCopy = False
4740:
                                End Select
                            End If
4750:
                        Else
4760:
                            ' Unattended mode never shows the dialog. unOpt1 means overwrite and
                            ' unOpt2 means skip. If both are checked, unOpt2 wins because it is
                            ' tested second. If neither is checked, both flags keep their earlier
                            ' values.
                            If My.Forms.frmStart.unOpt1.Checked = True Then
4770:
                                bDeleteExisting = True
4780:
                                bDoCopy = True
4790:
                            End If
4800:
                            If My.Forms.frmStart.unOpt2.Checked = True Then
4810:
                                bDeleteExisting = False
4820:
                                bDoCopy = False
4830:
                                If _DebugMode Then DebugLog("Skiping existing.., over write is set to false")
4840:
                            End If
4850:
                        End If
compewithit:
4860:
                        ' A missing destination is always copied, whatever the answers above said.
                        ' A skip answer therefore only prevents copying over a file that exists.
                        If Not System.IO.File.Exists(sNewFile) Then
4870:
                            bDoCopy = True
4880:
                        End If

4890:
                        ' A failed delete is logged and the track continues. With the plain
                        ' File.Copy mode, the copy that follows then fails because the file is
                        ' still there.
                        If bDeleteExisting Then
4900:
                            If _DebugMode Then DebugLog("************Delete (if exists)    ")
4910:
                            Try
4920:
                                If _DebugMode Then DebugLog("Trying to delete: " & sNewFile)
4930:
                                System.IO.File.Delete(sNewFile)
4940:
                            Catch ex As Exception
4950:
                                If _DebugMode Then DebugLog("I cant seem to delete the original artifact -- " & ex.Message)
4960:
                                If _DebugMode Then DebugLog("I cant seem to delete " & oTrack.Title & " by " & oTrack.Artist)
4970:
                                lstErrors.Items.Add(GetTime() & "I cant seem to delete the original artifact -- " & ex.Message)
4980:
                                lstErrors.Items.Add(GetTime() & " REM:Error location 2 of 20.  This could mean that we expected this file to be found in the iTunes library, but it was not." & oTrack.Title & " " & oTrack.Artist)
4990:
                            End Try 'delete file if exists

5000:
                        End If
5010:
                        If bDoCopy Then
5020:
                            If _DebugMode Then DebugLog("************File Create   ")
5030:
                            ' Cleared for each copied track. The cover-art code below sets it to
                            ' True when no usable image file is found.
                            booCdRequestPictureFailed = False
5040:
                            Dim tfile As String = ""
5050:
                            ' The temporary name gets the source's extension appended, so a ".m4a"
                            ' source gives a temporary file ending in ".m4a".
                            tfile = GetTempFileName() & Path.GetExtension(oTrack.FilePath)
5060:
                            If _DebugMode Then DebugLog("Copying song to temp folder to prepare for processing. oFile=" & tfile)
5080:
                            ' When the source file is missing, nothing is copied and no entry is
                            ' added to lstErrors. The cover-art and tagging steps still run
                            ' against sNewFile, and their failures stay inside their own Try
                            ' blocks.
                            If System.IO.File.Exists(oTrack.FilePath) Then
5090:
                                If _DebugMode Then DebugLog("The song exists it seems from the database, we are now trying to copy it.")
5100:
                                ' Unlike the exact Select Case above, this test trims and
                                ' upper-cases the combo text before comparing. It decides between
                                ' a direct copy and a temporary copy followed by encoding.
                                If My.Forms.frmStart.cboAudioFormat.Text.Trim.ToUpper = "Unaltered Audio (MP3 if streamed from Store)".ToUpper Then
5110:
                                    If _DebugMode Then DebugLog("copying:" & oTrack.FilePath & "         to        " & sNewFile)

5120:
                                    Try
5130:

                                        System.Threading.Thread.Sleep(10)
                                        ' FileCopyBuffer returns an empty string on success. A
                                        ' non-empty result is listed as a copy error, yet the
                                        ' track still goes on to be tagged and is marked
                                        ' processed.
                                        If My.Forms.frmStart.mnuCopyModeBuffer.Checked Then
1862:
                                            Dim sError As String = FileCopyBuffer(oTrack.FilePath, sNewFile)
                                            If sError <> "" Then

                                                lstErrors.Items.Add(GetTime() & " Copy Error: " & sError)
                                                iDumpPro.ModMain.DebugLog("Copy Error: " & sError)


                                            End If
                                        Else


                                            ' Throws if sNewFile already exists. The delete step
                                            ' above only runs when bDeleteExisting is True.
                                            System.IO.File.Copy(oTrack.FilePath, sNewFile)

                                        End If
5150:
                                        ' In this path tfile was never written, so deleting sTempSourceFile
                                        ' afterwards finds nothing.
                                        sTempSourceFile = tfile
5160:
                                        tfile = sNewFile
5170:
                                        System.Threading.Thread.Sleep(10)
5180:
                                        bProcessedOK = True 'file is copied
5190:
                                        If _DebugMode Then DebugLog("FileCopyBuffer(arrTracks.FilePath, CCopy)")
5200:
                                    Catch ex As Exception
5210:
                                        If _DebugMode Then DebugLog("the file could not be copied. This could be due to many reasons, but most likely it is because the track is ""unplayable"" -- if this happens to a track you currently have in your iTunes Library..you will need to re-encode it in iTunes to a format supported by iTunes and then re-export it. )" & ex.Message)
5220:
                                        lstErrors.Items.Add("the file could not be copied. This could be due to many reasons, but most likely it is because the track is ""unplayable"" -- if this happens to a track you currently have in your iTunes Library..you will need to re-encode it in iTunes to a format supported by iTunes and then re-export it. )" & ex.Message)
5230:
                                        ' A failed copy jumps past tagging and temporary-file
                                        ' deletion straight to the progress update.
                                        GoTo NextOne
                                    End Try

5250:
                                Else
5260:
                                    If _DebugMode Then DebugLog("Encoding")
5270:
                                    If _DebugMode Then DebugLog("Copying to temp file before encoding")
5280:
                                    If _DebugMode Then DebugLog("copying:" & oTrack.FilePath & "         to        " & tfile)
5290:
                                    Try
5300:
                                        System.Threading.Thread.Sleep(10)
                                        If My.Forms.frmStart.mnuCopyModeBuffer.Checked Then
                                            ' Here the source goes to the temporary file, not to
                                            ' the destination, so the encoder reads from that
                                            ' copy.
                                            Dim sError As String = FileCopyBuffer(oTrack.FilePath, tfile)
                                            If sError <> "" Then

                                                lstErrors.Items.Add(GetTime() & " Copy Error: " & sError)
                                                iDumpPro.ModMain.DebugLog("Copy Error: " & sError)

                                            End If
                                        Else
                                            System.IO.File.Copy(oTrack.FilePath, tfile)
                                        End If
5320:
                                        System.Threading.Thread.Sleep(10)

                                        If _DebugMode Then DebugLog("FileCopyBuffer(arrTracks.FilePath, tfile)")
5330:
                                        'Change exported file meta data
                                        bExportCompleted = False
5340:
                                        XPBar0.Value = 0
5350:
                                        lblCurrentFile.Text = "Encoding " & Microsoft.VisualBasic.Left(oTrack.Title, 90).Trim & " ..."
5360:
                                        Application.DoEvents()
                                        If _DebugMode Then DebugLog("Converting: " & tfile & " to " & sNewFile)
5370:
                                        ' Going by the log line above, tfile is the source and
                                        ' sNewFile the target. A non-Success return lists the error
                                        ' and skips the track.
                                        If audioSoundRecorder1.StartFromFile(sNewFile, tfile) <> enumErrorCodes.ERR_NOERROR Then
5380:
                                            If _DebugMode Then DebugLog("There was an error converting the integrated master to RRS. " & audioSoundRecorder1.LastError.ToString)
5390:
                                            lstErrors.Items.Add(GetTime() & " " & "Error while encoding track: " & audioSoundRecorder1.LastError.ToString)
5400:
                                            GoTo NextOne
                                        Else
5420:
                                            ' This wait pumps messages without sleeping, so the
                                            ' form stays responsive. A Cancel click only sets
                                            ' userStop, which is read when the next track starts.
                                            Do Until bExportCompleted
5430:
                                                Application.DoEvents()
5440:
                                            Loop
5450:
                                        End If
5460:
                                        ' Adds about one second of extra pumped waiting, 100
                                        ' passes of 10 ms each, after the encode reports
                                        ' completion.
                                        For clCnt As Integer = 1 To 100
5470:
                                            System.Threading.Thread.Sleep(10)

5480:
                                            Application.DoEvents()
5490:
                                        Next
5500:
                                        bProcessedOK = True
                                        Dim szString As String = " 0 Mb "
                                        ' get the file attributes for file or dir
                                        Try
                                            ' The size only goes to the debug log. If sNewFile was
                                            ' not written, FileInfo.Length throws, the error is
                                            ' swallowed, and the log shows " 0 Mb ".
                                            szString = PodLib.Parsers.Helpers.GetFileSizeString(New System.IO.FileInfo(sNewFile).Length, 2)
                                        Catch ex As Exception

                                        End Try
                                        If _DebugMode Then DebugLog("file size after copy = " & szString)
5510:
                                    Catch ex As Exception
5520:
                                        If _DebugMode Then DebugLog("There was an error converting the integrated master to RRS. " & audioSoundRecorder1.LastError.ToString)
5530:
                                        lstErrors.Items.Add("Export Error:" & audioSoundRecorder1.LastError.ToString)
5540:
                                        GoTo NextOne
                                    End Try
WaitLikeWeDontCare:
5560:
                                    ' Checked after a successful encode. When LastError equals
                                    ' this value, the track is listed with its destination path
                                    ' and skips tagging and cleanup.
                                    If audioSoundRecorder1.LastError = -83 Then
5570:
                                        lstErrors.Items.Add("file was found to not be a wav file " & sNewFile)
5580:
                                        DebugLog("file was found to not be a wav file " & sNewFile)
5590:
                                        GoTo NextOne
                                    End If
5610:
                                    ' From here sTempSourceFile names the temporary source copy, which is
                                    ' deleted after tagging, and tfile names the finished file.
                                    sTempSourceFile = tfile
5620:
                                    tfile = sNewFile
5630:
                                    bProcessedOK = True 'file is copied.. copy 'temp to final copy
5640:
                                End If ''wav
5650:

                            End If

5660:
                            If _DebugMode Then DebugLog("Format selected:" & My.Forms.frmStart.cboAudioFormat.Text)
5670:
                            ' Cover art is only handled when the combo text matches one of these
                            ' five formats exactly. Other formats go straight to text tagging with
                            ' no picture change.
                            If My.Forms.frmStart.cboAudioFormat.Text = "Unaltered Audio (MP3 if streamed from Store)" Or My.Forms.frmStart.cboAudioFormat.Text = "MP3 Encoding" Or My.Forms.frmStart.cboAudioFormat.Text = "WMA Encoding" Or My.Forms.frmStart.cboAudioFormat.Text = "OGG Vorbis Encoding" Or My.Forms.frmStart.cboAudioFormat.Text = "AAC Encoding" Then
5680:
                                If _DebugMode Then DebugLog("OMG! WE NEED TO BURN PICTURES INTO TAGS!")
5690:
                                Dim ImLen As Long = 0
5700:
                                ' sPicPath is shared state. Path.GetTempPath ends with a
                                ' backslash, so artist Band and album Live give
                                ' "<temp>\Band_Live.JPG". This file doubles as a cache between
                                ' tracks of the same album.
                                sPicPath = System.IO.Path.GetTempPath & GetCleanFile(sArtist, False, False) & "_" & GetCleanFile(sAlbum, False, False) & ".JPG"
5710:
                                ' Asks for a cover online only when no cached file exists and the
                                ' online-artwork menu item is checked. Otherwise the Else branch
                                ' below handles the cached or offline case.
                                If Not System.IO.File.Exists(sPicPath) And My.Forms.frmStart.mnuActionArtworkFromAmazon.Checked Then


5950:
                                    lblCurrentFile.Text = "Requesting Album Cover for " & Strings.Left(oTrack.Title, 90) & "..."
5960:
                                    Application.DoEvents()
                                    ' Compares the raw track fields, which were set to "Unknown
                                    ' Artist" only when both were empty. A track with just one
                                    ' name blank still triggers a request.
                                    If Not oTrack.Album = "Unknown Artist" And Not oTrack.Artist = "Unknown Artist" Then
5970:
                                        If Not System.IO.File.Exists(sPicPath) And _isNetworkAvailable Then
                                            ' The returned path replaces sPicPath. An empty return
                                            ' leaves no cover, and the Trim test below skips the
                                            ' copy.
                                            sPicPath = audioDjStudio1.CdAlbumCoverFileGetSync(oTrack.Artist, oTrack.Album, "", AudioDjStudio.enumCdCoverSizes.COVER_SIZE_MEDIUM)
                                        End If

                                    End If
5980:
                                    ' nPath lives in GetTempDirectory's folder. After the ".JPG"
                                    ' appended in the Try below, artist Band and album Live give a
                                    ' name ending in "_Band_Live.JPG.JPG".
                                    Dim nPath As String = GetTempDirectory() & "_" & sArtist & "_" & sAlbum & ".JPG"

5990:
                                    If Trim(sPicPath) <> "" Then
6000:
                                        If System.IO.File.Exists(sPicPath) And GetFileLength(sPicPath) > 0 Then
6010:
                                            If _DebugMode Then DebugLog(" *IS FILE IMG LEN GREATER THEN ZERO?*")
6020:
                                            booCdRequestPictureFailed = False
6030:

6040:
                                            Try
6050:
                                                nPath = nPath & ".JPG"
6060:
                                                ' File.Copy throws if nPath already exists. The
                                                ' Exists test that follows then still finds the
                                                ' earlier copy and uses it.
                                                System.IO.File.Copy(sPicPath, nPath)
6070:
                                            Catch ex As Exception
6080:
                                                If _DebugMode Then DebugLog(" Album cover could not be copied to destination folder & resized, it will be uploaded as it..")
6090:
                                            End Try
6100:
                                            ' When the copy exists, sPicPath switches to it, and
                                            ' that copy is what gets embedded and later deleted.
                                            If System.IO.File.Exists(nPath) Then
6110:
                                                sPicPath = nPath
6120:
                                            End If
6130:
                                            nPath = ""
6140:
                                        Else
6150:
                                            If _DebugMode Then DebugLog("There is still no album cover")
6160:
                                            ' A missing or zero-length image marks the request as
                                            ' failed. sPicPath stays non-empty, so the picture
                                            ' step below tries it, and its failure is swallowed.
                                            booCdRequestPictureFailed = True
6170:
                                        End If
6180:
                                    End If
6190:
6200:
                                Else
6210:
                                    Application.DoEvents()
6220:
                                    ' Runs when the cached cover already exists or the
                                    ' online-artwork option is off, and only for a cleaned artist
                                    ' other than "Unknown Artist".
                                    If sArtist <> "Unknown Artist" Then
6230:
                                        Dim nPath As String = GetTempDirectory() & "_" & sArtist & "_" & sAlbum & ".JPG"

6240:
                                        lblCurrentFile.Text = "Requesting Album Cover for " & Strings.Left(oTrack.Title, 90) & "..."
6250:
                                        Application.DoEvents()
6260:
                                        If sPicPath.Trim = "" And _isNetworkAvailable Then
                                            sPicPath = audioDjStudio1.CdAlbumCoverFileGetSync(oTrack.Artist, oTrack.Album, "", AudioDjStudio.enumCdCoverSizes.COVER_SIZE_MEDIUM)
                                        End If
6270:
                                        If Trim(sPicPath) <> "" Then
6280:
                                            If _DebugMode Then DebugLog("File exists check (ImLen > 0)")
6290:
                                            If System.IO.File.Exists(sPicPath) And GetFileLength(sPicPath) > 0 Then
6300:
                                                booCdRequestPictureFailed = False
6310:

6320:
                                                Try
6330:
                                                    nPath = nPath & ".JPG"
6340:
                                                    System.IO.File.Copy(sPicPath, nPath)
6350:
                                                Catch ex As Exception
6360:
                                                    If _DebugMode Then DebugLog(" Album cover could not be copied to destination folder & resized, it will be uploaded as it..")
6370:
                                                End Try
6380:
                                                If System.IO.File.Exists(nPath) Then
6390:
                                                    sPicPath = nPath
6400:
                                                End If
6410:
                                                nPath = ""
6420:
                                            Else
6430:
                                                If _DebugMode Then DebugLog("There is still no album cover")
6440:
                                                booCdRequestPictureFailed = True
6450:
                                            End If
6460:
                                        End If ' 'check for cover art

6470:
                                        ImLen = 0
6480:
                                    End If ' 'unknownalbum
6490:
                                End If
6500:
                            End If  'cover...
6510:
                            Try 'hook tags ' SET TAGS
6520:
                                lblCurrentFile.Text = "Writing MetaData (Album Art TODO) " & Microsoft.VisualBasic.Left(oTrack.Title, 90) & " ..."
6530:
                                If _DebugMode Then DebugLog("Writing MetaData (Album Art TODO) " & Microsoft.VisualBasic.Left(oTrack.Title, 90))

                                Application.DoEvents()

6540:
                                ' TagLib picks the file type from the path and contents. If Create
                                ' throws, the outer Try skips every tag and picture step for this
                                ' track.
                                Dim tagFile As TagLib.File = TagLib.File.Create(sNewFile)
6550:
                                If _DebugMode Then DebugLog("f = TagFile.Create(CCopy)")
6560:
                                Try
6570:
                                    Try


6580:
                                        ' Each field has its own Try, so a Nothing value or a
                                        ' rejected field only skips that one field. Nothing is
                                        ' written to disk until Save.
                                        tagFile.Tag.Title = oTrack.Title.ToString
6590:
                                    Catch ex As Exception
6600:
                                    End Try 'set title
6610:
                                    ' VB sizes arrays by upper bound, so (0) gives a one-element
                                    ' array holding the single performer.
                                    Dim songPerformers(0) As String
6620:
                                    songPerformers(0) = oTrack.Artist
6630:
                                    Try
6640:
                                        tagFile.Tag.Performers = songPerformers
6650:
                                    Catch ex As Exception
6660:
                                    End Try 'set Artist
6670:
                                    Try
6680:
                                        tagFile.Tag.Album = oTrack.Album.ToString
6690:
                                    Catch ex As Exception
6700:
                                    End Try 'set Album
6710:
                                    Try
6720:
                                        Dim songComposers(0) As String
6730:
                                        songComposers(0) = oTrack.Composer.ToString
6740:
                                        tagFile.Tag.Composers = songComposers
6750:
                                    Catch ex As Exception
6760:
                                    End Try 'set Composer
6770:
                                    Try
6780:
                                        Dim songGenres(0) As String
6790:
                                        songGenres(0) = oTrack.Genre.ToString
6800:
                                        tagFile.Tag.Genres = songGenres
6810:
                                    Catch ex As Exception
6820:
                                    End Try 'Set Genre
6830:
                                    Try
6840:
                                        ' Tag.Track is unsigned, so a negative TrackNumber fails
                                        ' on conversion and the track number is left as it was.
                                        tagFile.Tag.Track = oTrack.TrackNumber
6850:
                                    Catch ex As Exception
6860:
                                    End Try 'Track Number
6870:
                                    Try
6880:
                                        tagFile.Tag.Year = oTrack.Year
6890:
                                    Catch ex As Exception
6900:
                                    End Try 'Year
6910:
                                    Try
6920:
                                        tagFile.Tag.Comment = oTrack.Comments.ToString
6930:
                                    Catch ex As Exception
6940:
                                    End Try 'Comments
6950:
                                    Try
6960:
                                        tagFile.Tag.Disc = oTrack.DiscNumber
6970:
                                    Catch ex As Exception
6980:
                                    End Try 'get disc number
6990:
                                    Try
7000:
                                        tagFile.Tag.DiscCount = oTrack.TotalDiscCount
7010:
                                    Catch ex As Exception
7020:
                                    End Try ''Get total discs from album
7030:
                                    Try
7040:
                                        tagFile.Tag.TrackCount = oTrack.AlbumTrackCount
7050:
                                    Catch ex As Exception
7060:
                                    End Try 'set album track count
7070:
                                    Try
7080:
                                        ' The first Save writes the text tags. A failure here is
                                        ' swallowed, and the picture block below still runs and
                                        ' saves again.
                                        tagFile.Save()
7090:
7100:
                                    Catch ex As Exception
7110:
                                    End Try
7120:
                                    ' Marks the current track's bar full once the text tags are
                                    ' done, before any cover art is embedded.
                                    XPBar0.Value = 100
7130:
                                    Try
7140:
                                        If sPicPath <> "" Then
7150:
                                            Dim newPicture As TagLib.Picture = TagLib.Picture.CreateFromPath(sPicPath)
                                            ' The album cover is a front cover.
7160:
                                            newPicture.Type = TagLib.PictureType.FrontCover
7170:
                                            newPicture.Description = "Cover"
7180:
                                            ' Replaces all existing pictures in the tag with this
                                            ' single front cover, then saves a second time.
                                            tagFile.Tag.Pictures = New TagLib.IPicture() {newPicture}
7190:
                                            If _DebugMode Then DebugLog("BURNING ARTWORK!")
7200:
                                            tagFile.Save()
7210:
7220:
                                            lblCurrentFile.Text = "Embedding album cover into MetaData " & Microsoft.VisualBasic.Left(oTrack.Title, 90) & " ..."
7230:
                                            Application.DoEvents()
7240:
                                        Else
7250:
7260:
                                        End If
7270:
                                    Catch ex As Exception
7280:
                                        If sPicPath = "" Then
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
                                End Try 'tags
7370:
                            Catch ex As Exception
7380:
                            End Try  'hook tags
7390:
                        End If
7400:
                        Try
7410:
                            ' Deletes whatever sPicPath names, either the nPath copy or the
                            ' fetched or cached image. The next track of the same album therefore
                            ' looks up its cover again.
                            If System.IO.File.Exists(sPicPath) Then
                                System.IO.File.Delete(sPicPath)

                            End If
7420:
                        Catch ex As Exception
7430:
                        End Try
7440:
                        Try
7450:
                            ' After an encode this removes the temporary source copy. After a
                            ' direct copy it names a temporary file that was never created, so
                            ' nothing is deleted.
                            If System.IO.File.Exists(sTempSourceFile) Then
                                System.IO.File.Delete(sTempSourceFile)

                            End If
7460:
                        Catch ex As Exception
7470:
                        End Try
' Reached in normal flow and from copy, encode and check failures, so the progress bar advances
' for every track that got past the extension check.
NextOne:
7500:
                        Try 'copy
7510:
                            ' Progress is CurrentCount / Count * 100 rounded by CInt. For track 3
                            ' of 8 that is 37.5, which rounds to 38. Once the bar reaches 100 it
                            ' is no longer changed.
                            If XPBar1.Value < 100 Then XPBar1.Value = CInt(CurrentCount / _CopyFileTracks.Count * 100)
7520:
                        Catch ex As Exception
7530:
                        End Try 'copy
7540:
                        If bProcessedOK Or Not bDoCopy Then

7550:

                            Try
7560:
7570:
                            Catch ex As Exception
7580:
                            End Try
7590:

                        End If
7600:
                        Application.DoEvents()
                    End If
                End If
7610:
                ' Filled for every track, including ones with an empty path or no extension.
                xBarLoop.Value = 100

7650:
                If _DebugMode Then DebugLog("Current Count: " & CurrentCount & "   strlen sTracks2: " & _CopyFileTracks.Count)

7660:
                Try
7670:
                    ' Forces a garbage collection after every tenth counted track: 10, 20, 30 and
                    ' so on.
                    If CurrentCount Mod 10 = 0 Then
7680:
                        System.GC.Collect()
7690:
                    End If
7700:
                Catch ex As Exception
7710:
                End Try

                Try
                    ' Removes this fixed temporary file after each track. When it is absent, Kill
                    ' throws and the error is ignored.
                    Kill(System.IO.Path.GetTempPath & "____j.tmp")
                Catch ex As Exception
                End Try
7720:
            Next

' Reached both when the loop finishes and when a cancel jumps here. The steps below run the same
' way in both cases.
cxl:
7810:
            XPBar1.Value = 100
7820:
            ' The error list is shown and the form grown to 400 pixels high only when at least one
            ' entry was added during the run.
            If lstErrors.Items.Count > 0 Then
7830:
                Me.Height = 400
                lstErrors.Visible = True
7840:
            End If
7850:
            lstErrors.Refresh()
7860:
            ' Shows the start time captured before the loop next to the current time.
            lblCurrentFile.Text = "Export finished @ " & iNow & " - " & "completed" & " @ " & GetTime()
7870:
            Me.Refresh()
7880:
            My.Forms.frmStart.Refresh()
7890:
            lblCopying.Text = "Stopping"
7900:
            cmdCancel.Text = "Close"
7910:
            DebugLog("-----------------------End of Export-----------------------")
7920:
            DebugLog("*******************************************")
7930:
            cmdCancel.Enabled = True
7940:
            ' Clears the export-in-progress flag and stops tmrTimer1, undoing the settings made at
            ' the start of the run.
            _bInCopyFunction = False
7950:
            tmrTimer1.Enabled = False
7960:
            xBarLoop.Value = 100
            Me.picAnimateBalls.Image = My.Resources.static_progress
            If _DebugMode Then DebugLog("tmrCopyFiles_Tick")
            If _DebugMode Then DebugLog("1")
            If _DebugMode Then DebugLog("tmrCopyFiles_Tick")

7970:
            If _DebugMode Then DebugLog("tmrCopyFiles_Tick After Loop Completed")
7980:


        Catch ex As Exception
8010:
            ' The log line joins the error text with Erl()'s value, and ReportCrash gets the
            ' caught exception. None of the finishing steps after cxl run on this path.
            DebugLog(Err.Description & " tmrCopyFiles_Tick" & Erl())

8020:
            ReportCrash(ex)
8030:
        End Try
    End Sub


End Class
