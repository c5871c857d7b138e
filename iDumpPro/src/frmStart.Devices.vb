Imports System.ComponentModel
Imports BrightIdeasSoftware
Imports PodLib.Parsers.iTunesDB

Partial Public Class frmStart
    Inherits System.Windows.Forms.Form

    Private mMultiSelect As FrmMultiSelect

#Region "Find iPods"
    Private Sub mnuSearchForiPods_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSearchForiPods.Click, mnuSearch2.Click
        SearchForiPods()
    End Sub

    ''' <summary>
    ''' Runs the device search on BGfindDevices while FrmSearchDevices shows. The search window and
    ''' the splash close once the CloseSplash setting reads "True".
    ''' </summary>
    Private Sub SearchForiPods()
        If BGfindDevices.IsBusy Then Exit Sub
        _bInFindiPods = True
        SetStatus("Searching for iPods...")
        SaveSetting("iFUNBOX", "Preferences", "CloseSplash", "")
        Dim f As New FrmSearchDevices
        f.StartPosition = FormStartPosition.CenterParent
        f.Show(Me)
        BGfindDevices.RunWorkerAsync()
    End Sub

    Private Sub BGfindDevices_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BGfindDevices.DoWork
        e.Result = PodLib.IPod.GetConnectedIPods()
    End Sub

    Private Sub BGfindDevices_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BGfindDevices.RunWorkerCompleted
        SaveSetting("iFUNBOX", "Preferences", "CloseSplash", "True")
        _bInFindiPods = False
        Dim found As List(Of PodLib.IPod) = If(e.Error Is Nothing, CType(e.Result, List(Of PodLib.IPod)), New List(Of PodLib.IPod))
        ShowiPods(found)
        SetStatus(found.Count & " iPod(s) found")
        If found.Count = 0 AndAlso Not mnuIgnoreIPodsNotFoundErrorToolStripMenuItem.Checked Then
            _iPodRetry = False
            Dim f As New frmNoiPod
            f.StartPosition = FormStartPosition.CenterParent
            f.ShowDialog(Me)
            f.Dispose()
            If _iPodRetry Then SearchForiPods()
        End If
    End Sub

    ''' <summary>
    ''' Lists the iPods found as sources and as destinations, and keeps their folders in _iPodDriveLetters
    ''' so a later attach or detach can be told apart.
    ''' </summary>
    Private Sub ShowiPods(ByVal found As List(Of PodLib.IPod))
        _iPods.Clear()
        _iPodDests.Clear()
        _iPodsDestCBO.Clear()
        _iPodDriveLetters.Clear()
        cboiDevices.Items.Clear()
        cboDestiDevices.Items.Clear()
        For Each pod As PodLib.IPod In found
            _iPods.Add(pod)
            _iPodDests.Add(pod)
            _iPodDriveLetters.Add(pod.FileSystem.DriveLetter)
            cboiDevices.Items.Add(pod.Name)
            Dim item As New clsCBODestiPods With {.iPod = pod, .Name = pod.Name}
            _iPodsDestCBO.Add(item)
            cboDestiDevices.Items.Add(item)
        Next
        If cboiDevices.Items.Count > 0 Then cboiDevices.SelectedIndex = 0
    End Sub

    Private Sub mnuSearchForIPodsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSearchForIPodsToolStripMenuItem.Click, mnuIgnoreIPodsNotFoundErrorToolStripMenuItem.Click, mnuListenForIPodConnectDisconnect.Click, mnuActionArtworkFromSource.Click, mnuActionArtworkFromAmazon.Click
        Dim item As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        item.Checked = Not item.Checked
        SaveSettings()
    End Sub
#End Region

