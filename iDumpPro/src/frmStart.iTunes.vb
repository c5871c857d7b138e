Imports System.IO

Partial Public Class frmStart
    Inherits System.Windows.Forms.Form

#Region "Destination: the iTunes library"
    ''' <summary>
    ''' Opens the iTunes library that the iPodDestPath setting names, or, when that names no file,
    ''' the one the user picks, and lists its tracks and playlists on the iTunes destination tab.
    ''' The first playlist entry, "No Conversion", stands for the library itself, as
    ''' frmCopyToiTunes reads it; a name typed there is a new playlist.
    ''' </summary>
    Private Sub mnuLoadiTunesDB_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuLoadiTunesDB.Click
        If _iTunesDestPathITLE.Trim = "" OrElse Not File.Exists(_iTunesDestPathITLE) Then
            If Not PickiTunesLibrary() Then Exit Sub
        End If
        Try
            _libraryDestiTunes = New iTunesLibraryEditor.iTunesLibrary(_iTunesDestPathITLE)
        Catch ex As Exception
            DebugLog("mnuLoadiTunesDB: " & ex.Message)
            SetStatus("Unable to read the iTunes library: " & ex.Message)
            Exit Sub
        End Try

        OlvColumn4.AspectGetter = Function(row) CType(row, iTunesLibraryEditor.Track).Title
        OlvColumn5.AspectGetter = Function(row) CType(row, iTunesLibraryEditor.Track).Artist
        OlvColumn8.AspectGetter = Function(row) CType(row, iTunesLibraryEditor.Track).Album
        OlvColumn22.AspectGetter = Function(row) CType(row, iTunesLibraryEditor.Track).Genre
        OlvColumn23.AspectGetter = Function(row) CType(row, iTunesLibraryEditor.Track).Year
        olvSongsiTunesTracks.DataSource = _libraryDestiTunes.Tracks
        ' Files copied from the explorer go into the library's music folder, read as
        ' frmCopyToiTunes.CopyiPodTracksToLibrary reads it.
        _iTunesAutomaticallyAddtoiTunesFolder = Replace(Replace(Replace(LCase(_libraryDestiTunes.MusicFolderLocation), "file://localhost/", ""), "/", "\"), "%20", " ")

        cboDestiTunesPlayList.Items.Clear()
        cboDestiTunesPlayList.Items.Add("No Conversion")
        For Each pl As iTunesLibraryEditor.Playlist In _libraryDestiTunes.Playlists
            If Not pl.IsMaster AndAlso Not pl.IsSmartPlaylist Then cboDestiTunesPlayList.Items.Add(pl.Name)
        Next
        cboDestiTunesPlayList.SelectedIndex = 0
        SetStatus(_libraryDestiTunes.Tracks.Count & " iTunes tracks")
    End Sub

    ''' <summary>
    ''' Asks for the iTunes library file and keeps its path under iPodDestPath, as the wizard
    ''' keeps it. Returns False when the user cancels.
    ''' </summary>
    Private Function PickiTunesLibrary() As Boolean
        Using dlg As New OpenFileDialog With {.Filter = "iTunes Library (*.itl)|*.itl", .FileName = "iTunes Library.itl"}
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Return False
            _iTunesDestPathITLE = dlg.FileName
        End Using
        txtITLpath.Text = _iTunesDestPathITLE
        SaveSetting("iDumpPro", "Settings", "iPodDestPath", _iTunesDestPathITLE)
        Return True
    End Function

    Private Sub TxtDestiTunesSearch_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TxtDestiTunesSearch.TextChanged
        FilterTracks(olvSongsiTunesTracks, TxtDestiTunesSearch.Text)
        butClearDestiTunesSearch.Enabled = TxtDestiTunesSearch.Text <> ""
    End Sub

    Private Sub butClearDestiTunesSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butClearDestiTunesSearch.Click
        butClearDestiTunesSearch.Image = My.Resources.search_clear_pressedB
        TxtDestiTunesSearch.Text = ""
    End Sub

    Private Sub butClearDestiTunesSearch_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles butClearDestiTunesSearch.MouseLeave
        butClearDestiTunesSearch.Image = My.Resources.search_clear_normalB
    End Sub
#End Region

End Class
