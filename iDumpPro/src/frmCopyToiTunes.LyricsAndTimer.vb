' Keeps a flag saying whether the audio component found lyrics for the current track, and animates
' a looping progress bar on each timer tick.
Partial Public Class frmCopyToiTunes
    Inherits System.Windows.Forms.Form

#Region " AudioDjStudio "
    Private Sub audioDjStudio1_SoundLyricsAvailable1(ByVal sender As Object, ByVal e As AudioDjStudio.SoundLyricsAvailableEventArgs) Handles audioDjStudio1.SoundLyricsAvailable

        ' Any other result clears the flag, so a true left over from an earlier track does not
        ' persist.
        If e.nResult = AudioDjStudio.enumErrorCodes.ERR_NOERROR Then
            ' lyrics found for current track
            booCdLyricsAvailable = True
        Else
            booCdLyricsAvailable = False
        End If

    End Sub
#End Region 'AudioDjStudio

    Private Sub tmrTimer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTimer1.Tick
        ' Steps by one and wraps: a tick at 99 sets 100, and the next tick resets it to 0.
        If xBarLoop.Value < 100 Then
            xBarLoop.Value += 1
        Else
            xBarLoop.Value = 0
        End If
        System.Windows.Forms.Application.DoEvents()
    End Sub

End Class
