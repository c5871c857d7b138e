Imports Xunit

''' <summary>
''' Ripping an audio CD: the drive is a folder of .wav tracks that AUDIOCD_DISC_FOLDERS names, and
''' CDDB answers from the folder's disc.cddb.
''' </summary>
Public Class RipCDTests
    ''' <summary>
    ''' Puts a disc of three tracks (the first as long as asked, the others a second) in the drive
    ''' and refreshes the Rip CD tab, as a user does, until both of frmReadCD's album look-ups have
    ''' answered.
    ''' </summary>
    Private Shared Sub InsertDisc(ByVal f As frmStart, ByVal sName As String, Optional ByVal nFirstSeconds As Integer = 1)
        ' Each disc folder is built once. After three tracks are made, ffmpeg overwrites track 1
        ' (-y) with a sine tone lasting nFirstSeconds.
        Dim sDisc As String = Path.Combine(Work, sName)
        If Not Directory.Exists(sDisc) Then
            For i As Integer = 1 To 3
                MakeAudio(Path.Combine(sDisc, "0" & i & ".wav"))
            Next
            Process.Start("ffmpeg", "-y -loglevel error -f lavfi -i sine=d=" & nFirstSeconds & " " & Path.Combine(sDisc, "01.wav")).WaitForExit()
            ' DTITLE holds "artist / album", and TTITLE0 to TTITLE2 name tracks 1 to 3 in order.
            File.WriteAllLines(Path.Combine(sDisc, "disc.cddb"), {"DTITLE=Disc Artist / Disc Album", "DYEAR=1999", "DGENRE=Rock", "TTITLE0=First", "TTITLE1=Second", "TTITLE2=Third"})
        End If
        Environment.SetEnvironmentVariable("AUDIOCD_DISC_FOLDERS", sDisc)
        f.TabSrc.SelectedTab = f.TabSrcRipCD
        f.cmdRipCDRefresh.PerformClick()
        ' The form's default instance through My.Forms, whose timers show when the album look-ups
        ' are done.
        Dim r As frmReadCD = iDumpPro.My.MyProject.Forms.frmReadCD
        ' Waits for both timers to stop and all three tracks to be listed. A fixed one-second
        ' pause follows.
        WaitFor(Function() Not r.tmrStartInit.Enabled AndAlso Not r.tmrFinalise.Enabled AndAlso f.olvSrcRipCD.GetItemCount = 3)
        Dim settled As Date = Now.AddSeconds(1)
        WaitFor(Function() Now > settled)
    End Sub

    <Fact>
    Public Sub RefreshListsTheDriveAndTheDiscWithItsAlbumInfoAndTheMenuTicks()
        OnUi(Sub()
                 Dim f As frmStart = StartProgram()
                 InsertDisc(f, "ripcd-disc")
                 Assert.Equal(1, f.cboRipCDdrives.Items.Count)
                 ' The titles follow TTITLE0 to TTITLE2, and DTITLE is split at " / " into artist
                 ' and album.
                 Assert.Equal({"First", "Second", "Third"}, f.olvSrcRipCD.Objects.Cast(Of clsRipCDItem).Select(Function(t) t.Title))
                 Assert.Equal({"Disc Artist", "Disc Album", "1999", "Rock"}, {f.txtRipCDArtist.Text, f.txtRipCDAlbum.Text, f.txtRipCDYear.Text, f.txtRipCDGenre.Text})
                 ' ToolStripMenuItem13 unticks every track and ToolStripMenuItem12 ticks them all
                 ' again.
                 f.ToolStripMenuItem13.PerformClick()
                 Assert.Equal(0, f.olvSrcRipCD.CheckedObjects.Count)
                 f.ToolStripMenuItem12.PerformClick()
                 Assert.Equal(3, f.olvSrcRipCD.CheckedObjects.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub RipsTheTickedTracksToAPcFolderWithTheTypedAlbum()
        OnUi(Sub()
                 Dim f As frmStart = StartProgram()
                 InsertDisc(f, "ripcd-disc")
                 ' Unticking the third track leaves two to rip. The typed artist and album must
                 ' replace the disc's values in the tags.
                 f.olvSrcRipCD.Items(2).Checked = False
                 f.txtRipCDArtist.Text = "Typed Artist"
                 f.txtRipCDAlbum.Text = "Typed Album"
                 Dim sOut As String = Path.Combine(Work, "ripcd-out") & Path.DirectorySeparatorChar
                 Directory.CreateDirectory(sOut)
                 f.TabDest.SelectedTab = f.TabDestPC
                 f.txtBrowsePath.Text = sOut
                 f.txtOutPutFormat.Text = "Artist\Album\TrackNumber Title"
                 Assert.Null(ClosingFinishedCopiesByClick(Sub()
                                                              f.cmdSrcRipCDStart.PerformClick()
                                                              ' Done when two mp3 files exist anywhere under the
                                                              ' folder and no FrmCopy window is still open.
                                                              WaitFor(Function() Directory.GetFiles(sOut, "*.mp3", SearchOption.AllDirectories).Length = 2 AndAlso Not Application.OpenForms.OfType(Of FrmCopy).Any)
                                                          End Sub))
                 ' Sorting by track number lets the titles be compared in disc order.
                 Dim tags = Directory.GetFiles(sOut, "*.mp3", SearchOption.AllDirectories).Select(Function(s) TagLib.File.Create(s).Tag).OrderBy(Function(t) t.Track).ToList
                 Assert.Equal({"First", "Second"}, tags.Select(Function(t) t.Title))
                 Assert.All(tags, Sub(t)
                                      Assert.Equal("Typed Artist", t.FirstPerformer)
                                      Assert.Equal("Typed Album", t.Album)
                                  End Sub)
             End Sub)
    End Sub

    <Fact>
    Public Sub RipsEveryTickedTrackIntoTheITunesMusicFolder()
        Dim itunes As New CopyToiTunesTests
        ' A fresh GUID-named root makes each run start with an empty music folder. The library
        ' helpers come from CopyToiTunesTests.
        Dim root As String = Path.Combine(Work, "ripcd-itunes-" & Guid.NewGuid.ToString("N"))
        Dim sMusic As String = Path.Combine(root, "music")
        Dim sItl As String = itunes.MakeItl(Path.Combine(root, "iTunes Library.itl"), sMusic, "Song One")
        Dim errors As List(Of String) = Nothing
        OnUi(Sub()
                 Dim f As frmStart = itunes.LoadLibrary(sItl)
                 InsertDisc(f, "ripcd-disc")
                 f.olvSrcRipCD.Items(2).Checked = False
                 f.TabDest.SelectedTab = f.TabDestPC
                 f.TabDest.SelectedTab = f.TabDestiTunes
                 errors = ClosingFinishediTunesCopiesByClick(Sub()
                                                                 f.cmdSrcRipCDStart.PerformClick()
                                                                 ' The second argument raises the wait limit to 120.
                                                                 ' The wait ends when the music folder exists,
                                                                 ' booRipCD is clear and the copy window is gone.
                                                                 WaitFor(Function() Directory.Exists(sMusic) AndAlso Not booRipCD AndAlso Not Application.OpenForms.OfType(Of frmCopyToiTunes).Any, 120)
                                                             End Sub)
             End Sub)
        Assert.Empty(errors)
        ' Nothing was typed, so the file names join the disc's artist with each track title from
        ' the disc data.
        Assert.Equal({"Disc Artist First.mp3", "Disc Artist Second.mp3"}, Directory.GetFiles(sMusic).Select(Function(s) Path.GetFileName(s)).OrderBy(Function(s) s))
    End Sub

    <Fact>
    Public Sub CancelStopsTheRipWithoutACopyAndStartWorksAgain()
        OnUi(Sub()
                 Dim f As frmStart = StartProgram()
                 ' A 300-second first track keeps the rip running long enough for Cancel to be
                 ' clicked.
                 InsertDisc(f, "ripcd-long", 300)
                 Dim r As frmReadCD = iDumpPro.My.MyProject.Forms.frmReadCD
                 Dim bCopy As Boolean
                 ' Any FrmCopy seen sets bCopy, and message boxes are closed. A cancelled rip must
                 ' show no copy window, report the cancel in the status bar and re-enable Start.
                 Answering(Of Form)(Sub(m)
                                        bCopy = bCopy OrElse TypeOf m Is FrmCopy
                                        If TypeOf m Is FrmCopy OrElse m.GetType.Name = "MessageBoxForm" Then m.Close()
                                    End Sub,
                                    Sub()
                                        f.cmdSrcRipCDStart.PerformClick()
                                        WaitFor(Function() booRipCD)
                                        r.cmdCancel.PerformClick()
                                        WaitFor(Function() Not booRipCD)
                                    End Sub)
                 Assert.False(bCopy)
                 Assert.Equal("Ripping Cancelled", f.sBarStatus2.Text)
                 Assert.True(f.cmdSrcRipCDStart.Enabled)
             End Sub)
    End Sub
End Class
