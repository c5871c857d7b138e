''' <summary>
''' The start: registration first, then the main window with its tabs, lists and menus filled.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartsUnregisteredBehindTheRegistrationDialog()
        OnUi(Sub()
                 Dim f As frmStart = StartProgram()
                 Assert.True(f.Visible)
                 Assert.False(AppIsRegistered)
                 Assert.Equal(4, f.TabSrc.TabPages.Count)
                 Assert.Equal(3, f.TabDest.TabPages.Count)
                 Assert.Equal(17, f.cboAudioFormat.Items.Count)
                 Assert.Equal(3, f.cboDestiTunesQuality.Items.Count)
                 Assert.True(f.mnuActionMenu.DropDownItems.Count > 0)
             End Sub)
    End Sub

    <Fact>
    Public Sub TheSplashWaitEndsWhenTheSplashClosesOnTheStartsSignal()
        OnUi(Sub()
                 Dim s As New frmSplash
                 s.Show()
                 ' The start signals that it is done a moment after the splash began to wait.
                 Dim signal As New Timer With {.Interval = 500}
                 AddHandler signal.Tick, Sub() SaveSetting("iFUNBOX", "Preferences", "CloseSplash", "True")
                 signal.Start()
                 Dim watch As Stopwatch = Stopwatch.StartNew
                 s.OnLoadComplete()
                 signal.Dispose()
                 Assert.True(s.IsDisposed)
                 Assert.InRange(watch.Elapsed.TotalSeconds, 0, 10)
             End Sub)
    End Sub

    <Fact>
    Public Sub NoKeyPassesTheLicenceCheck()
        Assert.False(isKeyValid("ANY-CODE-1234"))
        Assert.False(isKeyValid(""))
    End Sub
End Class
