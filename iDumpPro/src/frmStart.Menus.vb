Imports System.IO
Imports System.Net

Partial Public Class frmStart
    Inherits System.Windows.Forms.Form

#Region "Language"
    ''' <summary>
    ''' Chooses a language as frmLanguage does: the two-letter code goes into _Action and the
    ''' saved setting, and its menu item is the one checked.
    ''' </summary>
    Private Sub mnuLanguage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEnglish2.Click, mnuGerman2.Click, mnuSpanish2.Click, mnuFrench2.Click, mnuRissian.Click, mnuChinese.Click, mnuJapanese.Click
        _Action = LanguageMenus.First(Function(m) m.Value Is sender).Key
        SaveSetting("iDumpPro", "Start", "Instance", _Action)
        CheckLanguageMenu(_Action)
    End Sub

    Private ReadOnly Property LanguageMenus As Dictionary(Of String, ToolStripMenuItem)
        Get
            Return New Dictionary(Of String, ToolStripMenuItem) From {{"en", mnuEnglish2}, {"de", mnuGerman2}, {"es", mnuSpanish2}, {"fr", mnuFrench2}, {"ru", mnuRissian}, {"zh", mnuChinese}, {"ja", mnuJapanese}}
        End Get
    End Property

    ''' <summary>
    ''' Checks the menu item of the language code. With no language chosen yet, frmLanguage asks
    ''' for one first.
    ''' </summary>
    Private Sub CheckLanguageMenu(ByVal sLanguage As String)
        If sLanguage = "" Then
            Dim f As New frmLanguage
            f.StartPosition = FormStartPosition.CenterScreen
            f.ShowDialog()
            f.Dispose()
            sLanguage = GetSetting("iDumpPro", "Start", "Instance", "en")
        End If
        For Each m In LanguageMenus
            m.Value.Checked = (m.Key = sLanguage)
        Next
    End Sub
#End Region

#Region "Help and about"
    Private Sub mnuHelpdoc2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HelpDocumentToolStripMenuItem.Click, mnuHelpdoc2.Click
        OpenAddress("http://www.vendor.example")
    End Sub

    Private Sub mnuSupport2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSupport2.Click
        OpenAddress("mailto:support@vendor.example")
    End Sub

    Private Sub mnuGoClassicPro_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuGoClassicPro.Click
        OpenAddress("http://www.vendor.example")
    End Sub

    ''' <summary>
    ''' Picks the iTunes library file (.itl) beside its path box on the iTunes destination tab; it
    ''' is kept under iPodDestPath, as the wizard keeps it.
    ''' </summary>
    Private Sub picSelectiTle_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picSelectiTle.Click
        PickiTunesLibrary()
    End Sub

    ''' <summary>
    ''' Opens a web or mail address in the system's browser or mail client. Mono 6 no longer hands
    ''' an address on by itself, so xdg-open is asked next; where neither opens it, it is logged.
    ''' </summary>
    Friend Shared Sub OpenAddress(ByVal sAddress As String)
        Try
            Process.Start(sAddress)
        Catch
            Try
                Process.Start("xdg-open", sAddress)
            Catch ex As Exception
                DebugLog("OpenAddress: " & ex.Message)
            End Try
        End Try
    End Sub

    Private Sub mnuAbout2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAbout2.Click
        Dim f As New frmAbout
        f.StartPosition = FormStartPosition.CenterParent
        f.ShowDialog(Me)
        f.Dispose()
    End Sub
#End Region

#Region "Updates, usage data and logs"
    ''' <summary>
    ''' The address of the product's server, from the IDUMPPRO_SERVER setting; it is this machine
    ''' unless the setting says otherwise.
    ''' </summary>
    Private Function ServerAddress() As String
        Dim s As String = Environment.GetEnvironmentVariable("IDUMPPRO_SERVER")
        If String.IsNullOrEmpty(s) Then s = "http://localhost:8080/"
        If Not s.EndsWith("/") Then s &= "/"
        Return s
    End Function

    Private Sub mnuCheckForUpdate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCheckForUpdate.Click
        booUserAskedForUpdate = True
        CheckNewVersion()
    End Sub

    Private Sub tmrCheckNewVersion_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrCheckNewVersion.Tick
        tmrCheckNewVersion.Enabled = False
        booUserAskedForUpdate = False
        CheckNewVersion()
    End Sub

    ''' <summary>
    ''' Asks the server for the newest version number. A newer one offers its download page; a
    ''' failed check is only reported when the user asked for it.
    ''' </summary>
    Private Sub CheckNewVersion()
        Try
            Dim sLatest As String
            Using client As New WebClient
                sLatest = client.DownloadString(ServerAddress() & "version.txt").Trim
            End Using
            If New Version(sLatest) > My.Application.Info.Version Then
                If MsgBox("Version " & sLatest & " of iDumpPro is available. Download it now?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    OpenAddress(ServerAddress() & "download")
                End If
            ElseIf booUserAskedForUpdate Then
                MsgBox("You have the latest version of iDumpPro.", MsgBoxStyle.OkOnly)
            End If
        Catch ex As Exception
            DebugLog("CheckNewVersion: " & ex.Message)
            If booUserAskedForUpdate Then MsgBox("Unable to check for updates: " & ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    Private Sub mnuSendUsageData_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSendUsageData.Click
        mnuSendUsageData.Checked = Not mnuSendUsageData.Checked
        SaveSettings()
    End Sub

    ''' <summary>
    ''' Sends the version and system once a run, when the user allows usage data. Failure is only
    ''' logged.
    ''' </summary>
    Private Sub tmrCheckDataUsage_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrCheckDataUsage.Tick
        tmrCheckDataUsage.Enabled = False
        If Not _AllowUsageData Then Exit Sub
        Try
            Using client As New WebClient
                client.UploadString(ServerAddress() & "usage", "version=" & Application.ProductVersion & "&os=" & Environment.OSVersion.ToString)
            End Using
        Catch ex As Exception
            DebugLog("Usage data not sent: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the debug log through the crash reporter, the way a crash report goes.
    ''' </summary>
    Private Sub mnuSendAppLogs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSendAppLogs.Click
        Dim crashReporter As New CrashReporterDotNET.ReportCrash() With {
            .DebugLogFile = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\DebugIDP.log",
            .ToEmail = "support@vendor.example"}
        crashReporter.Send(New Exception("Logs sent by the user"))
        MsgBox("The logs have been sent.", MsgBoxStyle.OkOnly)
    End Sub

    ''' <summary>
    ''' Turns the debug log on and off as frmStart_Load does at start; the menu item checks itself.
    ''' </summary>
    Private Sub mnuDebugOn2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDebugOn2.Click
        _DebugOn = mnuDebugOn2.Checked
        If _DebugOn Then
            PodLib.DebugLogger.StartLogging(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\DebugIDP.log")
        Else
            PodLib.DebugLogger.StopLogging()
        End If
        SaveSettings()
    End Sub
#End Region

#Region "Wizard and exit"
    ''' <summary>
    ''' After the wizard closes, the main window takes up what it saved.
    ''' </summary>
    Private Sub mnuFileWizard_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileWizard.Click
        Dim f As New frmWizard
        f.StartPosition = FormStartPosition.CenterParent
        f.ShowDialog(Me)
        f.Dispose()
        LoadSettings()
    End Sub

    Private Sub mnuExit2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExit2.Click
        Me.Close()
    End Sub
#End Region

End Class
