Imports System.Reflection

''' <summary>
''' The iTunes XML library and the explorer pane as sources: their tracks and files are listed,
''' ticked and copied to the destination.
''' </summary>
Public Class SourcesTests

    <Fact>
    Public Sub TheXmlLibraryIsListedFilteredAndTwoTickedTracksCopyToAPcFolder()
        ' Each run gets its own folder under Work, named with a 32-digit hex Guid, so files left
        ' by an earlier run cannot change the counts checked below.
        Dim root As String = Path.Combine(Work, "xml-" & Guid.NewGuid.ToString("N"))
        Dim sOut As String = Path.Combine(root, "out") & Path.DirectorySeparatorChar
        ' Two tracks are by Ann on album Odd and one is by Bob on album Even, so the search "even"
        ' below leaves only track 2 listed.
        Dim sXml As String = MakeLibrary(Path.Combine(root, "iTunes Music Library.xml"),
                                         MakeAudio(Path.Combine(root, "music", "a 1.mp3"), "title=Song One", "artist=Ann", "album=Odd", "track=1"),
                                         MakeAudio(Path.Combine(root, "music", "a 2.mp3"), "title=Song Two", "artist=Bob", "album=Even", "track=2"),
                                         MakeAudio(Path.Combine(root, "music", "a 3.mp3"), "title=Song Three", "artist=Ann", "album=Odd", "track=3"))
        ' The library path must be saved before the load methods run below.
        SaveSetting("iDumpPro", "Settings", "iTunesXMLPath", sXml)
        OnUi(Sub()
                 ' StartProgram hands back the same form if it is already visible, so the loads
                 ' are called directly to make an already running window pick up this test's
                 ' library.
                 Dim f As frmStart = StartProgram()
                 ' The setting is read and the library loaded at the start.
                 For Each sMethod As String In {"LoadSettings", "LoadItunesXML"}
                     ' The methods are private and are reached by reflection; a renamed method
                     ' makes GetMethod return Nothing and the Invoke throw.
                     GetType(frmStart).GetMethod(sMethod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing)
                 Next
                 f.TabSrc.SelectedTab = f.TabSrciTunes
                 f.TabDest.SelectedTab = f.TabDestPC
                 Assert.Equal(3, f.olvSrciTunes.GetItemCount)

                 ' The lower-case search still finds album "Even", so the filter ignores case.
                 f.txtSrcItunesSearch.Text = "even"
                 Assert.Equal(1, f.olvSrciTunes.GetItemCount)
                 Assert.Equal("Song Two", CType(f.olvSrciTunes.Items(0).Tag, iTunesExport.Parser.Track).Name)
                 ' Clearing the search brings back all three rows, so the ticks below land on the
                 ' unfiltered list.
                 f.txtSrcItunesSearch.Text = ""
                 Assert.Equal(3, f.olvSrciTunes.GetItemCount)

                 ' Rows 0 and 1 are expected to be Song One and Song Two, so the list keeps the
                 ' library's order.
                 f.olvSrciTunes.Items(0).Checked = True
                 f.olvSrciTunes.Items(1).Checked = True
                 f.txtBrowsePath.Text = sOut
                 ' With this pattern the first copy is named like "1 Song One".
                 f.txtOutPutFormat.Text = "TrackNumber Title"
                 ' Nothing means every finished copy window closed on one click of its own button.
                 Assert.Null(ClosingFinishedCopiesByClick(Sub()
                                                              ' WaitFor pumps window messages while it waits, so
                                                              ' the button can become enabled while the UI thread
                                                              ' is held here.
                                                              WaitFor(Function() f.cmdSrcStartiTunesCopy.Enabled)
                                                              f.cmdSrcStartiTunesCopy.PerformClick()
                                                          End Sub))
             End Sub)
        ' The copies are checked by their tags after OnUi returns; Song Three was never ticked, so
        ' it must be absent.
        Assert.Equal({"Song One", "Song Two"}, Titles(Directory.GetFiles(sOut)))
    End Sub

    ''' <summary>
    ''' Explorer files copied to a PC folder: a file already there is replaced on Yes, and a title
    ''' holding a pattern word keeps it.
    ''' </summary>
    <Fact>
    Public Sub ExplorerFilesCopyToAPcFolderNamedByTheirTagsAndReplaceAFileThereOnYes()
        Dim root As String = Path.Combine(Work, "exppc-" & Guid.NewGuid.ToString("N"))
        Dim sFiles As String = Path.Combine(root, "files")
        MakeAudio(Path.Combine(sFiles, "a.mp3"), "title=Morning", "artist=Ann", "album=Days", "track=1")
        MakeAudio(Path.Combine(sFiles, "b.mp3"), "title=Happy New Year", "artist=Ann", "album=Days", "track=2")
        Dim sOut As String = Path.Combine(root, "out") & Path.DirectorySeparatorChar
        Directory.CreateDirectory(sOut)
        ' The stale file already has the name track 1 gets under "TrackNumber Title", so the copy
        ' meets a clash and asks.
        File.WriteAllText(sOut & "1 Morning.mp3", "old")
        OnUi(Sub()
                 Dim f As frmStart = StartProgram()
                 f.TabSrc.SelectedTab = f.TabSrcExplorer
                 f.TabDest.SelectedTab = f.TabDestPC
                 f.shellSrcExplorerFiles.Path = sFiles
                 f.ContextSrcFileSelAll.PerformClick()
                 f.txtBrowsePath.Text = sOut
                 f.txtOutPutFormat.Text = "TrackNumber Title"
                 f.optUnattended.Checked = False
                 ' Every 200 ms, each visible FrmCopyError gets Yes clicked while the copy runs.
                 Answering(Of FrmCopyError)(Sub(d) d.XPYes.PerformClick(),
                                            Sub() Assert.Null(ClosingFinishedCopiesByClick(Sub()
                                                                                               WaitFor(Function() f.cmdSrcExplorerStart.Enabled)
                                                                                               f.cmdSrcExplorerStart.PerformClick()
                                                                                           End Sub)))
                 f.optUnattended.Checked = True
             End Sub)
        ' Exactly two names means the clash replaced the file rather than adding a renamed copy.
        Assert.Equal({"1 Morning.mp3", "2 Happy New Year.mp3"}, Directory.GetFiles(sOut).Select(Function(s) Path.GetFileName(s)).OrderBy(Function(s) s))
        Assert.NotEqual("old", File.ReadAllText(sOut & "1 Morning.mp3"))
    End Sub

    <Fact>
    Public Sub TwoFilesTickedInTheExplorerPaneGoOntoTheIPod()
        Dim root As String = Path.Combine(Work, "exp-" & Guid.NewGuid.ToString("N"))
        Dim sFiles As String = Path.Combine(root, "files")
        For Each s As String In {"x", "y", "z"}
            MakeAudio(Path.Combine(sFiles, s & ".mp3"), "title=File " & s, "artist=Cy", "album=Desk")
        Next
        ' The iPod is made empty; its folder path is what the drive letter is compared against
        ' later.
        Dim sPod As String = MakeiPod(Path.Combine(root, "pods", "E"), "iPod E")
        OnUi(Sub()
                 Environment.SetEnvironmentVariable("PODLIB_DEVICE_FOLDERS", Path.Combine(root, "pods"))
                 Dim f As frmStart = StartProgram()
                 ' The first device search must finish, and both workers must be idle, before the
                 ' menu search starts, or the two searches would overlap.
                 Dim started As FieldInfo = GetType(frmStart).GetField("bFinishedFirstiPodSearch", BindingFlags.NonPublic Or BindingFlags.Instance)
                 WaitFor(Function() CBool(started.GetValue(f)) AndAlso Not f.BGfindDevices.IsBusy AndAlso Not f.BackgroundWorker1.IsBusy)
                 f.mnuSearchForiPods.PerformClick()
                 ' The device list must hold exactly one entry, the iPod made above.
                 WaitFor(Function() Not f.BGfindDevices.IsBusy AndAlso f.cboDestiDevices.Items.Count = 1)

                 f.TabSrc.SelectedTab = f.TabSrcExplorer
                 f.ShellSrcExplorerFolders.SelectedPath = sFiles
                 Assert.Equal({"x.mp3", "y.mp3", "z.mp3"}, f.shellSrcExplorerFiles.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                 f.ContextSrcFileSelAll.PerformClick()
                 Assert.Equal(3, f.shellSrcExplorerFiles.CheckedItems.Count)
                 ' Clearing every tick and then ticking only the selected rows 0 and 2 leaves x
                 ' and z ticked.
                 f.ContextSrcFileDeSelAll.PerformClick()
                 f.shellSrcExplorerFiles.Items(0).Selected = True
                 f.shellSrcExplorerFiles.Items(2).Selected = True
                 f.ContextSrcFileSelect.PerformClick()
                 Assert.Equal({"x.mp3", "z.mp3"}, f.shellSrcExplorerFiles.CheckedItems.Cast(Of ListViewItem).Select(Function(i) i.Text))

                 f.TabDest.SelectedTab = f.TabDestDevice
                 f.cboDestiDevices.SelectedIndex = 0
                 ' The copy must not start until the chosen iPod is loaded as the destination and
                 ' its background load has ended.
                 WaitFor(Function() _iPodDest IsNot Nothing AndAlso _iPodDest.FileSystem.DriveLetter = sPod AndAlso Not f.BackgroundWorker2.IsBusy)
                 ' The copy window is closed only once no copy is running and its button reads
                 ' Close.
                 Answering(Of frmCopyToDevice)(Sub(c)
                                                   If Not _bInCopyFunction AndAlso c.cmdCancel.Text = "Close" Then c.Close()
                                               End Sub, Sub()
                                                            WaitFor(Function() f.cmdSrcExplorerStart.Enabled)
                                                            f.cmdSrcExplorerStart.PerformClick()
                                                        End Sub)
                 Assert.Equal({"File x", "File z"}, f.olvDestSongs.Objects.Cast(Of PodLib.Parsers.iTunesDB.Track).Select(Function(t) t.Title).OrderBy(Function(s) s))
             End Sub)
        ' Opening the iPod folder again shows the two tracks were saved to disk, not just added to
        ' the window's list.
        Assert.Equal({"File x", "File z"}, New PodLib.IPod(sPod).Tracks.Select(Function(t) t.Title).OrderBy(Function(s) s))
    End Sub

    ''' <summary>
    ''' An iTunes library export (a plist) listing the files as its tracks, with their tags.
    ''' </summary>
    Private Shared Function MakeLibrary(ByVal sFile As String, ParamArray files() As String) As String
        Dim tracks As New Text.StringBuilder
        For n As Integer = 0 To files.Length - 1
            Using tf As TagLib.File = TagLib.File.Create(files(n))
                tracks.AppendFormat("<key>{0}</key><dict><key>Track ID</key><integer>{0}</integer><key>Name</key><string>{1}</string><key>Artist</key><string>{2}</string><key>Album</key><string>{3}</string><key>Location</key><string>{4}</string></dict>",
                                    n + 1, tf.Tag.Title, tf.Tag.FirstPerformer, tf.Tag.Album, New Uri(files(n)).AbsoluteUri.Replace("file:///", "file://localhost/"))
            End Using
        Next
        ' The Playlists array is left empty, so only the Tracks dict gives the program anything to
        ' list.
        File.WriteAllText(sFile, "<?xml version=""1.0"" encoding=""UTF-8""?><plist version=""1.0""><dict><key>Tracks</key><dict>" & tracks.ToString & "</dict><key>Playlists</key><array/></dict></plist>")
        Return sFile
    End Function

    ''' <summary>
    ''' Titles come back sorted, so the result does not depend on the order Directory.GetFiles
    ''' returns.
    ''' </summary>
    Private Shared Function Titles(ByVal files() As String) As String()
        Return files.Select(Function(s)
                                Using tf As TagLib.File = TagLib.File.Create(s)
                                    Return tf.Tag.Title
                                End Using
                            End Function).OrderBy(Function(s) s).ToArray
    End Function
End Class
