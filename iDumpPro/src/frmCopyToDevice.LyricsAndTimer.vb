' Sets a form-level flag from the audio component's lyrics result, and on each timer tick cycles a
' loop bar from 0 to 100 and back to 0, ignoring any exception.
Partial Public Class frmCopyToDevice
    Inherits System.Windows.Forms.Form

    'one time determine if lyrics are available

    'determine if lyrics are available
    Private Sub audioDjStudio1_SoundLyricsAvailable1(ByVal sender As Object, ByVal e As AudioDjStudio.SoundLyricsAvailableEventArgs) Handles audioDjStudio1.SoundLyricsAvailable
        ' Any other result clears the flag, so a later failure overrides an earlier success.
        If e.nResult = AudioDjStudio.enumErrorCodes.ERR_NOERROR Then
            booCdLyricsAvailable = True
        Else
            booCdLyricsAvailable = False
        End If
    End Sub

    Private Sub tmrTimer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTimer1.Tick
        Try
            ' At 100 the bar wraps to 0 instead of growing past it.
            If xbarLoop.Value < 100 Then
                xbarLoop.Value += 1
            Else
                xbarLoop.Value = 0
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
