Imports iTunesLibraryEditor.Forms

''' <summary>
''' The iTunes library as the destination: loading it lists its tracks and playlists, and ticked
''' iPod songs and explorer files are copied into it with frmCopyToiTunes.
''' </summary>
Public Class CopyToiTunesTests

    <Fact>
    Public Sub LoadingTheLibraryListsItsTracksAndPlaylistsAndTheSearchFiltersThem()
        Dim root As String = Path.Combine(Work, "itunes-" & Guid.NewGuid.ToString("N"))
        Dim sItl As String = MakeItl(Path.Combine(root, "iTunes Library.itl"), Path.Combine(root, "music"), "Song One", "Song Two")
        OnUi(Sub()
                 Dim f As frmStart = LoadLibrary(sItl)
                 Assert.Equal({"Song One", "Song Two"}, f.olvSongsiTunesTracks.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).OrderBy(Function(s) s))
                 Assert.Equal({"No Conversion", "Mix"}, f.cboDestiTunesPlayList.Items.Cast(Of String))

                 f.TxtDestiTunesSearch.Text = "TWO"
                 Assert.Equal(1, f.olvSongsiTunesTracks.GetItemCount)
                 Dim butClear As PictureBox = CType(GetType(frmStart).GetProperty("butClearDestiTunesSearch", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), PictureBox)
                 Assert.True(butClear.Enabled)
                 InvokeClick(butClear)
                 Assert.Equal("", f.TxtDestiTunesSearch.Text)
                 Assert.Equal(2, f.olvSongsiTunesTracks.GetItemCount)
             End Sub)
    End Sub

    <Fact>
    Public Sub TickedIPodSongsGoIntoTheLibraryAndANewPlaylist()
        Dim root As String = Path.Combine(Work, "itunes-" & Guid.NewGuid.ToString("N"))
        Dim sPod As String = MakeiPod(Path.Combine(root, "pod"), "iPod I",
                                      MakeAudio(Path.Combine(root, "src", "1.mp3"), "title=One", "artist=Ann", "album=Trip"),
                                      MakeAudio(Path.Combine(root, "src", "2.mp3"), "title=Two", "artist=Ann", "album=Trip"),
                                      MakeAudio(Path.Combine(root, "src", "3.mp3"), "title=Three", "artist=Ann", "album=Trip"))
        ' One gets three stars and a cover, Two is a podcast of one star. ThumbnailsSet is called
        ' late bound: its other forms take gdk-sharp types, which the tests do not reference.
        Dim sCover As String = Path.Combine(root, "cover.png")
        Using bmp As New Drawing.Bitmap(60, 60)
            bmp.Save(sCover, Drawing.Imaging.ImageFormat.Png)
        End Using
        Dim db As New GPod.ITDB(sPod)
        For Each t As GPod.Track In db.Tracks
            If t.Title = "One" Then t.Rating = 60 : CObj(t).ThumbnailsSet(sCover)
            If t.Title = "Two" Then t.Rating = 20 : t.MediaType = GPod.MediaType.Podcast
        Next
        Assert.True(db.Write())
        Dim sMusic As String = Path.Combine(root, "music")
        Dim sItl As String = MakeItl(Path.Combine(root, "iTunes Library.itl"), sMusic, "Song One")
        Dim errors As New List(Of String)
        OnUi(Sub()
                 Dim f As frmStart = StartProgram()
                 ' The search that the start runs must be over, so it does not list the songs anew.
                 WaitFor(Function() f.tmrUpdateSelected.Enabled AndAlso Not f.BGfindDevices.IsBusy AndAlso Not f.BackgroundWorker1.IsBusy)
                 Environment.SetEnvironmentVariable("PODLIB_DEVICE_FOLDERS", sPod)
                 f.mnuSearchForiPods.PerformClick()
                 WaitFor(Function() Not f.BGfindDevices.IsBusy AndAlso Not f.BackgroundWorker1.IsBusy AndAlso _iPod IsNot Nothing AndAlso _iPod.FileSystem.DriveLetter = sPod AndAlso f.olvSongs.GetItemCount = 3)
                 LoadLibrary(sItl)
                 f.TabSrc.SelectedTab = f.TabSrcExplorer
                 f.TabSrc.SelectedTab = f.TabSrcDevice
                 f.TabDest.SelectedTab = f.TabDestPC
                 f.TabDest.SelectedTab = f.TabDestiTunes
                 For Each t As PodLib.Parsers.iTunesDB.Track In f.olvSongs.Objects
                     If t.Title = "Three" Then f.olvSongs.UncheckObject(t) Else f.olvSongs.CheckObject(t)
                 Next
                 Assert.Equal(2, f.olvSongs.CheckedObjects.Count)
                 f.cboDestiTunesPlayList.Text = "Road Trip"
                 WaitFor(Function() f.cmdCopy.Enabled)
                 Dim limit As Date = Now.AddSeconds(120)
                 Answering(Of frmCopyToiTunes)(Sub(c)
                                                   If (Not _bInCopyFunction AndAlso c.cmdCancel.Text = "Ok") OrElse Now > limit Then
                                                       errors.AddRange(c.lstErrors.Items.Cast(Of Object).Select(Function(o) o.ToString))
                                                       c.Close()
                                                   End If
                                               End Sub, Sub() f.cmdCopy.PerformClick())
                 Assert.True(Now < limit, "the copy did not finish")
             End Sub)
        Assert.Empty(errors)

        Dim library As iTunesLibraryEditor.iTunesLibrary = Nothing
        OnUi(Sub() Answering(Of SplashScreen)(Sub(s) s.AcceptButton.PerformClick(), Sub() library = New iTunesLibraryEditor.iTunesLibrary(sItl)))
        Assert.Equal({"One", "Song One", "Two"}, library.Tracks.Select(Function(t) t.Title).OrderBy(Function(s) s))
        Assert.Equal({"One", "Two"}, library.Playlists.GetPlaylistByName("Road Trip").Tracks.Select(Function(t) t.Title).OrderBy(Function(s) s))
        Assert.Equal(3, library.Playlists(0).Tracks.Count)
        Assert.All(library.Tracks.Where(Function(t) t.Artist = "Ann"), Sub(t) Assert.True(File.Exists(t.FilePath) AndAlso t.FilePath.Replace("\", "/").StartsWith(sMusic), t.FilePath))

        ' What the iPod holds of a song beside its file goes with it: its stars, its kind and its cover.
        Dim one As iTunesLibraryEditor.Track = library.Tracks.Single(Function(t) t.Title = "One")
        Dim two As iTunesLibraryEditor.Track = library.Tracks.Single(Function(t) t.Title = "Two")
        Assert.Equal({3, 1}, {one.Rating.Stars, two.Rating.Stars})
        Assert.Equal(iTunesLibraryEditor.MediaType.Podcast, two.MediaType)
        Using tf As TagLib.File = TagLib.File.Create(one.FilePath)
            Assert.Equal(1, tf.Tag.Pictures.Length)
        End Using
    End Sub

    ''' <summary>
    ''' Files ticked in the explorer pane are copied into the library's music folder: a file that
    ''' another program is reading, and two songs of one title by different artists, each get
    ''' their copy.
    ''' </summary>
    <Fact>
    Public Sub TickedExplorerFilesGoIntoTheMusicFolder()
        Dim root As String = Path.Combine(Work, "itunes-" & Guid.NewGuid.ToString("N"))
        Dim sFiles As String = Path.Combine(root, "files")
        MakeAudio(Path.Combine(sFiles, "a.mp3"), "title=Song", "artist=Ann")
        MakeAudio(Path.Combine(sFiles, "b.mp3"), "title=Song", "artist=Bob")
        MakeAudio(Path.Combine(sFiles, "c.mp3"), "title=Tune", "artist=Cy")
        Dim sMusic As String = Path.Combine(root, "music")
        Dim sItl As String = MakeItl(Path.Combine(root, "iTunes Library.itl"), sMusic, "Song One")
        Dim errors As List(Of String) = Nothing
        ' A player that plays c.mp3 lets others only read it, as read-only media do.
        Using player As New FileStream(Path.Combine(sFiles, "c.mp3"), FileMode.Open, FileAccess.Read, FileShare.Read)
            OnUi(Sub()
                     Dim f As frmStart = LoadLibrary(sItl)
                     f.TabSrc.SelectedTab = f.TabSrcDevice
                     f.TabSrc.SelectedTab = f.TabSrcExplorer
                     f.shellSrcExplorerFiles.Path = sFiles
                     f.ContextSrcFileSelAll.PerformClick()
                     f.TabDest.SelectedTab = f.TabDestPC
                     f.TabDest.SelectedTab = f.TabDestiTunes
                     errors = ClosingFinishediTunesCopiesByClick(Sub()
                                                                     WaitFor(Function() f.cmdSrcExplorerStart.Enabled)
                                                                     f.cmdSrcExplorerStart.PerformClick()
                                                                 End Sub)
                 End Sub)
        End Using
        Assert.Empty(errors)
        Assert.Equal({"Ann", "Bob", "Cy"}, Directory.GetFiles(sMusic).Select(Function(s)
                                                                                  Using tf As TagLib.File = TagLib.File.Create(s)
                                                                                      Return tf.Tag.FirstPerformer
                                                                                  End Using
                                                                              End Function).OrderBy(Function(s) s))
    End Sub

    ''' <summary>
    ''' Loads the library file as the user does from the menu, answering the library's splash; the
    ''' file is the one the iPodDestPath setting named at the start.
    ''' </summary>
    Friend Function LoadLibrary(ByVal sItl As String) As frmStart
        Dim f As frmStart = StartProgram()
        _iTunesDestPathITLE = sItl
        Answering(Of SplashScreen)(Sub(s) s.AcceptButton.PerformClick(), Sub() f.mnuLoadiTunesDB.PerformClick())
        Assert.Equal(sItl, _libraryDestiTunes.FilePath)
        Return f
    End Function

    ''' <summary>
    ''' A plain (unencrypted) "iTunes Library.itl": big-endian hdfm header, then hdsm sections with
    ''' the tracks of these titles, the master playlist of them all, a playlist "Mix" of the first,
    ''' and the music folder as iTunes writes it (file://localhost/ and the folder, here a Unix one).
    ''' </summary>
    Friend Function MakeItl(ByVal sFile As String, ByVal sMusicFolder As String, ParamArray titles() As String) As String
        Dim ids As Integer() = Enumerable.Range(100, titles.Length).ToArray
        Dim tracks As Byte()() = titles.Select(Function(s, i) Item("htim", 156, ids(i), {Hohm(2, s), Hohm(&HD, "/none/" & s & ".mp3")}, New Byte(135) {})).ToArray
        Dim sections As Byte() = B(Section(1, "htlm", tracks),
                                   Section(2, "hplm", {Playlist("Library", ids), Playlist("Mix", ids.Take(1))}),
                                   Section(4, Nothing, {Text.Encoding.ASCII.GetBytes("file://localhost/" & sMusicFolder.Replace("\", "/") & "/")}))
        Const sVersion As String = "12.1.0.71"
        Dim hl As Integer = 17 + sVersion.Length + 8
        Directory.CreateDirectory(Path.GetDirectoryName(sFile))
        File.WriteAllBytes(sFile, B("hdfm", hl, hl + sections.Length, 1, New Byte() {CByte(sVersion.Length)}, sVersion, New Byte(7) {}, sections))
        Return sFile
    End Function

    Private Function Playlist(ByVal sName As String, ByVal ids As IEnumerable(Of Integer)) As Byte()
        Dim items As Byte() = B(ids.Select(Function(id) B("hptm", 28, New Byte(15) {}, id)).ToArray)
        Dim name As Byte() = Hohm(&H64, sName)
        Return B("hpim", 64, 64 + name.Length + items.Length, 1, ids.Count, New Byte(43) {}, name, items)
    End Function

    ''' <summary>
    ''' An element with its hohm children: identifier, header length, element length, their count,
    ''' a field, the rest of the header.
    ''' </summary>
    Private Function Item(ByVal sId As String, ByVal hl As Integer, ByVal field As Integer, ByVal hohms As Byte()(), ByVal rest As Byte()) As Byte()
        Dim children As Byte() = B(hohms)
        Return B(sId, hl, hl + children.Length, hohms.Length, field, rest, children)
    End Function

    Private Function Hohm(ByVal type As Integer, ByVal s As String) As Byte()
        Dim d As Byte() = Text.Encoding.BigEndianUnicode.GetBytes(s)
        Return B("hohm", 24, 40 + d.Length, type, 0, 0, 1, d.Length, New Byte(7) {}, d)
    End Function

    ''' <summary>
    ''' A section; a list section (htlm, hplm) holds its items behind the list header.
    ''' </summary>
    Private Function Section(ByVal type As Integer, ByVal sList As String, ByVal items As Byte()()) As Byte()
        Dim content As Byte() = If(sList Is Nothing, B(items), B(sList, 16, items.Length, New Byte(3) {}, items))
        Return B("hdsm", 20, 20 + content.Length, type, New Byte(3) {}, content)
    End Function

    ''' <summary>
    ''' Joins the parts: a string as ASCII, an integer as 4 big-endian bytes, byte arrays as they are.
    ''' </summary>
    Private Function B(ParamArray parts() As Object) As Byte()
        Dim ms As New MemoryStream
        For Each p As Object In parts
            Dim d As Byte()
            If TypeOf p Is String Then
                d = Text.Encoding.ASCII.GetBytes(CStr(p))
            ElseIf TypeOf p Is Integer Then
                d = BitConverter.GetBytes(CInt(p)).Reverse.ToArray
            ElseIf TypeOf p Is Byte()() Then
                d = B(CType(p, Byte()()).Cast(Of Object).ToArray)
            Else
                d = CType(p, Byte())
            End If
            ms.Write(d, 0, d.Length)
        Next
        Return ms.ToArray
    End Function
End Class