#Region "Attach and detach"
    ''' <summary>
    ''' The first tick finishes the start: the timers that wait for it start, and the device
    ''' search runs when its option says so. Later ticks, while listening is on, look for an iPod
    ''' that came or went.
    ''' </summary>
    Private Sub tmrListenForDevices_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrListenForDevices.Tick
        If Not bFinishedFirstiPodSearch Then
            bFinishedFirstiPodSearch = True
            tmrUpdateSelected.Enabled = True
            tmrCheckNewVersion.Enabled = True
            tmrCheckDataUsage.Enabled = True
            If _IPODScanOnStartUp Then
                SearchForiPods()
            Else
                SaveSetting("iFUNBOX", "Preferences", "CloseSplash", "True")
            End If
            Exit Sub
        End If
        If Not _ListenForiPodConnectDisconnect OrElse _bInFindiPods OrElse _bInCopyFunction Then Exit Sub

        Dim found As List(Of PodLib.IPod) = PodLib.IPod.GetConnectedIPods()
        If found.Select(Function(p) p.FileSystem.DriveLetter).SequenceEqual(_iPodDriveLetters) Then Exit Sub
        _gNotifyUserStatus = If(found.Count > _iPodDriveLetters.Count, "ATTACHED", "DETACHED")
        ShowiPods(found)
        tmrListenForDevices.Enabled = False
        Dim f As New frmAttachDetach
        f.StartPosition = FormStartPosition.CenterParent
        f.ShowDialog(Me)
        f.Dispose()
        tmrListenForDevices.Enabled = True
    End Sub
#End Region

#Region "The iPod's songs"
    ''' <summary>
    ''' Choosing an iPod reads its songs and playlists on BackgroundWorker1; an iPod chosen while
    ''' another is read is read next.
    ''' </summary>
    Private Sub cboiDevices_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboiDevices.SelectedIndexChanged
        If cboiDevices.SelectedIndex < 0 Then Exit Sub
        _iPod = _iPods(cboiDevices.SelectedIndex)
        SetStatus("Reading " & _iPod.Name & "...")
        If Not BackgroundWorker1.IsBusy Then BackgroundWorker1.RunWorkerAsync(_iPod)
    End Sub

    Private Sub ReadiPod_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork, BackgroundWorker2.DoWork
        Dim pod As PodLib.IPod = CType(e.Argument, PodLib.IPod)
        e.Result = New Object() {pod, pod.Playlists.ToList}
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        SetTrackAspects(olvTitle, olvArtist, olvAlbum, olvGenre, olvYear)
        If ShowReadiPod(e, BackgroundWorker1, _iPod, olvSongs, cboPlaylists) Then sBarSongs2.Text = _iPod.Tracks.Count & " songs"
    End Sub

    ''' <summary>
    ''' Shows what a worker read of an iPod: the list is enabled and the combo box lists the
    ''' playlists, the first chosen. When another iPod has been chosen meanwhile, that one is read
    ''' next instead. Returns whether the iPod was shown.
    ''' </summary>
    Private Function ShowReadiPod(ByVal e As RunWorkerCompletedEventArgs, ByVal worker As BackgroundWorker, ByVal chosen As PodLib.IPod, ByVal olv As ObjectListView, ByVal cboList As ComboBox) As Boolean
        If e.Error IsNot Nothing Then
            SetStatus("Unable to read the iPod: " & e.Error.Message)
            Return False
        End If
        Dim result() As Object = CType(e.Result, Object())
        If result(0) IsNot chosen Then
            If Not worker.IsBusy Then worker.RunWorkerAsync(chosen)
            Return False
        End If
        olv.Enabled = True
        cboList.Enabled = True
        cboList.Items.Clear()
        For Each pl As PodLib.Parsers.iTunesDB.Playlist In CType(result(1), List(Of PodLib.Parsers.iTunesDB.Playlist))
            cboList.Items.Add(pl.Name)
        Next
        If cboList.Items.Count > 0 Then cboList.SelectedIndex = 0
        SetStatus(chosen.Name & " ready")
        Return True
    End Function

    ''' <summary>
    ''' The columns show an iPod track's fields through their aspect getters.
    ''' </summary>
    Private Sub SetTrackAspects(ByVal title As OLVColumn, ByVal artist As OLVColumn, ByVal album As OLVColumn, ByVal genre As OLVColumn, ByVal year As OLVColumn)
        title.AspectGetter = Function(row) CType(row, Track).Title
        artist.AspectGetter = Function(row) CType(row, Track).Artist
        album.AspectGetter = Function(row) CType(row, Track).Album
        genre.AspectGetter = Function(row) CType(row, Track).Genre
        year.AspectGetter = Function(row) CType(row, Track).Year
    End Sub

    Private Sub cboPlaylists_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboPlaylists.SelectedIndexChanged
        If _iPod Is Nothing OrElse cboPlaylists.SelectedIndex < 0 Then Exit Sub
        olvSongs.DataSource = _iPod.Playlists(cboPlaylists.SelectedIndex).BindingTrackList
    End Sub
#End Region

#Region "Search"
    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtSearch.TextChanged
        FilterTracks(olvSongs, txtSearch.Text)
        ButClearSearch.Enabled = txtSearch.Text <> ""
    End Sub

    Private Sub ButClearSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButClearSearch.Click
        ButClearSearch.Image = My.Resources.search_clear_pressedB
        txtSearch.Text = ""
    End Sub

    Private Sub ButClearSearch_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles ButClearSearch.MouseLeave
        ButClearSearch.Image = My.Resources.search_clear_normalB
    End Sub

    ''' <summary>
    ''' Shows only the tracks whose title, artist or album holds the text, in any case; an empty
    ''' text shows them all. A track without a Title property gives its text through rowText.
    ''' </summary>
    Private Sub FilterTracks(ByVal olv As ObjectListView, ByVal sText As String, Optional ByVal rowText As Func(Of Object, String) = Nothing)
        If rowText Is Nothing Then rowText = Function(row) row.Title & " " & row.Artist & " " & row.Album
        olv.UseFiltering = True
        If sText.Trim = "" Then
            olv.ModelFilter = Nothing
        Else
            olv.ModelFilter = New ModelFilter(Function(row) rowText(row).IndexOf(sText.Trim, StringComparison.OrdinalIgnoreCase) >= 0)
        End If
    End Sub
#End Region

#Region "Select songs"
    Private Sub mnuSelect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSelect.Click
        SetChecked(olvSongs.SelectedObjects, True)
    End Sub

    Private Sub mnuDeselect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDeselect.Click
        SetChecked(olvSongs.SelectedObjects, False)
    End Sub

    Private Sub mnuSelectAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSelectAll.Click
        SetChecked(olvSongs.Objects.Cast(Of Object).ToList, True)
    End Sub

    Private Sub mnuDeselectAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDeselectAll.Click
        SetChecked(olvSongs.Objects.Cast(Of Object).ToList, False)
    End Sub

    Private Sub mnuPopupSelect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPopupSelect.Click
        mnuPopupSelect.ShowDropDown()
    End Sub

    ''' <summary>
    ''' The menu offers what fits the list: Select and Deselect need selected songs, the others any.
    ''' </summary>
    Private Sub mnuPopUp_Opening(ByVal sender As Object, ByVal e As CancelEventArgs) Handles mnuPopUp.Opening
        Dim bAny As Boolean = olvSongs.GetItemCount > 0
        mnuSelectAll.Enabled = bAny
        mnuDeselectAll.Enabled = bAny
        mnuSelect.Enabled = olvSongs.SelectedObjects.Count > 0
        mnuDeselect.Enabled = mnuSelect.Enabled
    End Sub

    ''' <summary>
    ''' Ticks or unticks the songs. Many at once run on backgroundWorkerMultiSelect while
    ''' FrmMultiSelect shows progress and can cancel.
    ''' </summary>
    Private Sub SetChecked(ByVal models As IList, ByVal bCheck As Boolean)
        If models.Count <= 100 Then
            For Each m As Object In models
                CheckModel(m, bCheck)
            Next
            Exit Sub
        End If
        If backgroundWorkerMultiSelect.IsBusy Then Exit Sub
        _SelectTotal = models.Count
        _BooCancelMultiSelect = False
        mMultiSelect = New FrmMultiSelect
        mMultiSelect.StartPosition = FormStartPosition.CenterParent
        mMultiSelect.Show(Me)
        backgroundWorkerMultiSelect.RunWorkerAsync(New Object() {models, bCheck})
    End Sub

    Private Sub CheckModel(ByVal m As Object, ByVal bCheck As Boolean)
        If bCheck Then olvSongs.CheckObject(m) Else olvSongs.UncheckObject(m)
    End Sub

    Private Sub backgroundWorkerMultiSelect_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles backgroundWorkerMultiSelect.DoWork
        Dim args() As Object = CType(e.Argument, Object())
        For Each m As Object In CType(args(0), IList)
            If _BooCancelMultiSelect Then Exit For
            Me.Invoke(Sub() CheckModel(m, CBool(args(1))))
        Next
    End Sub

    Private Sub backgroundWorkerMultiSelect_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles backgroundWorkerMultiSelect.RunWorkerCompleted
        mMultiSelect.DoClose = True
    End Sub

    Private Sub tmrUpdateSelected_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrUpdateSelected.Tick
        sBarSelected2.Text = olvSongs.CheckedObjects.Count & " selected"
    End Sub

    ''' <summary>
    ''' Shows a status text that tmrResetStatusBar clears after its interval.
    ''' </summary>
    Private Sub SetStatus(ByVal sText As String)
        sBarStatus2.Text = sText
        tmrResetStatusBar.Enabled = False
        tmrResetStatusBar.Enabled = True
    End Sub

    Private Sub tmrResetStatusBar_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrResetStatusBar.Tick
        tmrResetStatusBar.Enabled = False
        sBarStatus2.Text = ""
    End Sub
#End Region

End Class
