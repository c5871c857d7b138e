Partial Public Class frmStart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The tracks of the last rip, each with the temporary file it is ripped into. The files carry
    ''' the "iDumpPro~" prefix, which CleanTemp removes and the copies' per-track cleanup of their
    ''' own "iDump~" files leaves for the tracks still to come.
    ''' </summary>
    Private mRipFiles As New List(Of KeyValuePair(Of clsRipCDItem, String))

    ''' <summary>
    ''' frmReadCD reads the drives and the disc when it loads, so it is opened afresh; it then
    ''' stays open off screen, answering the drive's events.
    ''' </summary>
    Private Sub cmdRipCDRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRipCDRefresh.Click, SearchDrivesForAudioCDToolStripMenuItem.Click
        If sender Is SearchDrivesForAudioCDToolStripMenuItem Then TabSrc.SelectedTab = TabSrcRipCD
        cboRipCDdrives.Items.Clear()
        frmReadCD.Close()
        frmReadCD.Show()
    End Sub

    ''' <summary>
    ''' Lists the disc of the drive the user chose and asks for its album information.
    ''' </summary>
    Private Sub cboRipCDdrives_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles cboRipCDdrives.SelectionChangeCommitted
        frmReadCD.FillTracksList()
        frmReadCD.audioSoundRecorder1RipCD.CddbRequestAlbumInfo(CShort(cboRipCDdrives.SelectedIndex), 0)
    End Sub

    Private Sub ToolStripMenuItem12_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem12.Click
        For Each item As Object In olvSrcRipCD.Objects
            olvSrcRipCD.CheckObject(item)
        Next
    End Sub

    Private Sub ToolStripMenuItem13_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem13.Click
        For Each item As Object In olvSrcRipCD.Objects
            olvSrcRipCD.UncheckObject(item)
        Next
    End Sub

    ''' <summary>
    ''' Rips the ticked tracks into temporary files; frmReadCD shows the progress and, once the rip
    ''' completes, hands the files to the copy for the destination. Copying and moving (the menu's
    ''' "Kopieren" and "Verschieben") are the same here, as a disc keeps its tracks.
    ''' </summary>
    Private Sub cmdSrcRipCDStart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSrcRipCDStart.Click, ToolStripMenuItem14.Click, ToolStripMenuItem15.Click
        mRipFiles.Clear()
        For Each item As clsRipCDItem In olvSrcRipCD.CheckedObjects
            mRipFiles.Add(New KeyValuePair(Of clsRipCDItem, String)(item, IO.Path.GetTempPath & "iDumpPro~" & Guid.NewGuid.ToString & ".mp3"))
        Next
        If mRipFiles.Count = 0 Then Exit Sub
        With frmReadCD.audioSoundRecorder1RipCD
            ' MP3, the format the copy encodes to, so that each file keeps a name that fits it.
            .EncodeFormatForCdRipping = AudioSoundRecorder.enumEncodingFormats.ENCODING_FORMAT_MP3
            .CdRippingAutomationStart(CShort(cboRipCDdrives.SelectedIndex), mRipFiles.Select(Function(r) CShort(r.Key.Index)).ToArray, mRipFiles.Select(Function(r) r.Value).ToArray)
        End With
    End Sub

    ''' <summary>
    ''' The files the last rip wrote, as tracks to copy with the album details typed for the disc.
    ''' </summary>
    Private Function RippedTracks() As List(Of PodLib.NewTrack)
        Dim sArtwork As String = CStr(picSrcRipCd.Tag)
        Return mRipFiles.Select(Function(r) New PodLib.NewTrack With {
            .FilePath = r.Value, .Title = r.Key.Title, .TrackNumber = CInt(r.Key.Index),
            .Artist = txtRipCDArtist.Text, .Album = txtRipCDAlbum.Text, .Genre = txtRipCDGenre.Text, .Year = CInt(Val(txtRipCDYear.Text)),
            .AlbumArtist = If(chkCompilationCD.Checked, "Various Artists", txtRipCDArtist.Text), .ArtworkFile = If(sArtwork = "", Nothing, sArtwork)}).ToList
    End Function

End Class
