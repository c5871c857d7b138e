Imports System.ComponentModel

Partial Public Class frmStart
    Inherits System.Windows.Forms.Form

#Region "The destination iPod"
    ''' <summary>
    ''' Choosing the destination iPod reads its songs and playlists on BackgroundWorker2; an iPod
    ''' chosen while another is read is read next.
    ''' </summary>
    Private Sub cboDestiDevices_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboDestiDevices.SelectedIndexChanged
        If cboDestiDevices.SelectedIndex < 0 Then Exit Sub
        _iPodDest = CType(cboDestiDevices.SelectedItem, clsCBODestiPods).iPod
        SetStatus("Reading " & _iPodDest.Name & "...")
        If Not BackgroundWorker2.IsBusy Then BackgroundWorker2.RunWorkerAsync(_iPodDest)
    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        SetTrackAspects(OlvDestTitle, OlvDestArtist, OlvDestAlbum, OlvColumn10, OlvColumn11)
        ShowReadiPod(e, BackgroundWorker2, _iPodDest, olvDestSongs, cboDestPlaylists)
    End Sub

    ''' <summary>
    ''' Shows the songs of the playlist chosen by name; a name the iPod lacks (the empty entry the
    ''' copy window adds) shows its first playlist, as the copy does.
    ''' </summary>
    Private Sub cboDestPlaylists_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboDestPlaylists.SelectedIndexChanged
        If _iPodDest Is Nothing OrElse cboDestPlaylists.SelectedIndex < 0 Then Exit Sub
        Dim pl As PodLib.Parsers.iTunesDB.Playlist = _iPodDest.Playlists.GetPlaylistByName(cboDestPlaylists.Text)
        olvDestSongs.DataSource = If(pl, _iPodDest.Playlists(0)).BindingTrackList
    End Sub
#End Region

#Region "Search the destination"
    Private Sub txtDestSearch_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtDestSearch.TextChanged
        FilterTracks(olvDestSongs, txtDestSearch.Text)
        butClearDestSearch.Enabled = txtDestSearch.Text <> ""
    End Sub

    Private Sub butClearDestSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butClearDestSearch.Click
        butClearDestSearch.Image = My.Resources.search_clear_pressedB
        txtDestSearch.Text = ""
    End Sub

    Private Sub butClearDestSearch_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles butClearDestSearch.MouseLeave
        butClearDestSearch.Image = My.Resources.search_clear_normalB
    End Sub
#End Region

End Class
