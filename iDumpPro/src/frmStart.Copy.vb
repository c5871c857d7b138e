Imports System.IO

Partial Public Class frmStart
    Inherits System.Windows.Forms.Form

#Region "Source and destination"
    ''' <summary>
    ''' TabSrcSelected holds one of four strings that tmrButtons_Tick, cmdCopy_Click and
    ''' StartCopyFromSource match on; a page not listed here leaves the previous value in place.
    ''' </summary>
    Private Sub TabSrc_Selected(ByVal sender As Object, ByVal e As TabControlEventArgs) Handles TabSrc.Selected
        If e.TabPage Is TabSrcDevice Then
            TabSrcSelected = "iPod"
        ElseIf e.TabPage Is TabSrciTunes Then
            TabSrcSelected = "iTunes"
        ElseIf e.TabPage Is TabSrcExplorer Then
            TabSrcSelected = "Explorer"
        ElseIf e.TabPage Is TabSrcRipCD Then
            TabSrcSelected = "RipCD"
        End If
    End Sub

    ''' <summary>
    ''' StartCopyFromSource opens FrmCopy for "PC" and for any other value, including a destination
    ''' that was never set.
    ''' </summary>
    Private Sub TabDest_Selected(ByVal sender As Object, ByVal e As TabControlEventArgs) Handles TabDest.Selected
        If e.TabPage Is TabDestPC Then
            TabDestSelected = "PC"
        ElseIf e.TabPage Is TabDestiTunes Then
            TabDestSelected = "iTunes"
        ElseIf e.TabPage Is TabDestDevice Then
            TabDestSelected = "Device"
        End If
    End Sub

    ''' <summary>
    ''' The copy controls are enabled only while there is something ticked on the source tab and
    ''' the destination tab has somewhere to copy it to, and no copy is running.
    ''' </summary>
    Private Sub tmrButtons_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrButtons.Tick
        Dim bSource As Boolean
        ' If TabSrcSelected matches no case, bSource stays False and copying stays disabled.
        Select Case TabSrcSelected
            ' AndAlso stops before olvSongs is queried when no source iPod is connected.
            Case "iPod" : bSource = _iPod IsNot Nothing AndAlso olvSongs.CheckedObjects.Count > 0
            Case "iTunes" : bSource = olvSrciTunes.CheckedObjects.Count > 0
            Case "Explorer" : bSource = shellSrcExplorerFiles.CheckedItems.Count > 0
            Case "RipCD" : bSource = olvSrcRipCD.CheckedObjects.Count > 0
        End Select
        Dim bDest As Boolean
        Select Case TabDestSelected
            ' Only text in the path box is required here; whether that folder exists is not
            ' checked.
            Case "PC" : bDest = txtBrowsePath.Text.Trim <> ""
            Case "iTunes" : bDest = _libraryDestiTunes IsNot Nothing
            Case "Device" : bDest = _iPodDest IsNot Nothing
        End Select
        ' For example, with two songs ticked on the iTunes tab and the Device tab chosen but no
        ' iPod picked, bSource is True and bDest is False, so all five controls are disabled. They
        ' are also disabled while _bInCopyFunction is set.
        Dim bEnable As Boolean = bSource AndAlso bDest AndAlso Not _bInCopyFunction
        cmdCopy.Enabled = bEnable
        mnuCopy2.Enabled = bEnable
        mnuStartCopy.Enabled = bEnable
        cmdSrcStartiTunesCopy.Enabled = bEnable
        cmdSrcExplorerStart.Enabled = bEnable
    End Sub
#End Region

