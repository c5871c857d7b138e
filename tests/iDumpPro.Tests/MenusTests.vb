Imports System.Net
Imports System.Reflection

''' <summary>
''' The main window's menus and dialogs, the set-up wizard and the crash report.
''' </summary>
Public Class MenusTests
    ''' <summary>
    ''' Runs the action, answering each message box with the result; gives the boxes' texts.
    ''' </summary>
    Private Shared Function Said(ByVal result As DialogResult, ByVal action As Action) As List(Of String)
        ' Records each message box once, even if the handler sees the same form again, and skips
        ' any other form or any box that is not modal. The boxes are closed with the given result.
        Dim seen As New List(Of Form)
        Answering(Of Form)(Sub(m)
            If m.GetType.Name <> "MessageBoxForm" OrElse Not m.Modal OrElse seen.Contains(m) Then Exit Sub
            seen.Add(m)
            m.DialogResult = result
            m.Close()
        End Sub, action)
        ' The text comes from the box's private field "msgbox_text", read by reflection. The list
        ' is in the order the boxes appeared.
        Return seen.Select(Function(m) CStr(m.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(m))).ToList
    End Function

    ''' <summary>
    ''' An xdg-open on the PATH that writes each address it is given to the file returned.
    ''' </summary>
    Private Shared Function FakeBrowser() As String
        Dim bin As String = Path.Combine(Work, "bin")
        Directory.CreateDirectory(bin)
        ' The script uses LF line endings so its first line runs as a shebang. It appends its
        ' first argument to "opened", one line per launch.
        File.WriteAllText(bin & "/xdg-open", "#!/bin/sh" & vbLf & "echo ""$1"" >> " & bin & "/opened" & vbLf)
        Process.Start("chmod", "+x " & bin & "/xdg-open").WaitForExit()
        ' The StartsWith check puts bin on the PATH only once, however many tests call this.
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(bin) Then Environment.SetEnvironmentVariable("PATH", bin & ":" & Environment.GetEnvironmentVariable("PATH"))
        ' Each test starts with no "opened" file, so a file's existence means this test launched
        ' something.
        File.Delete(bin & "/opened")
        Return bin & "/opened"
    End Function

    ''' <summary>
    ''' A new main window, started as the next start does; a language dialog is answered German.
    ''' </summary>
    Private Shared Function Restarted() As frmStart
        Dim f As New frmStart
        ' f.Show brings up the dialogs. A language dialog, if shown, is answered German, and the
        ' registration dialog is answered with Continue.
        Answering(Of frmLanguage)(Sub(l) l.cmdGerman.PerformClick(), Sub() Answering(Of frmRegistration)(Sub(r) r.butContinue.PerformClick(), AddressOf f.Show))
        Return f
    End Function

    <Fact>
    Public Sub RegistrationRefusesEmptyFieldsAndWrongCodesAndOpensThePurchasePage()
        OnUi(Sub()
            StartProgram()
            Dim opened As String = FakeBrowser()
            Dim n As Integer = 0
            Dim answer As Action(Of frmRegistration) = Sub(r)
                ' While any other modal form, such as a message box, is open, the handler does
                ' nothing, so n counts only visits to the front registration form. Step 1 fills
                ' only the name, step 2 adds a wrong code, step 3 opens the purchase page and step
                ' 4 continues.
                If Application.OpenForms.OfType(Of Form).Any(Function(m) m.Modal AndAlso Not TypeOf m Is frmRegistration) Then Exit Sub
                n += 1
                Select Case n
                    Case 1 : r.txtLicenseName.Text = "me@example.org" : r.btnRegister.PerformClick()
                    Case 2 : r.txtRegCode.Text = "WRONG-1234" : r.btnRegister.PerformClick()
                    Case 3 : r.btnPurchase.PerformClick()
                    Case 4 : r.butContinue.PerformClick()
                End Select
            End Sub
            ' The two message boxes, each answered OK, are the empty-fields refusal and the
            ' invalid-code refusal, in that order. The program stays unregistered throughout.
            Assert.Equal({"Several fields are empty. Please fill them.", "Your license is invalid!"}, Said(DialogResult.OK, Sub() Answering(answer, Sub() Assert.False(isRegistered()))))
            ' A refused code is not saved as the registration code.
            Assert.Equal("", GetSetting("PodSafe", "Registration", "RegCode", ""))
            WaitFor(Function() File.Exists(opened))
            Assert.Equal({"http://www.vendor.example"}, File.ReadAllLines(opened))
        End Sub)
    End Sub

    <Fact>
    Public Sub LanguageAndDebugChoicesSurviveARestartAndExitClosesTheWindow()
        OnUi(Sub()
            Dim f As frmStart = StartProgram()
            ' Recording the starting state keeps the assert true whether debug began on or off,
            ' since each click flips it.
            Dim bDebug As Boolean = f.mnuDebugOn2.Checked
            f.mnuFrench2.PerformClick()
            f.mnuDebugOn2.PerformClick()
            ' Builds a second main window in the same process, so it reads the settings the first
            ' one saved.
            Dim again As frmStart = Restarted()
            Try
                Assert.True(again.mnuFrench2.Checked AndAlso Not again.mnuEnglish2.Checked)
                Assert.Equal(Not bDebug, again.mnuDebugOn2.Checked)
            Finally
                ' Exit runs in Finally so the second window is closed even if an assert fails.
                ' IsDisposed then shows that Exit disposed it.
                again.mnuExit2.PerformClick()
            End Try
            Assert.True(again.IsDisposed)

            ' With no language saved, the next start asks for one.
            SaveSetting("iDumpPro", "Start", "Instance", "")
            ' With the saved language cleared, this start shows the language dialog. The German
            ' answer is then saved as "de".
            again = Restarted()
            Try
                Assert.True(again.mnuGerman2.Checked AndAlso Not again.mnuFrench2.Checked)
                Assert.Equal("de", GetSetting("iDumpPro", "Start", "Instance", ""))
            Finally
                again.Close()
                ' Switches the first window back to English and flips debug back to its starting
                ' state.
                f.mnuEnglish2.PerformClick()
                f.mnuDebugOn2.PerformClick()
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub HelpAndSupportOpenTheirAddressesAndAboutShowsTheUnregisteredCopy()
        OnUi(Sub()
            Dim f As frmStart = StartProgram()
            Dim opened As String = FakeBrowser()
            f.HelpDocumentToolStripMenuItem.PerformClick()
            f.mnuHelpdoc2.PerformClick()
            f.mnuSupport2.PerformClick()
            ' Waits until all three launches have been written. They are sorted before comparing
            ' because the lines may arrive in any order.
            WaitFor(Function() File.Exists(opened) AndAlso File.ReadAllLines(opened).Length = 3)
            Assert.Equal({"http://www.vendor.example", "http://www.vendor.example", "mailto:support@vendor.example"}, File.ReadAllLines(opened).OrderBy(Function(s) s))
            Dim sStatus As String = Nothing
            ' The status label is read before Close, while the About dialog is still open.
            Answering(Of frmAbout)(Sub(a)
                sStatus = a.lblStatus.Text
                a.cmdClose.PerformClick()
            End Sub, Sub() f.mnuAbout2.PerformClick())
            Assert.Equal("UnRegistered", sStatus)
        End Sub)
    End Sub

    <Fact>
    Public Sub UpdatesAndUsageDataGoToThisMachineAndTheDebugLogIsSentWithTheLogs()
        ' A server on this machine answers every request with a newer version.
        Dim server As New HttpListener
        ' The port depends on the process id to stay apart from other test processes. For example,
        ' pid 54321 gives 54321 Mod 20000 = 14321, so the port is 34321, always within 20000 to
        ' 39999.
        server.Prefixes.Add("http://localhost:" & (20000 + Process.GetCurrentProcess.Id Mod 20000) & "/")
        server.Start()
        Dim asked As New Concurrent.ConcurrentQueue(Of String)
        ' Every request's path is queued and answered with "99.0". server.Close makes GetContext
        ' throw, which is caught and ends the thread's loop.
        Call New Threading.Thread(Sub()
            Try
                Do
                    Dim c As HttpListenerContext = server.GetContext()
                    asked.Enqueue(c.Request.Url.AbsolutePath)
                    c.Response.Close(Text.Encoding.ASCII.GetBytes("99.0"), False)
                Loop
            Catch
            End Try
        End Sub) With {.IsBackground = True}.Start()
        Environment.SetEnvironmentVariable("CRASHREPORT_FOLDER", Path.Combine(Work, "logs"))
        OnUi(Sub()
            Dim f As frmStart = StartProgram()
            ' The checks at start are done, then the server is this test's.
            WaitFor(Function() f.tmrUpdateSelected.Enabled AndAlso Not f.tmrCheckNewVersion.Enabled AndAlso Not f.tmrCheckDataUsage.Enabled)
            ' The listener has a single prefix, and the program now sends its requests to it.
            Environment.SetEnvironmentVariable("IDUMPPRO_SERVER", server.Prefixes.Single)
            ' Enabling the timer reruns the version check, and the timer turns itself off when
            ' done. The "99.0" reply brings up the download prompt, which is answered No.
            Assert.Equal({"Version 99.0 of iDumpPro is available. Download it now?"}, Said(DialogResult.No, Sub()
                f.tmrCheckNewVersion.Enabled = True
                WaitFor(Function() Not f.tmrCheckNewVersion.Enabled)
            End Sub))
            ' Usage sending is turned on only if off, and the usage timer is rerun until the
            ' server has seen a "/usage" request.
            If Not f.mnuSendUsageData.Checked Then f.mnuSendUsageData.PerformClick()
            f.tmrCheckDataUsage.Enabled = True
            WaitFor(Function() asked.Contains("/usage"))
            server.Close()
            ' With the listener closed, the manual check shows exactly one box, with the failure
            ' text.
            Assert.StartsWith("Unable to check for updates: ", Said(DialogResult.OK, Sub() f.mnuCheckForUpdate.PerformClick()).Single)
            ' Debug is first made off, then turned on for one line and off for the next. So only
            ' the first line may reach the sent logs.
            If f.mnuDebugOn2.Checked Then f.mnuDebugOn2.PerformClick()
            f.mnuDebugOn2.PerformClick()
            DebugLog("menus test: logging on")
            f.mnuDebugOn2.PerformClick()
            DebugLog("menus test: logging off")
            Assert.Equal({"The logs have been sent."}, Said(DialogResult.OK, Sub() f.mnuSendAppLogs.PerformClick()))
            ' Single requires the log folder to hold exactly one report.
            Dim report As String = File.ReadAllText(Directory.GetFiles(Path.Combine(Work, "logs")).Single)
            Assert.Contains("menus test: logging on", report)
            Assert.DoesNotContain("menus test: logging off", report)
        End Sub)
        Environment.SetEnvironmentVariable("IDUMPPRO_SERVER", Nothing)
        Environment.SetEnvironmentVariable("CRASHREPORT_FOLDER", Nothing)
    End Sub

    <Fact>
    Public Sub WizardChoicesShowInTheMainWindowOptions()
        Dim music As String = Path.Combine(Work, "music")
        ' Builds the default library layout in the fake music folder, a media folder and an empty
        ' .itl file. A second .itl file under "Picked" is the one the file dialog returns.
        Directory.CreateDirectory(music & "/iTunes/iTunes Media")
        File.WriteAllText(music & "/iTunes/iTunes Library.itl", "")
        Dim sPicked As String = Directory.CreateDirectory(music & "/Picked").FullName & "/iTunes Library.itl"
        File.WriteAllText(sPicked, "")
        ' Points the program's music folder at the test folder for the wizard to search.
        Environment.SetEnvironmentVariable("XDG_MUSIC_DIR", music)
        Try
            OnUi(Sub()
                Dim f As frmStart = StartProgram()
                ' Keeps the two shared path values so Finally can restore them.
                Dim sOld() As String = {_iTunesDestPathITLE, _iTunesDestPath}
                ' Clearing iPodDestPath means the later assert sees only what the wizard wrote.
                SaveSetting("iDumpPro", "Settings", "iPodDestPath", "")
                ' The menu items and the wizard's checkboxes pair by index. Each checkbox is set
                ' to the opposite of its menu item's starting state.
                Dim items() As ToolStripMenuItem = {f.mnuActionArtworkFromSource, f.mnuActionArtworkFromAmazon, f.mnuSearchForIPodsToolStripMenuItem, f.mnuIgnoreIPodsNotFoundErrorToolStripMenuItem, f.mnuSendUsageData}
                Dim was() As Boolean = items.Select(Function(m) m.Checked).ToArray
                Try
                    Answering(Of frmWizard)(Sub(w)
                        Dim boxes() As CheckBox = {w.chkb_copyartwork, w.chkb_onlineartwork, w.chkb_scandevices, w.chkb_IgnoreIpodsnotFoundError, w.chkDataUsage}
                        ' Five pages are walked, flipping one box on each before pressing Next.
                        ' The asserts show the choices reach the menus even though the wizard ends
                        ' with Cancel.
                        For i As Integer = 0 To 4
                            ' On the iTunes page the picker's file dialog is answered with the chosen library,
                            ' and the media folder's picker is cancelled.
                            If w.PaneliTunesFolder.Visible Then
                                Answering(Of Form)(Sub(d)
                                    If d.GetType.Name <> "DialogForm" Then Exit Sub
                                    ' "DialogForm" is the form the file dialog shows. Its private
                                    ' name box and Open button are reached by reflection on
                                    ' FileDialog.
                                    Dim field As Func(Of String, Object) = Function(s) GetType(FileDialog).GetField(s, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(w.OpenFileDialog1)
                                    CType(field("fileNameComboBox"), ComboBox).Text = sPicked
                                    CType(field("openSaveButton"), Button).PerformClick()
                                End Sub, Sub() InvokeClick(w.PictureBox2))
                                Answering(Of Form)(Sub(d)
                                    If d.GetType.Name <> "DialogForm" Then Exit Sub
                                    ' Cancelling the folder picker keeps the default media folder.
                                    ' That folder is saved as iPodDestPathOLD with backslash
                                    ' separators.
                                    CType(GetType(FolderBrowserDialog).GetField("cancelButton", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(w.FolderBrowserDialog1), Button).PerformClick()
                                End Sub, Sub() InvokeClick(w.PictureBox3))
                            End If
                            boxes(i).Checked = Not was(i)
                            w.btn_next.PerformClick()
                        Next
                        w.btn_cancel.PerformClick()
                    End Sub, Sub() f.mnuFileWizard.PerformClick())
                    Assert.Equal(was.Select(Function(b) Not b), items.Select(Function(m) m.Checked))
                    Assert.Equal(sPicked, GetSetting("iDumpPro", "Settings", "iPodDestPath"))
                    Assert.Equal(music & "\iTunes\iTunes Media", GetSetting("iDumpPro", "Settings", "iPodDestPathOLD"))
                Finally
                    For i As Integer = 0 To 4
                        ' Clicks each item whose state still differs, flipping it back. The two
                        ' settings and the shared path fields are then restored.
                        If items(i).Checked <> was(i) Then items(i).PerformClick()
                    Next
                    SaveSetting("iDumpPro", "Settings", "iPodDestPath", sOld(0))
                    SaveSetting("iDumpPro", "Settings", "iPodDestPathOLD", sOld(1))
                    _iTunesDestPathITLE = sOld(0)
                    _iTunesDestPath = sOld(1)
                End Try
            End Sub)
        Finally
            Environment.SetEnvironmentVariable("XDG_MUSIC_DIR", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub WizardOpensTheProfileFolderWhereTheDefaultiTunesFolderIsMissing()
        ' This music folder holds no library files, so the wizard shows the missing-files message.
        ' Answering Yes opens the user's profile folder through the fake browser.
        Environment.SetEnvironmentVariable("XDG_MUSIC_DIR", Directory.CreateDirectory(Path.Combine(Work, "music-without-itunes")).FullName)
        Try
            OnUi(Sub()
                Dim f As frmStart = StartProgram()
                Dim opened As String = FakeBrowser()
                Assert.StartsWith("Unable to find default iTunes files", Said(DialogResult.Yes, Sub() f.mnuFileWizard.PerformClick()).First)
                WaitFor(Function() File.Exists(opened))
                Assert.Equal({Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)}, File.ReadAllLines(opened))
            End Sub)
        Finally
            Environment.SetEnvironmentVariable("XDG_MUSIC_DIR", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub AnUnhandledExceptionLeavesACrashReport()
        ' The program itself, its trial start date unreadable: registration fails as it loads.
        Dim home As String = Path.Combine(Work, "crash-home")
        ' A separate HOME holds a Mono registry file whose FirstRun value "not a date" cannot be
        ' parsed. The program runs in its own process, so its crash ends that process with exit
        ' code 1, not the test run.
        Dim reg As String = Directory.CreateDirectory(home & "/.mono/registry/CurrentUser/software/vb and vba program settings/podsafe/registration").FullName
        File.WriteAllText(reg & "/values.xml", "<values><value name=""FirstRun"" type=""string"">not a date</value></values>")
        Dim psi As New ProcessStartInfo("mono", """" & GetType(frmStart).Assembly.Location & """") With {.UseShellExecute = False}
        psi.EnvironmentVariables("HOME") = home
        psi.EnvironmentVariables("CRASHREPORT_FOLDER") = Path.Combine(Work, "crash")
        Using p As Process = Process.Start(psi)
            Try
                ' Waits up to 60 seconds. Finally kills the process if it is still running, so a
                ' hang cannot outlive the test.
                Assert.True(p.WaitForExit(60000))
                Assert.Equal(1, p.ExitCode)
            Finally
                If Not p.HasExited Then p.Kill()
            End Try
        End Using
        Dim report As String = File.ReadAllText(Directory.GetFiles(Path.Combine(Work, "crash")).Single)
        Assert.Contains("System.FormatException", report)
        Assert.Contains("frmRegistration.frmRegistration_Load", report)
    End Sub
End Class
