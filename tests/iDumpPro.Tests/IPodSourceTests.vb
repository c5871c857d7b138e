''' <summary>
''' The iPod source: finding iPods, listing and searching their songs, ticking songs.
''' </summary>
Public Class IPodSourceTests
    ''' <summary>
    ''' Root folder the device search scans in these tests. It is shared by every test here, so the
    ''' devices built under it stay on disk for the tests that follow.
    ''' </summary>
    Private Shared ReadOnly Pods As String = Path.Combine(Work, "pods")

    ''' <summary>
    ''' Two iPods in the searched folder, with three and two songs.
    ''' </summary>
    Private Shared Sub MakeTwoPods()
        ' The existence check builds the devices only once per Work folder. Later tests reuse the
        ' same two devices, so no test may change them.
        If Directory.Exists(Path.Combine(Pods, "A")) Then Exit Sub
        Dim music As String = Path.Combine(Work, "music")
        ' Device A has two songs by Ann on album First and one by Bob on Second. The search test
        ' relies on this split: "ann" keeps two songs and "gAMma" keeps one.
        MakeiPod(Path.Combine(Pods, "A"), "Pod A", MakeAudio(Path.Combine(music, "a1.mp3"), "title=Alpha", "artist=Ann", "album=First"),
                 MakeAudio(Path.Combine(music, "a2.mp3"), "title=Beta", "artist=Ann", "album=First"),
                 MakeAudio(Path.Combine(music, "a3.mp3"), "title=Gamma", "artist=Bob", "album=Second"))
        MakeiPod(Path.Combine(Pods, "B"), "Pod B", MakeAudio(Path.Combine(music, "b1.mp3"), "title=Delta", "artist=Cid", "album=Third"),
                 MakeAudio(Path.Combine(music, "b2.mp3"), "title=Epsilon", "artist=Cid", "album=Third"))
    End Sub

    ''' <summary>
    ''' Runs the device search from the menu and waits for it to finish.
    ''' </summary>
    Private Shared Sub Search(ByVal f As frmStart)
        f.TabSrc.SelectedTab = f.TabSrcDevice
        f.mnuSearchForiPods.PerformClick()
        ' The caller reads the device lists next, so both background workers must be idle first.
        ' After that, the shared _bInFindiPods flag must also be clear.
        WaitFor(Function() Not f.BGfindDevices.IsBusy AndAlso Not f.BackgroundWorker1.IsBusy)
        WaitFor(Function() Not _bInFindiPods)
    End Sub

    <Fact>
    Public Sub SearchListsEachiPodAsSourceAndDestination()
        MakeTwoPods()
        ' The variable is process-wide and other tests point it elsewhere, so each test sets its
        ' own value before starting the program.
        Environment.SetEnvironmentVariable("PODLIB_DEVICE_FOLDERS", Pods)
        OnUi(Sub()
                 Dim f As frmStart = StartProgram()
                 Search(f)
                 ' The source list holds the devices in folder order, A then B. Each device is
                 ' also listed once as a destination, in both the combo box and _iPodsDestCBO.
                 Assert.Equal(New String() {"Pod A", "Pod B"}, f.cboiDevices.Items.Cast(Of String).ToArray)
                 Assert.Equal(2, f.cboDestiDevices.Items.Count)
                 Assert.Equal(2, _iPodsDestCBO.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub NoiPodShowsTheNoiPodDialogUnlessIgnored()
        ' Points the search at a folder holding no devices, so every search in this test finds
        ' nothing.
        Environment.SetEnvironmentVariable("PODLIB_DEVICE_FOLDERS", Path.Combine(Work, "empty"))
        OnUi(Sub()
                 Dim f As frmStart = StartProgram()
                 Dim shown As Integer = 0
                 ' Each frmNoiPod that appears during a search adds one to the captured count and
                 ' is dismissed with Cancel, so both searches add to the same counter.
                 Dim searchAnsweringCancel As Action = Sub() Answering(Of frmNoiPod)(Sub(d)
                                                                                         shown += 1
                                                                                         d.cmdCancel.PerformClick()
                                                                                     End Sub, Sub() Search(f))
                 ' Worked through: the item is set checked and then clicked, and the saved setting
                 ' reads "False", so the dialog is not ignored and the first search shows it once.
                 ' The second click turns ignoring back on, so the second search leaves the count
                 ' at 1.
                 f.mnuIgnoreIPodsNotFoundErrorToolStripMenuItem.Checked = True
                 f.mnuIgnoreIPodsNotFoundErrorToolStripMenuItem.PerformClick()
                 Assert.Equal("False", GetSetting("iDumpPro", "Settings", "IPODCheckSetting"))
                 searchAnsweringCancel()
                 Assert.Equal(1, shown)
                 Assert.Equal(0, f.cboiDevices.Items.Count)
                 f.mnuIgnoreIPodsNotFoundErrorToolStripMenuItem.PerformClick()
                 searchAnsweringCancel()
                 Assert.Equal(1, shown)
             End Sub)
    End Sub

    <Fact>
    Public Sub ChoosingAniPodListsItsSongsAndPlaylists()
        MakeTwoPods()
        Environment.SetEnvironmentVariable("PODLIB_DEVICE_FOLDERS", Pods)
        OnUi(Sub()
                 Dim f As frmStart = StartProgram()
                 Search(f)
                 ' Index 1 is "Pod B" because the list is in A, B order. Its two songs load after
                 ' the selection, so the count is waited for rather than asserted at once.
                 f.cboiDevices.SelectedIndex = 1
                 WaitFor(Function() f.olvSongs.GetItemCount = 2)
                 Assert.Equal("Pod B", f.cboPlaylists.Items(0))
                 ' Searches every subitem's text, so the check holds whichever column shows the
                 ' title.
                 Assert.Contains("Delta", f.olvSongs.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
             End Sub)
    End Sub

    <Fact>
    Public Sub SearchBoxNarrowsTheSongsAndClearShowsThemAll()
        MakeTwoPods()
        Environment.SetEnvironmentVariable("PODLIB_DEVICE_FOLDERS", Pods)
        OnUi(Sub()
                 Dim f As frmStart = StartProgram()
                 Search(f)
                 f.cboiDevices.SelectedIndex = 0
                 WaitFor(Function() f.olvSongs.GetItemCount = 3)
                 ' Matching ignores case: "ann" keeps Ann's two songs and "gAMma" keeps the one
                 ' Gamma title. Both counts are read with no wait, so the filter is applied as the
                 ' text changes.
                 f.txtSearch.Text = "ann"
                 Assert.Equal(2, f.olvSongs.GetItemCount)
                 f.txtSearch.Text = "gAMma"
                 Assert.Equal(1, f.olvSongs.GetItemCount)
                 ' ButClearSearch is a non-public instance property, so it is fetched by
                 ' reflection before its click is raised.
                 InvokeClick(CType(GetType(frmStart).GetProperty("ButClearSearch", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f), Control))
                 Assert.Equal("", f.txtSearch.Text)
                 Assert.Equal(3, f.olvSongs.GetItemCount)
             End Sub)
    End Sub

    <Fact>
    Public Sub SelectAllTicksEverySongAndTheStatusBarCountsThem()
        MakeTwoPods()
        Environment.SetEnvironmentVariable("PODLIB_DEVICE_FOLDERS", Pods)
        OnUi(Sub()
                 Dim f As frmStart = StartProgram()
                 Search(f)
                 f.cboiDevices.SelectedIndex = 0
                 WaitFor(Function() f.olvSongs.GetItemCount = 3)
                 ' The three ticks are asserted at once. The status bar text is waited for because
                 ' it is updated after the ticks.
                 f.mnuSelectAll.PerformClick()
                 Assert.Equal(3, f.olvSongs.CheckedObjects.Count)
                 WaitFor(Function() f.sBarSelected2.Text = "3 selected")
                 ' Only the first ticked song is selected, so Deselect unticks just that one (3 to
                 ' 2). Deselect All then clears the rest.
                 f.olvSongs.SelectObject(f.olvSongs.CheckedObjects(0), True)
                 f.mnuDeselect.PerformClick()
                 Assert.Equal(2, f.olvSongs.CheckedObjects.Count)
                 f.mnuDeselectAll.PerformClick()
                 Assert.Equal(0, f.olvSongs.CheckedObjects.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub ListeningNoticesAniPodAttachedAndDetached()
        MakeTwoPods()
        ' Joins a second, not yet existing folder to the search path. Creating device C there
        ' counts as an attach, and deleting the folder counts as a detach.
        Dim extra As String = Path.Combine(Work, "pods2")
        Environment.SetEnvironmentVariable("PODLIB_DEVICE_FOLDERS", Pods & Path.PathSeparator & extra)
        OnUi(Sub()
                 Dim f As frmStart = StartProgram()
                 Search(f)
                 ' Listening is switched on only if it is off, and the saved IPODInfoSelector
                 ' setting must then read "True".
                 If Not f.mnuListenForIPodConnectDisconnect.Checked Then f.mnuListenForIPodConnectDisconnect.PerformClick()
                 Assert.Equal("True", GetSetting("iDumpPro", "Settings", "IPODInfoSelector"))
                 Dim seen As New List(Of String)
                 ' Each attach or detach window records its label and closes, so the entries in
                 ' seen follow the order of the events.
                 Dim answer As Action(Of frmAttachDetach) = Sub(d)
                                                                seen.Add(d.lblInfo.Text)
                                                                d.Close()
                                                            End Sub
                 Answering(answer, Sub()
                                       MakeiPod(Path.Combine(extra, "C"), "Pod C")
                                       ' Each step waits for both the device count (3, then back
                                       ' to 2) and one more notice. This keeps the two notices in
                                       ' the order the asserts expect.
                                       WaitFor(Function() f.cboiDevices.Items.Count = 3 AndAlso seen.Count = 1)
                                       Directory.Delete(extra, True)
                                       WaitFor(Function() f.cboiDevices.Items.Count = 2 AndAlso seen.Count = 2)
                                   End Sub)
                 ' Since listening was made sure to be on, this click leaves it off.
                 f.mnuListenForIPodConnectDisconnect.PerformClick()
                 Assert.Contains("re-attached", seen(0))
                 Assert.Contains("detached", seen(1))
             End Sub)
    End Sub

    <Fact>
    Public Sub TickingManySongsRunsInTheBackgroundWithProgress()
        ' 101 tracks, where three songs did not, make Select All open FrmMultiSelect and run on
        ' backgroundWorkerMultiSelect.
        Dim folder As String = Path.Combine(Work, "many")
        If Not Directory.Exists(folder) Then
            ' One audio file is made and copied 101 times, and each copy is retitled "Song 1" to
            ' "Song 101". The Using block closes each file after saving, before the next copy is
            ' made.
            Dim one As String = MakeAudio(Path.Combine(Work, "music", "one.mp3"))
            Dim files As New List(Of String)
            For i As Integer = 1 To 101
                Dim sFile As String = Path.Combine(Work, "music", "many" & i & ".mp3")
                File.Copy(one, sFile, True)
                Using tf As TagLib.File = TagLib.File.Create(sFile)
                    tf.Tag.Title = "Song " & i
                    tf.Save()
                End Using
                files.Add(sFile)
            Next
            MakeiPod(Path.Combine(folder, "M"), "Pod M", files.ToArray)
        End If
        Environment.SetEnvironmentVariable("PODLIB_DEVICE_FOLDERS", folder)
        OnUi(Sub()
                 Dim f As frmStart = StartProgram()
                 Search(f)
                 ' The songs of the single device found are shown with no index chosen, so the
                 ' test only waits for all 101.
                 WaitFor(Function() f.olvSongs.GetItemCount = 101)
                 f.mnuSelectAll.PerformClick()
                 Assert.True(Application.OpenForms.OfType(Of FrmMultiSelect).Any)
                 WaitFor(Function() Not f.backgroundWorkerMultiSelect.IsBusy)
                 Assert.Equal(101, f.olvSongs.CheckedObjects.Count)
                 f.mnuDeselectAll.PerformClick()
                 ' Deselect All also runs on the worker, so both the idle worker and the zero
                 ' count are waited for.
                 WaitFor(Function() Not f.backgroundWorkerMultiSelect.IsBusy AndAlso f.olvSongs.CheckedObjects.Count = 0)
             End Sub)
    End Sub
End Class
