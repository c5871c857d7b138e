' Support code for the copy-progress form: it builds a numbered table of message texts, handles
' the Cancel/Close button, prepares the form on load and turns progress events into bar positions.
' On load the sound and recording components are initialised. The FileCopyProgress events of the
' source and destination devices are wired to SourceFileCopyProgress and DestFileCopyProgress, and
' one of two start timers is enabled to begin the work. While copying, those handlers move XPBar0
' and XPBar1, and the Cancel button sets userStop for the running work to read. Every text lookup
' here goes through es, which returns its key unchanged as a string.
Option Explicit On
Imports PodLib.IPodDevice
Imports Microsoft.Win32
Imports iTunesExport.LibraryParser
Imports System.Threading

Partial Public Class frmCopyToDevice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The error text for a key of the list below; the key itself is the text.
    ''' </summary>
    Private Function es(ByVal key As Object) As String
        ' CStr turns a numeric key into its digits, so es(4194) returns "4194", and string keys
        ' come back as they are.
        Return CStr(key)
    End Function

    ''' <summary>
    ''' Fills sLastError with message texts at fixed indexes, so sLastError must already have room
    ''' for index 100. Indices 91 to 97 are not assigned here and keep whatever they held before the
    ''' call.
    ''' </summary>
    Sub MakeErrorList()
        sLastError(0) = es("OperationCanceled")
        sLastError(1) = es("UnableToFindCDROM")
        sLastError(2) = es("ConversionFailed")
        sLastError(3) = es("FailedToWriteOutput")
        sLastError(4) = es("FailedToFindFileInWaveFolder")
        sLastError(5) = es("OperationTimedOut")
        sLastError(6) = es("FileCopyError")
        sLastError(7) = es("FileAlreadyExists")
        sLastError(8) = es("FailedToWriteM3UFile")
        sLastError(9) = es(4194)
        sLastError(10) = es("FailedToPerformACopy")
        sLastError(11) = es("OperationSuccessful")
        sLastError(12) = es("FileCopyIgnoredAlreadyExists")
        sLastError(13) = es("DestinationFolderMissing")
        sLastError(14) = es("BrowseForDestinationFolderAborted")
        sLastError(15) = es("FailedToConvertFile")
        sLastError(16) = es("FailedToApplyTags")
        sLastError(17) = es("FileNotFound")
        sLastError(18) = es("FileCorrupted")
        sLastError(19) = es("DestinationFolderDoesNotExist")
        sLastError(20) = es("FailedToEjectCDROM")
        sLastError(21) = es("ClickOnPathToSelectADifferentFolder")
        sLastError(22) = es("ClickOnPathToExtractAudioSelectDifferentFolder")
        sLastError(23) = es("TryingToCopyThisFileUsingFFMpeg")
        sLastError(24) = es("FailedToEjectDevicePleaseEjectFromExplorer")
        sLastError(25) = es("UnableToFindLocalCAtalogue")
        sLastError(26) = es("UnableToFindCatalogueInExtractedTracks")
        sLastError(27) = es("CopyAlreadyInProgress")
        sLastError(28) = es("FailedToResizeArtwork")
        sLastError(29) = es("FailedToFindiTunesIniPleaseOpeniTunesFirst")
        sLastError(30) = es("FailedToFindFileInLocalSourceFolder")
        sLastError(31) = es("FailedToCopysing7EButCopiedOldFile")
        sLastError(32) = es("FileLengthError")
        sLastError(33) = es("FailedToFindSetupIni")
        sLastError(34) = es("FailedToReadSetupIni")
        sLastError(35) = es("FailedToWriteSetupIni")
        sLastError(36) = es("CDDBFailed")
        sLastError(37) = es("FailedToRetrieveFileIDFromMSDB")
        sLastError(38) = es("FailedToFindCoverArt")
        sLastError(39) = es("AttemptingToRetrieveCDDBArtWork")
        sLastError(40) = es("FailedToFindFileAttempingToRetrieveFromCDDB")
        sLastError(41) = es("FailedToFindFile")
        sLastError(42) = es("FailedToMatchFileIDWithMSDB")
        sLastError(43) = es("FailedToCopyFileButCopiedOldFile")
        sLastError(44) = es("FailedToConvertFileToULTimate")
        sLastError(45) = es("PressAndHoldTheCancelKeyToStopTheProcess")
        sLastError(46) = es(10092)
        sLastError(47) = es(10302)
        sLastError(48) = es(10456)
        sLastError(49) = es("FailedToCopyAudible2FileSoCreatedASimpleM4B")
        sLastError(50) = es("SourceAndDestinationMatchNoConversionNecessary")
        sLastError(51) = es("FailedToParseCdb")
        sLastError(52) = es("FailedToFindArtWork")
        sLastError(53) = es("FailedToRetrieveArtwork")
        sLastError(54) = es("FailedToRetrieveImageFromInternet")
        sLastError(55) = es("PictureTooLargePleaseSelectAnImageSmallerThan100KB")
        sLastError(56) = es("FailedToApplyArtworkToMp3Tags")
        sLastError(57) = es("FileAlreadyInUseInAnotherProcess")
        sLastError(58) = es("FileCopySkipped")
        sLastError(59) = es("FailedToConvertVideoFiles")
        sLastError(60) = es("FileCharacterLengthTooLong")
        sLastError(61) = es("NeedToUpgradeiDump")
        sLastError(62) = es("TaskLimitReached")
        sLastError(63) = es("FailedToConvert")
        sLastError(64) = es("FileDamagedTryAgain")
        sLastError(65) = es("FileFormat")
        sLastError(66) = es("FailedToExpandiTunesCache")
        sLastError(67) = es("ConvertingVideoFiles")
        sLastError(68) = es("ConvertTracks")
        sLastError(69) = es("ConvertingTracks")
        sLastError(70) = es("FailedToWriteOutputFile")
        sLastError(71) = es("ErrorDuringCopy")
        sLastError(72) = es("FailedToEncode")
        sLastError(73) = es(14028)
        sLastError(74) = es("FailedToLocateDVDWriter")
        sLastError(75) = es("FailedToFindMKisofs")
        sLastError(76) = es("FailedToFindMKisofs")

        sLastError(77) = es("FailedToOpenConnection")
        sLastError(78) = es("UnknownServer")
        sLastError(79) = es("ConnectionRefused")
        sLastError(80) = es("ConnectionHasTimedOut")
        sLastError(81) = es("FailedToSendCommand")
        sLastError(82) = es("FailedToSendData")
        sLastError(83) = es("ServerDidNotAcknowledgeDataCommand")
        sLastError(84) = es("ServerProvideUsernameCRC")
        sLastError(85) = es("ServerDidNotAcknowledgeUsernameCRC")
        sLastError(86) = es("ServerNotProvideUsernameCRC")
        sLastError(87) = es("RawResponseFromServer")
        sLastError(88) = es("InvalidResponseFromServer")
        sLastError(89) = es("ReceivedUnknownResponseCode")
        sLastError(90) = es("FailedToSendData")
        sLastError(98) = es("InvalidChecksumFileFormatLoadedChecksum")
        sLastError(99) = es("FailedToSave")
        sLastError(100) = es("IdumpProHasFailedMustClose")
    End Sub


