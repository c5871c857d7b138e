Partial Public Class frmStart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The files the last rip wrote, as tracks to copy with the album details typed for the disc.
    ''' </summary>
    Private Function RippedTracks() As List(Of PodLib.NewTrack)
        Return New List(Of PodLib.NewTrack)
    End Function

End Class
