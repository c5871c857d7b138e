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

    Private Sub BackgroundWorker2_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        Dim pod As PodLib.IPod = CType(e.Argument, PodLib.IPod)
        e.Result = New Object() {pod, pod.Playlists.ToList}
    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            SetStatus("Unable to read the iPod: " & e.Error.Message)
            Exit Sub
        End If
        Dim result() As Object = CType(e.Result, Object())
        If result(0) IsNot _iPodDest Then
            If Not BackgroundWorker2.IsBusy Then BackgroundWorker2.RunWorkerAsync(_iPodDest)
            Exit Sub
        End If
        SetTrackAspects(OlvDestTitle, OlvDestArtist, OlvDestAlbum, OlvColumn10, OlvColumn11)
        olvDestSongs.Enabled = True
        cboDestPlaylists.Items.Clear()
        For Each pl As PodLib.Parsers.iTunesDB.Playlist In CType(result(1), List(Of PodLib.Parsers.iTunesDB.Playlist))
            cboDestPlaylists.Items.Add(pl.Name)
        Next
        If cboDestPlaylists.Items.Count > 0 Then cboDestPlaylists.SelectedIndex = 0
        SetStatus(_iPodDest.Name & " ready")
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