#Region "Copy"
    Private Sub cmdCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCopy.Click, mnuStartCopy.Click, mnuCopy2.Click
        Select Case TabSrcSelected
            ' A CD source goes through the rip button's handler instead of being collected here.
            Case "RipCD" : cmdSrcRipCDStart.PerformClick()
            Case Else : StartCopyFromSource(False)
        End Select
    End Sub

    ''' <summary>
    ''' Collects what is ticked on the source tab (or, after a rip, the ripped files) and opens the
    ''' copy window for the destination tab.
    ''' </summary>
    Public Sub StartCopyFromSource(ByVal bRipped As Boolean)
        ' Both lists are cleared on each call, so tracks from an earlier copy never carry over.
        ' iPod tracks go to _CopyTracks and file-based tracks to _CopyFileTracks.
        _CopyTracks.Clear()
        _CopyFileTracks.Clear()
        ' When bRipped is set, the source tab is ignored and only the ripped files are copied.
        If bRipped Then
            _CopyFileTracks.AddRange(RippedTracks())
        Else
            ' "RipCD" has no case here, so a call with bRipped False on that tab collects nothing
            ' and exits at the check below.
            Select Case TabSrcSelected
                Case "iPod"
                    _CopyTracks.AddRange(olvSongs.CheckedObjects.Cast(Of PodLib.Parsers.iTunesDB.Track))
                Case "iTunes"
                    For Each t As iTunesExport.Parser.Track In olvSrciTunes.CheckedObjects
                        _CopyFileTracks.Add(MakeNewTrack(t.FilePath))
                    Next
                Case "Explorer"
                    For Each item As ListViewItem In shellSrcExplorerFiles.CheckedItems
                        ' The full path is the folder shown in the list joined with the item's
                        ' text.
                        _CopyFileTracks.Add(MakeNewTrack(Path.Combine(shellSrcExplorerFiles.Path, item.Text)))
                    Next
            End Select
        End If
        ' If nothing was collected, no dialog opens.
        If _CopyTracks.Count = 0 AndAlso _CopyFileTracks.Count = 0 Then Exit Sub

        Dim f As Form
        Select Case TabDestSelected
            Case "iTunes" : f = New frmCopyToiTunes
            Case "Device" : f = New frmCopyToDevice
            Case Else : f = New FrmCopy
        End Select
        ' ShowDialog is modal, so this returns only after the copy window closes; Dispose follows
        ' because a dialog shown this way is not disposed when it closes.
        f.StartPosition = FormStartPosition.CenterParent
        f.ShowDialog(Me)
        f.Dispose()
    End Sub

    ''' <summary>
    ''' A file to copy, with the tags it carries.
    ''' </summary>
    Private Function MakeNewTrack(ByVal sFile As String) As PodLib.NewTrack
        ' The defaults survive a TagLib failure. For "C:\Music\Song 01.mp3" the title becomes
        ' "Song 01", and if the file cannot be read, the Catch logs the error and the track keeps
        ' only its path, this title and the video flag.
        Dim t As New PodLib.NewTrack With {.FilePath = sFile, .Title = Path.GetFileNameWithoutExtension(sFile), .IsVideo = isFileVideo(sFile)}
        Try
            Using tf As TagLib.File = TagLib.File.Create(sFile)
                If Not String.IsNullOrEmpty(tf.Tag.Title) Then t.Title = tf.Tag.Title
                t.Artist = tf.Tag.FirstPerformer
                t.AlbumArtist = tf.Tag.FirstAlbumArtist
                t.Album = tf.Tag.Album
                t.Genre = tf.Tag.FirstGenre
                t.Composer = tf.Tag.FirstComposer
                t.Comments = tf.Tag.Comment
                ' The tag numbers are unsigned, and CInt throws on a value above Integer.MaxValue;
                ' the Catch then leaves this field and every later one unset.
                t.Year = CInt(tf.Tag.Year)
                t.TrackNumber = CInt(tf.Tag.Track)
                t.AlbumTrackCount = CInt(tf.Tag.TrackCount)
                t.DiscNumber = CInt(tf.Tag.Disc)
                t.TotalDiscCount = CInt(tf.Tag.DiscCount)
                t.Bitrate = tf.Properties.AudioBitrate
                ' Duration is stored in milliseconds, so 3 min 25.5 s gives 205500.
                t.Length = CInt(tf.Properties.Duration.TotalMilliseconds)
            End Using
        Catch ex As Exception
            DebugLog("MakeNewTrack: " & sFile & " " & ex.Message)
        End Try
        Return t
    End Function
#End Region

#Region "Destination: a folder on the PC"
    Private Sub shellListView1DestPC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles shellListView1DestPC.Click
        Dim sPath As String = shellListView1DestPC.Path
        ' A selected folder in the list takes priority over the list's current folder; a selected
        ' file is ignored and the current folder is used.
        If shellListView1DestPC.SelectedItems.Count > 0 Then
            Dim sItem As String = Path.Combine(sPath, shellListView1DestPC.SelectedItems(0).Text)
            If Directory.Exists(sItem) Then sPath = sItem
        End If
        If Directory.Exists(sPath) Then SetOutputFolder(sPath)
    End Sub

    ''' <summary>
    ''' The folder the user chooses in the tree above the (collapsed) folder list is the
    ''' destination too.
    ''' </summary>
    Private Sub shellTreeView1DestPC_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles shellTreeView1DestPC.AfterSelect
        ' An Action of Unknown means code changed the selection, so only a user's choice replaces
        ' the destination.
        If e.Action <> TreeViewAction.Unknown AndAlso Directory.Exists(shellTreeView1DestPC.SelectedPath) Then SetOutputFolder(shellTreeView1DestPC.SelectedPath)
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowse.Click
        ' The dialog opens on the current destination path.
        folderBrowserDialog1 = New FolderBrowserDialog With {.SelectedPath = txtBrowsePath.Text, .ShowNewFolderButton = True}
        If folderBrowserDialog1.ShowDialog(Me) = DialogResult.OK Then SetOutputFolder(folderBrowserDialog1.SelectedPath)
    End Sub

    Private Sub cmdDefault_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDefault.Click
        SetOutputFolder(DefaultOutputFolder())
    End Sub

    ''' <summary>
    ''' Makes a new folder inside the chosen one and chooses it.
    ''' </summary>
    Private Sub butPCNewFolder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butPCNewFolder.Click
        Dim sName As String = InputBox("Name of the new folder:", "New Folder", "New Folder")
        ' A name that GetCleanFile reduces to an empty string is refused; otherwise the cleaned
        ' name, not the typed one, becomes the folder name.
        If GetCleanFile(sName, True) = "" Then Exit Sub
        Dim sNew As String = Path.Combine(txtBrowsePath.Text.Trim, GetCleanFile(sName, True))
        ' CreateDirectory does nothing for a folder that already exists, so an existing name
        ' simply selects it.
        Directory.CreateDirectory(sNew)
        SetOutputFolder(sNew)
    End Sub

    Private Sub SetOutputFolder(ByVal sFolder As String)
        ' The trailing separator lets the preview simply append the pattern. For example,
        ' "C:\Music" becomes "C:\Music\", and a pattern such as "Artist\Title" then previews as
        ' "C:\Music\Artist\Title".
        If Not sFolder.EndsWith(Path.DirectorySeparatorChar) Then sFolder &= Path.DirectorySeparatorChar
        txtBrowsePath.Text = sFolder
        SaveSettings()
    End Sub

    ''' <summary>
    ''' The naming pattern is kept across starts and previewed with the folder it goes into.
    ''' </summary>
    Private Sub txtOutPutFormat_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtOutPutFormat.TextChanged
        lblOutputPreView.Text = txtBrowsePath.Text & txtOutPutFormat.Text
        SaveSettings()
    End Sub

    ''' <summary>
    ''' Quality and encode mode matter only when the audio is converted, i.e. for any format but
    ''' the first, which leaves the audio as it is.
    ''' </summary>
    Private Sub cboAudioFormat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cboAudioFormat.Click, cboAudioFormat.SelectedIndexChanged
        ' A SelectedIndex of -1 (nothing chosen) also hides the conversion settings.
        Dim bConvert As Boolean = cboAudioFormat.SelectedIndex > 0
        lblAudioQuality.Visible = bConvert
        cboQuality.Visible = bConvert
        lblAudioEncodeMode.Visible = bConvert
        cboEncodeMode.Visible = bConvert
    End Sub

    Private Sub mnuCopyMode_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCopyModeBuffer.Click, mnuCopyModeFull.Click
        ' The sender decides which mode is ticked, and the other is always unticked, so exactly
        ' one mode is checked.
        mnuCopyModeFull.Checked = sender Is mnuCopyModeFull
        mnuCopyModeBuffer.Checked = Not mnuCopyModeFull.Checked
        SaveSettings()
    End Sub
#End Region

End Class
