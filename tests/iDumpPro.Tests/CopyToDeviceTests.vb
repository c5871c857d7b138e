Imports System.Reflection
Imports PodLib.Parsers.iTunesDB

''' <summary>
''' Another iPod as the destination: choosing it lists its songs and playlists, and ticked songs of
''' the source iPod are copied onto it with frmCopyToDevice.
''' </summary>
Public Class CopyToDeviceTests

    <Fact>
    Public Sub ChoosingTheDestinationListsItsSongsAndTheSearchFiltersThem()
        ' A new GUID-named folder on each run keeps iPods left from other runs out of the device
        ' search, which ShowiPods expects to find exactly two.
        Dim root As String = Path.Combine(Work, "dest-" & Guid.NewGuid.ToString("N"))
        ' Builds two iPods under a fresh root: A holds one song and B holds Alpha and Beta.
        ' Choosing B as the destination must list only B's two songs, so none of A's songs may
        ' leak into the destination list.
        MakeiPod(Path.Combine(root, "A"), "iPod A", MakeAudio(Path.Combine(root, "src", "x.mp3"), "title=Other", "artist=X", "album=Y"))
        Dim sB As String = MakeiPod(Path.Combine(root, "B"), "iPod B",
                                    MakeAudio(Path.Combine(root, "src", "a.mp3"), "title=Alpha", "artist=Ann", "album=First"),
                                    MakeAudio(Path.Combine(root, "src", "b.mp3"), "title=Beta", "artist=Bob", "album=Second"))
        OnUi(Sub()
                 Dim f As frmStart = ShowiPods(root)
                 ChooseDestination(f, sB)
                 ' B's two songs are listed, and the device's name is one of the destination
                 ' playlist entries.
                 Assert.Equal(2, f.olvDestSongs.GetItemCount)
                 Assert.Contains("iPod B", f.cboDestPlaylists.Items.Cast(Of String))
                 ' Sub-item 1 of each row holds the title; sorting makes the check independent of
                 ' list order.
                 Assert.Equal({"Alpha", "Beta"}, f.olvDestSongs.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).OrderBy(Function(s) s))

                 ' "BOB" matches the artist Bob whatever the case, so only Beta stays listed.
                 f.txtDestSearch.Text = "BOB"
                 Assert.Equal(1, f.olvDestSongs.GetItemCount)
                 ' The clear button is not public, so it is reached through its property by
                 ' reflection.
                 Dim butClear As PictureBox = CType(GetType(frmStart).GetProperty("butClearDestSearch", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), PictureBox)
                 Assert.True(butClear.Enabled)
                 ' Clicking it empties the search text, and the list is filtered anew back to both
                 ' songs.
                 InvokeClick(butClear)
                 Assert.Equal("", f.txtDestSearch.Text)
                 Assert.Equal(2, f.olvDestSongs.GetItemCount)
             End Sub)
    End Sub

    <Fact>
    Public Sub TickedSongsGoOntoTheOtherIPodUnderANewPlaylistAndASongAlreadyThereIsReused()
        Dim root As String = Path.Combine(Work, "dest-" & Guid.NewGuid.ToString("N"))
        Dim sB As String = MakeTripiPods(root)
        OnUi(Sub()
                 Dim f As frmStart = ShowiPods(root)
                 ChooseDestination(f, sB)
                 ' An empty error list means every ticked song was copied.
                 Assert.Empty(CopyToDestination(f, "Road Trip", "One", "Two"))
                 ' The destination list is refreshed after the copy and now shows One and Two.
                 Assert.Equal({"One", "Two"}, f.olvDestSongs.Objects.Cast(Of Track).Select(Function(t) t.Title).OrderBy(Function(s) s))

                 ' Reads B afresh from its folder, so the check covers what was written to the
                 ' device and not the form's copy in memory.
                 Dim podB As New PodLib.IPod(sB)
                 Assert.Equal({"One", "Two"}, podB.Tracks.Select(Function(t) t.Title).OrderBy(Function(s) s))
                 Assert.Equal({"One", "Two"}, podB.Playlists.GetPlaylistByName("Road Trip").Tracks.Select(Function(t) t.Title).OrderBy(Function(s) s))
                 ' Each track's FilePath is appended to the device folder as it stands, and every
                 ' file must be there.
                 Assert.All(podB.Tracks, Sub(t) Assert.True(File.Exists(sB & t.FilePath)))

                 ' Again under another new playlist: the song on B is put in it, not copied twice.
                 Assert.Empty(CopyToDestination(f, "Road Trip 2", "One"))
                 ' Read again after the second copy, B still has two tracks and two music files,
                 ' so One was reused rather than copied again.
                 podB = New PodLib.IPod(sB)
                 Assert.Equal(2, podB.Tracks.Count)
                 Assert.Equal({"One"}, podB.Playlists.GetPlaylistByName("Road Trip 2").Tracks.Select(Function(t) t.Title))
                 Assert.Equal(2, Directory.GetFiles(Path.Combine(sB, "iPod_Control", "Music"), "*", SearchOption.AllDirectories).Length)
             End Sub)
    End Sub

    <Fact>
    Public Sub ASongThatCannotBeConvertedIsListedAndSkippedAndTheRunIsSaved()
        Dim root As String = Path.Combine(Work, "dest-" & Guid.NewGuid.ToString("N"))
        Dim sB As String = MakeTripiPods(root)
        Dim sA As String = Path.Combine(root, "A")
        ' Overwrites Three's file on A with plain text, so that song cannot be decoded.
        File.WriteAllText(sA & New PodLib.IPod(sA).Tracks.First(Function(t) t.Title = "Three").FilePath, "not audio")
        ' Keeps PATH so it can be restored after the encoder has been hidden.
        Dim sPath As String = Environment.GetEnvironmentVariable("PATH")
        OnUi(Sub()
                 Dim f As frmStart = ShowiPods(root)
                 ChooseDestination(f, sB)
                 ' No encoder to start: each song is listed with its own error and skipped, and the
                 ' new playlist is saved.
                 Dim errors As List(Of String)
                 ' With PATH set to a folder holding no encoder, starting the encoder fails for
                 ' each song.
                 Environment.SetEnvironmentVariable("PATH", root)
                 Try
                     errors = CopyToDestination(f, "Road Trip", "One", "Two")
                 Finally
                     ' Restoring PATH in Finally happens even if the copy throws, so later steps
                     ' and tests can find the encoder again.
                     Environment.SetEnvironmentVariable("PATH", sPath)
                 End Try
                 ' Both One and Two fail with the same two-line message, so the list holds that
                 ' message twice.
                 Assert.Equal(Enumerable.Repeat("Conversion Error: ERR_ENCODER_NOT_FOUND" & vbCrLf & "Could not convert the file to the requested format.", 2), errors)
                 Assert.Empty(New PodLib.IPod(sB).Tracks)
                 Assert.NotNull(New PodLib.IPod(sB).Playlists.GetPlaylistByName("Road Trip"))

                 ' A song whose file cannot be decoded is listed and skipped; the other goes on.
                 errors = CopyToDestination(f, "Road Trip", "Two", "Three")
                 ' Exactly one error, the one ending in Three's title, comes from the undecodable
                 ' file; Two is copied despite it.
                 Assert.Single(errors, Function(s) s.EndsWith(" DRM protected file: Three"))
                 Assert.Equal({"Two"}, New PodLib.IPod(sB).Tracks.Select(Function(t) t.Title))
             End Sub)
    End Sub

    ''' <summary>
    ''' Under root, iPod A holding One, Two and Three, and an empty iPod B, whose folder is returned.
    ''' </summary>
    Private Function MakeTripiPods(ByVal root As String) As String
        MakeiPod(Path.Combine(root, "A"), "iPod A",
                 MakeAudio(Path.Combine(root, "src", "1.mp3"), "title=One", "artist=Ann", "album=Trip"),
                 MakeAudio(Path.Combine(root, "src", "2.mp3"), "title=Two", "artist=Ann", "album=Trip"),
                 MakeAudio(Path.Combine(root, "src", "3.mp3"), "title=Three", "artist=Ann", "album=Trip"))
        ' B gets no songs; the folder MakeiPod returns is B's device folder.
        Return MakeiPod(Path.Combine(root, "B"), "iPod B")
    End Function

    ''' <summary>
    ''' The device search run over the iPod folders under root, once the search at the start is
    ''' over; the first is the source.
    ''' </summary>
    Private Function ShowiPods(ByVal root As String) As frmStart
        ' The device search reads this variable, so it must be set before the program starts.
        Environment.SetEnvironmentVariable("PODLIB_DEVICE_FOLDERS", root)
        Dim f As frmStart = StartProgram()
        ' The start-up search flag is a private field, read by reflection.
        Dim started As FieldInfo = GetType(frmStart).GetField("bFinishedFirstiPodSearch", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' Waits for the search that runs at start to end, so the explicit search below does not
        ' overlap it.
        WaitFor(Function() CBool(started.GetValue(f)) AndAlso Not f.BGfindDevices.IsBusy AndAlso Not f.BackgroundWorker1.IsBusy)
        f.mnuSearchForiPods.PerformClick()
        ' Done once both devices are offered as destinations and the source songs are listed.
        WaitFor(Function() Not f.BGfindDevices.IsBusy AndAlso Not f.BackgroundWorker1.IsBusy AndAlso f.cboDestiDevices.Items.Count = 2 AndAlso f.olvSongs.GetItemCount > 0)
        Return f
    End Function

    Private Sub ChooseDestination(ByVal f As frmStart, ByVal sFolder As String)
        ' With folder devices, DriveLetter holds the device's folder path, so the entry is matched
        ' by that path.
        f.cboDestiDevices.SelectedItem = f.cboDestiDevices.Items.Cast(Of clsCBODestiPods).First(Function(c) c.iPod.FileSystem.DriveLetter = sFolder)
        ' Waits until the chosen device is the form's destination, its song list is enabled and
        ' the background worker has finished.
        WaitFor(Function() _iPodDest IsNot Nothing AndAlso _iPodDest.FileSystem.DriveLetter = sFolder AndAlso f.olvDestSongs.Enabled AndAlso Not f.BackgroundWorker2.IsBusy)
    End Sub

    ''' <summary>
    ''' Ticks the source songs of these titles, types the playlist name and copies to the device;
    ''' the copy window is closed once it has finished. Returns its error list.
    ''' </summary>
    Private Function CopyToDestination(ByVal f As frmStart, ByVal sPlaylist As String, ParamArray titles() As String) As List(Of String)
        ' Selecting another tab first and then the wanted one makes each tab change really happen,
        ' so the form's change handlers run even if the tab was already selected.
        f.TabSrc.SelectedTab = f.TabSrcExplorer
        f.TabSrc.SelectedTab = f.TabSrcDevice
        f.TabDest.SelectedTab = f.TabDestPC
        f.TabDest.SelectedTab = f.TabDestDevice
        ' Unticks every other song as well, since an earlier call may have left songs ticked.
        For Each t As Track In f.olvSongs.Objects
            If titles.Contains(t.Title) Then f.olvSongs.CheckObject(t) Else f.olvSongs.UncheckObject(t)
        Next
        f.cboDestPlaylists.Text = sPlaylist
        WaitFor(Function() f.cmdCopy.Enabled)
        Dim errors As New List(Of String)
        ' A 120-second limit keeps a copy that never ends from hanging the test.
        Dim limit As Date = Now.AddSeconds(120)
        ' The handler closes the copy window once copying has stopped and its button reads Close,
        ' or once the limit has passed, taking the error list first.
        Answering(Of frmCopyToDevice)(Sub(c)
                                          If (Not _bInCopyFunction AndAlso c.cmdCancel.Text = "Close") OrElse Now > limit Then
                                              errors.AddRange(c.lstErrors.Items.Cast(Of Object).Select(Function(o) o.ToString))
                                              c.Close()
                                          End If
                                      End Sub, Sub() f.cmdCopy.PerformClick())
        ' Reaching the limit fails the test even though the window was closed.
        Assert.True(Now < limit, "the copy did not finish")
        Return errors
    End Function
End Class
