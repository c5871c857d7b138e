' Event handlers for the audio recorder component that keep the form's state in step with it.
' Every progress event writes its percentage into the one bar XPBar0. The recording start and stop
' events toggle bExportCompleted. Cover and album events set the booCd flags and the cover path.
' audioDjStudio1_SoundLyricsAvailable has no Handles clause, so it runs only if it is attached
' with AddHandler.
Partial Public Class frmCopyToDevice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes only medium or large covers. The first one loaded sets booCdRequestAlbumInfo, and
    ''' later covers are then ignored. Picture1 is cleared before Load so the picture box lets go of
    ''' the previous image file. If either call throws, sPicPath is reset to an empty string.
    ''' </summary>
    Private Sub audioSoundRecorder1_CdCoverPictureFileAvailableEx(ByVal sender As Object, ByVal e As AudioSoundRecorder.CdCoverPictureFileAvailableExEventArgs) Handles audioSoundRecorder1.CdCoverPictureFileAvailableEx

        ' Declared here because the Catch clause below reuses this variable instead of declaring
        ' its own.
        Dim _err As Exception

1310:   If e.nSize = AudioSoundRecorder.enumCdCoverSizes.COVER_SIZE_MEDIUM Or e.nSize = AudioSoundRecorder.enumCdCoverSizes.COVER_SIZE_LARGE Then
1320:       If booCdRequestAlbumInfo Then Return
1330:       Try
1340:           sPicPath = audioSoundRecorder1.GetCdCoverPictureFile(e.nCdDriveIndex, e.nSize)
1350:           booCdRequestAlbumInfo = True
1360:           'Avoiding the file stream lock by the picturebox (Unhandled)
1370:           Picture1.Image = Nothing
1380:           Picture1.Load(audioSoundRecorder1.GetCdCoverPictureFile(e.nCdDriveIndex, e.nSize))
1390:
1400:       Catch _err
1410:           sPicPath = ""
1420:       End Try
1430:   End If

    End Sub

    Private Sub audioSoundRecorder1_CddbAlbumInfoAvailable(ByVal sender As Object, ByVal e As AudioSoundRecorder.CddbInfoEventArgs) Handles audioSoundRecorder1.CddbAlbumInfoAvailable
        ' Only failure is acted on; a successful lookup changes nothing here.
        If e.bSuccess Then
        Else
            ' Album Infos request failed for some reason... May request for cd picture yet
            booCdRequestPictureFailed = True
        End If
    End Sub

    Private Sub audioSoundRecorder1_CdRippingAutomationTotalPerc(ByVal sender As Object, ByVal e As AudioSoundRecorder.CdRippingAutomationTotalPercEventArgs) Handles audioSoundRecorder1.CdRippingAutomationTotalPerc
        ' The same bar serves ripping, export and analysis, so whichever event fires last sets its
        ' value.
        XPBar0.Value = e.nPercentage
    End Sub

    Private Sub audioSoundRecorder1_CdRippingEncodePercentage(ByVal sender As Object, ByVal e As AudioSoundRecorder.CdRippingPercEventArgs) Handles audioSoundRecorder1.CdRippingEncodePercentage
        XPBar0.Value = e.nCdRippingPercentage
    End Sub

    Private Sub audioSoundRecorder1_RecordingPerc(ByVal sender As Object, ByVal e As AudioSoundRecorder.RecordingPercEventArgs) Handles audioSoundRecorder1.RecordingPerc
        ' Skips zero reports, so the bar is not pulled back to empty.
        If e.nPercentage > 0 Then XPBar0.Value = e.nPercentage

    End Sub

    Private Sub audioSoundRecorder1_RecordingStarted(ByVal sender As Object, ByVal e As System.EventArgs) Handles audioSoundRecorder1.RecordingStarted
        ' Stays False from the start of a recording until the stopped event below sets it again.
        bExportCompleted = False
    End Sub

    Private Sub audioSoundRecorder1_RecordingStopped(ByVal sender As Object, ByVal e As AudioSoundRecorder.RecordingStoppedEventArgs) Handles audioSoundRecorder1.RecordingStopped
        bExportCompleted = True
    End Sub

    Private Sub audioSoundRecorder1_SoundExportPerc(ByVal sender As Object, ByVal e As AudioSoundRecorder.SoundExportPercEventArgs) Handles audioSoundRecorder1.SoundExportPerc
        XPBar0.Value = e.nPercentage

    End Sub

    Private Sub audioSoundRecorder1_WaveAnalysisPerc(ByVal sender As Object, ByVal e As AudioSoundRecorder.WaveAnalysisPercEventArgs) Handles audioSoundRecorder1.WaveAnalysisPerc
        XPBar0.Value = e.nPercentage

    End Sub

    Private Sub audioDjStudio1_SoundLyricsAvailable(ByVal sender As Object, ByVal e As AudioDjStudio.SoundLyricsAvailableEventArgs)
        ' Any error code other than ERR_NOERROR clears the flag, so a failed lookup overwrites an
        ' earlier success.
        If e.nResult = AudioDjStudio.enumErrorCodes.ERR_NOERROR Then
            booCdLyricsAvailable = True
        Else
            booCdLyricsAvailable = False
        End If
    End Sub

End Class
