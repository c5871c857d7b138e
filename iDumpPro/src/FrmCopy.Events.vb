' Event handlers for the copy progress window. On load it initialises the sound components, sets
' the localised captions, applies the copy mode to the device file system, subscribes to its
' copy-progress event, and starts one of two timers depending on which copy list has work.
' Progress from the file system and from the sound recorder all drives the same bar, XPBar0, while
' tmrTimer1 cycles xBarLoop as a looping indicator. Recorder start and stop events toggle
' bExportCompleted, and the CD cover and CDDB events set the shared flags booCdRequestAlbumInfo
' and booCdRequestPictureFailed.
Imports System.Threading
Imports System.Text
Imports TagLib
Imports System.ComponentModel
Imports System.Environment
Imports iDumpPro.ExtensionMethods
Imports PodLib.IPodDevice
Imports PodLib.IPodDevice.Device
Imports PodLib.IPodDevice.Components.Sync

Partial Public Class FrmCopy
    Inherits System.Windows.Forms.Form

    Private Sub FrmCopy_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Any failing step is logged with Erl, which is the last numeric label reached (for
        ' example 130 if subscribing fails), and Resume Next then continues with the following
        ' statement, so the later setup steps still run.
        On Error GoTo errorhandler
        Me.Height = 188
        ' Without this, controls touched from a non-UI thread throw an exception, so progress
        ' handlers can set the bars directly.
        Control.CheckForIllegalCrossThreadCalls = False
        audioDjStudio1.InitSoundSystem(1, 0, 0, 0, 0, -1)
        audioSoundRecorder1.InitRecordingSystem()
        lstErrors.Items.Clear()
102:
        ' IIf evaluates both resource lookups and then picks the plugin title when ModMain._iPod
        ' is Nothing.
        Me.Text = IIf(ModMain._iPod Is Nothing, Resources.GetString(Resources.enumStringConsts.CL_PLUGIN_TITLE), Resources.GetString(Resources.enumStringConsts.CL_DPW_TITLE))
104:
        lblCopying.Text = Resources.GetString(Resources.enumStringConsts.CL_COPYING_PLEASE_WAIT)
106:
        cmdCancel.Text = Resources.GetString(Resources.enumStringConsts.CL_CANCEL)

110:
        ' Lower-cases the output format text on the start form in place.
        frmStart.txtOutPutFormat.Text = LCase(frmStart.txtOutPutFormat.Text)

120:
        ' Failsafe mode is on exactly when the full copy mode menu item is checked.
        ModMain._iPod.FileSystem.FailsafeMode = frmStart.mnuCopyModeFull.Checked
130:
        AddHandler ModMain._iPod.FileSystem.FileCopyProgress, AddressOf SourceFileCopyProgress

        ' File tracks take priority: tmrStart runs only when _CopyFileTracks is empty and
        ' _CopyTracks has items, and if both are empty only the message is shown.
        If ModMain._CopyFileTracks.Count > 0 Then
135:
            tmrCopyFiles.Enabled = True
        Else
            If ModMain._CopyTracks.Count > 0 Then 'Cool, we have something to do!
140:
                tmrStart.Enabled = True
            Else
                MsgBox("No files to copy, nothing to do...")

            End If
        End If

        Exit Sub
errorhandler:
        DebugLog(Err.Description & " at line: " & CStr(Erl) & " @sub: FRMCopy on load")
        Resume Next
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Toggles between the short window and the taller one that shows the error list; any
        ' height above 188, the height the form loads at, counts as expanded.
        If Me.Height <= 188 Then
            Me.Height = 384
        Else
            Me.Height = 181
        End If
    End Sub

    Private Sub SourceFileCopyProgress(ByVal fileLength As Long, ByVal bytesTransferred As Long)
        ' Converts bytes to a percentage, for example 512 of 2048 bytes gives 25, and DoEvents
        ' lets the form repaint during the copy.
        Me.XPBar0.Value = (bytesTransferred / fileLength) * 100
        Application.DoEvents()
    End Sub

    Private Sub audioSoundRecorder1_AudioExtractFromVideoPerc(ByVal sender As System.Object, ByVal e As AudioSoundRecorder.AudioExtractFromVideoPercEventArgs) Handles audioSoundRecorder1.AudioExtractFromVideoPerc
        XPBar0.Value = e.nPercentage
    End Sub

    Private Sub audioSoundRecorder1_CdCoverPictureFileAvailableEx(ByVal sender As System.Object, ByVal e As AudioSoundRecorder.CdCoverPictureFileAvailableExEventArgs) Handles audioSoundRecorder1.CdCoverPictureFileAvailableEx

100:
        ' Only picture sizes 1 and 2 are handled, and once booCdRequestAlbumInfo is set, later
        ' cover events are ignored.
        If e.nSize = 1 Or e.nSize = 2 Then
            If booCdRequestAlbumInfo Then Exit Sub

            Try 'Added for V4.0.17 because in some cd's happens an error

                sPicPath = audioSoundRecorder1.GetCdCoverPictureFile(e.nCdDriveIndex, e.nSize)

                ' The flag is set before Load, so a load that throws still blocks later attempts,
                ' and in that case the catch clears sPicPath.
                booCdRequestAlbumInfo = True

                '-> Cdcover!
                Picture1.Image = Nothing

                Picture1.Load(audioSoundRecorder1.GetCdCoverPictureFile(e.nCdDriveIndex, e.nSize))

            Catch ex As Exception
                sPicPath = ""
            End Try
        End If

    End Sub

    Private Sub audioSoundRecorder1_CddbAlbumInfoAvailable(ByVal sender As System.Object, ByVal e As AudioSoundRecorder.CddbInfoEventArgs) Handles audioSoundRecorder1.CddbAlbumInfoAvailable
        ' Only a failed lookup sets booCdRequestPictureFailed. Success changes nothing here.
        If e.bSuccess = True Then
        Else
            booCdRequestPictureFailed = True
        End If
    End Sub

    Private Sub audioSoundRecorder1_CdRippingAutomationTotalPerc(ByVal sender As System.Object, ByVal e As AudioSoundRecorder.CdRippingAutomationTotalPercEventArgs) Handles audioSoundRecorder1.CdRippingAutomationTotalPerc
        XPBar0.Value = e.nPercentage
    End Sub

    Private Sub audioSoundRecorder1_CdRippingEncodePercentage(ByVal sender As System.Object, ByVal e As AudioSoundRecorder.CdRippingPercEventArgs) Handles audioSoundRecorder1.CdRippingEncodePercentage
        XPBar0.Value = e.nCdRippingPercentage
    End Sub

    Private Sub audioSoundRecorder1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles audioSoundRecorder1.Load
    End Sub

    Private Sub audioSoundRecorder1_RecordingPerc(ByVal sender As System.Object, ByVal e As AudioSoundRecorder.RecordingPercEventArgs) Handles audioSoundRecorder1.RecordingPerc
        ' A zero percentage is ignored, so the bar keeps its previous value.
        If e.nPercentage > 0 Then XPBar0.Value = e.nPercentage
    End Sub

    Private Sub audioSoundRecorder1_RecordingStarted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles audioSoundRecorder1.RecordingStarted
        ' bExportCompleted stays False from the start of recording until RecordingStopped sets it
        ' back to True.
        bExportCompleted = False
    End Sub

    Private Sub audioSoundRecorder1_RecordingStopped(ByVal sender As System.Object, ByVal e As AudioSoundRecorder.RecordingStoppedEventArgs) Handles audioSoundRecorder1.RecordingStopped
        bExportCompleted = True
    End Sub

    Private Sub audioSoundRecorder1_SoundExportPerc(ByVal sender As System.Object, ByVal e As AudioSoundRecorder.SoundExportPercEventArgs) Handles audioSoundRecorder1.SoundExportPerc
        XPBar0.Value = e.nPercentage
    End Sub

    Private Sub audioSoundRecorder1_WaveAnalysisPerc(ByVal sender As System.Object, ByVal e As AudioSoundRecorder.WaveAnalysisPercEventArgs) Handles audioSoundRecorder1.WaveAnalysisPerc
        XPBar0.Value = e.nPercentage
    End Sub

    Private Sub tmrTimer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrTimer1.Tick
        ' Steps from 0 to 100 and then wraps to 0, so one full cycle takes 101 ticks.
        If xBarLoop.Value < 100 Then
            xBarLoop.Value += 1
        Else
            xBarLoop.Value = 0
        End If
        Application.DoEvents()
    End Sub

End Class
