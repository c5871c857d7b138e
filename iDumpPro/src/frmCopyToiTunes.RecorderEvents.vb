' Handles events raised by the audio recorder component and turns them into form state and
' progress display. CD cover events load a medium or large picture into Picture1 and record its
' path in sPicPath, with booCdRequestAlbumInfo keeping it to one picture. The ripping, recording,
' export and wave-analysis progress events all drive the same XPBar0. Recording start and stop
' toggle bExportCompleted, and the CDDB and lyrics results set booCdRequestPictureFailed and
' booCdLyricsAvailable.
Imports AudioSoundRecorder
Imports iTunesExport.LibraryParser
Partial Public Class frmCopyToiTunes
    Inherits System.Windows.Forms.Form


    Private Sub audioSoundRecorder1_CdCoverPictureFileAvailableEx(ByVal sender As Object, ByVal e As AudioSoundRecorder.CdCoverPictureFileAvailableExEventArgs) Handles audioSoundRecorder1.CdCoverPictureFileAvailableEx
        ' Only medium or large covers are used; small cover events fall through and change
        ' nothing.
        If e.nSize = AudioSoundRecorder.enumCdCoverSizes.COVER_SIZE_MEDIUM Or e.nSize = AudioSoundRecorder.enumCdCoverSizes.COVER_SIZE_LARGE Then
            ' The flag is set once a path has been fetched, so the first medium or large cover
            ' wins and later cover events return here.
            If booCdRequestAlbumInfo Then Exit Sub
            Try
                sPicPath = audioSoundRecorder1.GetCdCoverPictureFile(e.nCdDriveIndex, e.nSize)
                booCdRequestAlbumInfo = True
                Picture1.Image = Nothing
                Picture1.Load(audioSoundRecorder1.GetCdCoverPictureFile(e.nCdDriveIndex, e.nSize))
            Catch ex As Exception
                ' On a failed fetch or load the path is cleared, but the flag may already be True
                ' and will block later covers.
                sPicPath = ""
            End Try
        End If
    End Sub

    Private Sub audioSoundRecorder1_CddbAlbumInfoAvailable(ByVal sender As Object, ByVal e As AudioSoundRecorder.CddbInfoEventArgs) Handles audioSoundRecorder1.CddbAlbumInfoAvailable
        ' A successful result does nothing here; only failure is recorded.
        If e.bSuccess Then

        Else
            booCdRequestPictureFailed = True
        End If

    End Sub

    Private Sub audioSoundRecorder1_CdRippingAutomationTotalPerc(ByVal sender As Object, ByVal e As AudioSoundRecorder.CdRippingAutomationTotalPercEventArgs) Handles audioSoundRecorder1.CdRippingAutomationTotalPerc
        XPBar0.Value = e.nPercentage

    End Sub

    Private Sub audioSoundRecorder1_CdRippingEncodePercentage(ByVal sender As Object, ByVal e As AudioSoundRecorder.CdRippingPercEventArgs) Handles audioSoundRecorder1.CdRippingEncodePercentage
        XPBar0.Value = e.nCdRippingPercentage
    End Sub

    Private Sub audioSoundRecorder1_RecordingPerc(ByVal sender As Object, ByVal e As AudioSoundRecorder.RecordingPercEventArgs) Handles audioSoundRecorder1.RecordingPerc

        ' Zero percentages are skipped, so the bar is not reset at the start of each recording.
        If e.nPercentage > 0 Then XPBar0.Value = e.nPercentage

    End Sub

    Private Sub audioSoundRecorder1_RecordingStarted(ByVal sender As Object, ByVal e As System.EventArgs) Handles audioSoundRecorder1.RecordingStarted
        ' The flag is False while recording runs and becomes True when the stopped event arrives.
        bExportCompleted = False

    End Sub

    Private Sub audioSoundRecorder1_RecordingStopped(ByVal sender As Object, ByVal e As RecordingStoppedEventArgs) Handles audioSoundRecorder1.RecordingStopped
        bExportCompleted = True

    End Sub


    Private Sub audioSoundRecorder1_SoundExportPerc(ByVal sender As Object, ByVal e As SoundExportPercEventArgs) Handles audioSoundRecorder1.SoundExportPerc

        XPBar0.Value = e.nPercentage


    End Sub

    Private Sub audioSoundRecorder1_WaveAnalysisPerc(ByVal sender As Object, ByVal e As AudioSoundRecorder.WaveAnalysisPercEventArgs) Handles audioSoundRecorder1.WaveAnalysisPerc

        XPBar0.Value = e.nPercentage

    End Sub

    ''' <summary>
    ''' This method has no Handles clause, so it runs only if attached with AddHandler.
    ''' </summary>
    Private Sub audioDjStudio1_SoundLyricsAvailable(ByVal sender As Object, ByVal e As AudioDjStudio.SoundLyricsAvailableEventArgs)

        If e.nResult = AudioDjStudio.enumErrorCodes.ERR_NOERROR Then
            booCdLyricsAvailable = True
        Else
            booCdLyricsAvailable = False
        End If


    End Sub

End Class