#Region " Stop Button"
    ''' <summary>
    ''' While the caption is still "Cancel", as set on load, the click only raises userStop and
    ''' disables the button so it can't be pressed again, leaving the running work to notice the
    ''' flag. Any other caption makes the click close the form instead.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
940:    On Error GoTo errorHandler
950:    lblCurrentFile.Text = ""

960:    If cmdCancel.Text = es("Cancel") Then
970:        cmdCancel.Enabled = False
980:        cmdCancel.Enabled = False
990:        userStop = True
        Else
1010:       Me.Close()
        End If
1030:   Exit Sub
' Logs the error text, the es(16962) text and Erl, which is the numeric label of the last labelled
' line that ran. Resume Next then continues with the statement after the one that failed, so the
' rest of the handler still runs.
errorHandler:
1040:   ModMain.DebugLog(Err.Description & es(16962) & Erl())
1050:   Resume Next
    End Sub
#End Region

#Region "Copy Functions"
    ''' <summary>
    ''' es("Temp") yields the name Temp, so this returns that environment variable's value, or
    ''' Nothing when the variable is not set.
    ''' </summary>
    Function GetTempDirectory() As String
        GetTempDirectory = Environment.GetEnvironmentVariable(es("Temp"))
    End Function
    ''' <summary>
    ''' The start timers are only enabled at the end of this handler, so event wiring and labels are
    ''' in place before either timer can fire. An exception outside the inner Try is logged with its
    ''' label number, and the rest of the setup, including enabling a start timer, is skipped.
    ''' </summary>
    Private Sub frmCopyToDevice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Height = 212
1070:   Try
1080:       System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
1090:       audioDjStudio1.InitSoundSystem(1, 0, 0, 0, 0, -1)

1100:       audioSoundRecorder1.InitRecordingSystem()
1110:       lstErrors.Items.Clear()
1120:       Me.Text = es("CopyProgress")
1130:       lblCopying.Text = es("CalculatingTotalTimeRemaining")

1140:       Me.cmdCancel.Text = es("Cancel")

1150:       frmStart.txtOutPutFormat.Text = frmStart.txtOutPutFormat.Text.ToUpper
            ' If either device object or its FileSystem is missing, the exception is swallowed and
            ' the start timer below is still enabled. A failure on the first line also leaves
            ' DestFileCopyProgress unattached.
            Try

1160:           AddHandler _iPod.FileSystem.FileCopyProgress, AddressOf SourceFileCopyProgress
1170:           AddHandler _iPodDest.FileSystem.FileCopyProgress, AddressOf DestFileCopyProgress
            Catch ex As Exception

            End Try
            ' Exactly one of the two start timers is enabled, chosen by whether _CopyFileTracks holds
            ' any tracks.
            If _CopyFileTracks.Count > 0 Then
                tmrStartCopyFromExplorer.Enabled = True
            Else
                tmrStart.Enabled = True
            End If
1180:       Exit Sub
        Catch ex As Exception
1190:       ModMain.DebugLog(Err.Description & es(25592) & Erl())
        End Try
    End Sub

    Private Sub SourceFileCopyProgress(ByVal fileLength As Long, ByVal bytesTransferred As Long)
        ' A zero fileLength (an empty file) leaves the bar as it is. bytesTransferred must be no
        ' larger than fileLength, so the result stays within the bar's range. For example, 1,000
        ' of 3,000 bytes gives 33.33, which rounds to 33.
        If fileLength > 0 Then XPBar0.Value = CInt((bytesTransferred / fileLength) * 100)

        ' Processes waiting window messages on this thread so the form can repaint the bar and
        ' respond to input before control returns to the copy code that raised the event.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Attached on load to the destination device's FileCopyProgress event, matching how
    ''' SourceFileCopyProgress serves the source device.
    ''' </summary>
    Private Sub DestFileCopyProgress(ByVal fileLength As Long, ByVal bytesTransferred As Long)
        ' Same calculation as SourceFileCopyProgress, but it drives XPBar1 for the destination device.
        If fileLength > 0 Then XPBar1.Value = CInt((bytesTransferred / fileLength) * 100)

        Application.DoEvents()
    End Sub


    ''' <summary>
    ''' Audio extraction from video reports through XPBar0, the same bar used for source-copy
    ''' progress, so both share one display. The percentage is assigned as given, so it must lie
    ''' within the bar's range.
    ''' </summary>
    Private Sub audioSoundRecorder1_AudioExtractFromVideoPerc(ByVal sender As Object, ByVal e As AudioSoundRecorder.AudioExtractFromVideoPercEventArgs) Handles audioSoundRecorder1.AudioExtractFromVideoPerc
        XPBar0.Value = e.nPercentage
    End Sub

#End Region

End Class
