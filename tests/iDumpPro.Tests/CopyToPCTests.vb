''' <summary>
''' Copying ticked iPod songs to a folder on the PC, and the answers to a file already there.
''' </summary>
Public Class CopyToPCTests
    ''' <summary>
    ''' Built by the first Prepare that needs it and reused by later tests.
    ''' </summary>
    Private Shared ReadOnly Pods As String = Path.Combine(Work, "pcpods")

    ''' <summary>
    ''' Starts the program on an iPod with two songs (or the given iPods and count), the PC
    ''' folder destination and a naming pattern, and ticks all songs.
    ''' </summary>
    Private Shared Function Prepare(ByVal sDest As String, Optional ByVal sPods As String = Nothing, Optional ByVal nSongs As Integer = 2) As frmStart
        ' Built only when no other folder is given and it does not exist yet.
        If sPods Is Nothing AndAlso Not Directory.Exists(Pods) Then
            Dim music As String = Path.Combine(Work, "pcmusic")
            MakeiPod(Path.Combine(Pods, "P"), "Pod P", MakeAudio(Path.Combine(music, "p1.mp3"), "title=Morning", "artist=Ann", "album=Days", "track=1"),
                     MakeAudio(Path.Combine(music, "p2.mp3"), "title=Evening", "artist=Ann", "album=Days", "track=2"))
        End If
        Environment.SetEnvironmentVariable("PODLIB_DEVICE_FOLDERS", If(sPods, Pods))
        Dim f As frmStart = StartProgram()
        ' Switching to iTunes and then to PC makes the PC tab change really happen, so its handler
        ' runs.
        f.TabSrc.SelectedTab = f.TabSrcDevice
        f.TabDest.SelectedTab = f.TabDestiTunes
        f.TabDest.SelectedTab = f.TabDestPC
        f.mnuSearchForiPods.PerformClick()
        ' Waits for the search to end and exactly nSongs to be listed.
        WaitFor(Function() Not _bInFindiPods AndAlso Not f.BackgroundWorker1.IsBusy AndAlso f.olvSongs.GetItemCount = nSongs)
        f.txtBrowsePath.Text = sDest
        ' With this pattern, track 1 "Morning" becomes "1 Morning.mp3".
        f.txtOutPutFormat.Text = "TrackNumber Title"
        f.mnuSelectAll.PerformClick()
        Return f
    End Function

    ''' <summary>
    ''' Clicks Copy and waits for the copy window to finish, answering each "already there"
    ''' question with the given button, then closes the window.
    ''' </summary>
    Private Shared Function Copy(ByVal f As frmStart, Optional ByVal answer As Func(Of FrmCopyError, Button) = Nothing, Optional ByVal bCancel As Boolean = False) As Integer
        ' Counts the "already there" questions asked during one copy.
        Dim asked As Integer = 0
        ' The question handler is set up around the copy-window handler, which wraps the click on
        ' Copy, so both windows are answered while the copy runs.
        Answering(Of FrmCopyError)(Sub(d)
                                       asked += 1
                                       answer(d).PerformClick()
                                   End Sub,
                                   Sub() Answering(Of FrmCopy)(Sub(c)
                                                                   ' Cancels once, while the first track is being
                                                                   ' copied.
                                                                   If bCancel AndAlso c.cmdCancel.Text = "Cancel" AndAlso c.lblCopying.Text.StartsWith("Copying Track 1") Then c.cmdCancel.PerformClick()
                                                                   ' Closes the window when copying has stopped and the
                                                                   ' bar shows 100.
                                                                   If Not _bInCopyFunction AndAlso c.XPBar1.Value = 100 Then c.Close()
                                                               End Sub, Sub()
                                                                            WaitFor(Function() f.cmdCopy.Enabled)
                                                                            f.cmdCopy.PerformClick()
                                                                        End Sub))
        Return asked
    End Function

    <Fact>
    Public Sub TickedSongsArriveNamedByThePatternWithTheirTags()
        Dim sDest As String = Path.Combine(Work, "out1")
        OnUi(Sub()
                 Dim f As frmStart = Prepare(sDest)
                 f.chkCreateXML.Checked = True
                 Copy(f)
                 f.chkCreateXML.Checked = False
             End Sub)
        ' The XML file names both copied titles.
        Dim xml As String = File.ReadAllText(Path.Combine(sDest, "iTunes Music Library.xml"))
        Assert.Contains("<string>Morning</string>", xml)
        Assert.Contains("<string>Evening</string>", xml)
        Dim files() As String = Directory.GetFiles(sDest, "*.mp3").Select(Function(x) Path.GetFileName(x)).OrderBy(Function(x) x).ToArray
        ' Files are named by the pattern from track number and title.
        Assert.Equal(New String() {"1 Morning.mp3", "2 Evening.mp3"}, files)
        ' The copied file keeps its title, artist and album tags.
        Using tf As TagLib.File = TagLib.File.Create(Path.Combine(sDest, "1 Morning.mp3"))
            Assert.Equal("Morning", tf.Tag.Title)
            Assert.Equal("Ann", tf.Tag.FirstPerformer)
            Assert.Equal("Days", tf.Tag.Album)
        End Using
    End Sub

    ''' <summary>
    ''' A title holding a pattern word keeps it.
    ''' </summary>
    <Fact>
    Public Sub ATitleHoldingAPatternWordKeepsIt()
        Dim sPods As String = Path.Combine(Work, "pcpods2")
        ' One song, track 2, titled "Happy New Year"; the expected name shows the title kept whole
        ' after the number.
        MakeiPod(Path.Combine(sPods, "Q"), "Pod Q", MakeAudio(Path.Combine(Work, "pcmusic2", "q1.mp3"), "title=Happy New Year", "artist=Ann", "album=Days", "track=2"))
        Dim sDest As String = Path.Combine(Work, "out4")
        OnUi(Sub() Copy(Prepare(sDest, sPods, 1)))
        Assert.Equal({"2 Happy New Year.mp3"}, Directory.GetFiles(sDest, "*.mp3").Select(Function(x) Path.GetFileName(x)))
    End Sub

    <Fact>
    Public Sub CancelStopsTheCopyBeforeTheNextSong()
        Dim sDest As String = Path.Combine(Work, "out3")
        OnUi(Sub() Copy(Prepare(sDest), bCancel:=True))
        ' Passes if the folder was never made, or if it holds fewer than both songs.
        Assert.True(Not Directory.Exists(sDest) OrElse Directory.GetFiles(sDest).Length < 2)
    End Sub

    <Fact>
    Public Sub AFileAlreadyThereIsKeptOnNoAndReplacedOnYes()
        Dim sDest As String = Path.Combine(Work, "out2")
        Directory.CreateDirectory(sDest)
        Dim sOld As String = Path.Combine(sDest, "1 Morning.mp3")
        OnUi(Sub()
                 Dim f As frmStart = Prepare(sDest)
                 ' Written after Prepare, under the name the pattern gives Morning.
                 File.WriteAllText(sOld, "old")
                 ' With unattended mode off, the program asks about a file that is already there.
                 f.optUnattended.Checked = False
                 ' Only Morning's file is there, so one question is asked; No keeps the old
                 ' content.
                 Assert.Equal(1, Copy(f, Function(d) d.XPNo))
                 Assert.Equal("old", File.ReadAllText(sOld))
                 ' Ticks all songs again before the second copy.
                 f.mnuSelectAll.PerformClick()
                 ' The first copy wrote Evening, so both names now exist and two questions are
                 ' asked; Yes replaces the old file.
                 Assert.Equal(2, Copy(f, Function(d) d.XPYes))
                 Assert.NotEqual("old", File.ReadAllText(sOld))
                 f.optUnattended.Checked = True
             End Sub)
    End Sub
    <Fact>
    Public Sub DestinationFolderAndCopyOptionsAreChosenAndKept()
        Dim sFolder As String = Path.Combine(Work, "choose")
        Directory.CreateDirectory(Path.Combine(sFolder, "Sub"))
        OnUi(Sub()
                 Dim f As frmStart = StartProgram()
                 f.TabDest.SelectedTab = f.TabDestPC
                 ' Setting the list's path and clicking it makes that folder the destination,
                 ' shown with a trailing separator.
                 f.shellListView1DestPC.Path = Path.Combine(sFolder, "Sub")
                 InvokeClick(f.shellListView1DestPC)
                 Assert.Equal(Path.Combine(sFolder, "Sub") & Path.DirectorySeparatorChar, f.txtBrowsePath.Text)
                 ' The chosen folder is kept as the OutputFolder setting.
                 Assert.Equal(f.txtBrowsePath.Text, GetSetting("iDumpPro", "Settings", "OutputFolder"))
                 InvokeClick(f.cmdDefault)
                 ' The default button gives a folder ending in iDumpPro.
                 Assert.EndsWith("iDumpPro" & Path.DirectorySeparatorChar, f.txtBrowsePath.Text)
                 ' The two copy modes exclude each other, and full mode is kept as the text
                 ' "True".
                 f.mnuCopyModeFull.PerformClick()
                 Assert.False(f.mnuCopyModeBuffer.Checked)
                 Assert.Equal("True", GetSetting("iDumpPro", "Settings", "CopyModeFull"))
                 f.mnuCopyModeBuffer.PerformClick()
                 Assert.False(f.mnuCopyModeFull.Checked)
                 ' Format index 3 shows the quality list, and index 0 hides it.
                 f.cboAudioFormat.SelectedIndex = 3
                 Assert.True(f.cboQuality.Visible)
                 f.cboAudioFormat.SelectedIndex = 0
                 Assert.False(f.cboQuality.Visible)
             End Sub)
    End Sub
End Class
