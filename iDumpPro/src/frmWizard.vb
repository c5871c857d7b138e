''' <summary>
''' Runs a first-run setup wizard as a stack of panels in one spot, where Next and Back hide the
''' current panel and show its neighbour in a fixed order: welcome, start-up, library paths,
''' artwork, usage data, complete. Load fills the two path fields and the option check boxes from
''' stored settings or from defaults under the user's Music folder, and it can close the form early
''' if that folder is missing. The picker buttons overwrite the two path fields. Clicking the cancel
''' button saves the paths and options only when its caption reads "Finish", which happens on the
''' last panel; otherwise it just closes the form.
''' </summary>
Public Class frmWizard
    ''' <summary>
    ''' Library file path (or the default Music folder) shown in TextBox1 and saved under
    ''' iPodDestPath when the wizard finishes.
    ''' </summary>
    Dim itunesrootfolder As String
    ''' <summary>
    ''' Media folder path shown in TextBox2 and saved under iPodDestPathOLD when the wizard
    ''' finishes.
    ''' </summary>
    Dim itunesmediafolder As String

    ''' <summary>
    ''' Steps back one panel; each block handles one visible panel and exits, so one click makes
    ''' only one move.
    ''' </summary>
    Private Sub btn_back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_back.Click
        ' The first panel has nothing before it, so Back is simply turned off.
        If PanelWelcome.Visible Then
            btn_back.Enabled = False
            Exit Sub

        End If
        If PanelStartUp.Visible Then
            PanelStartUp.Visible = False
            PanelWelcome.Visible = True
            btn_back.Enabled = False
            Exit Sub

        End If
        If PaneliTunesFolder.Visible Then
            PaneliTunesFolder.Visible = False
            PanelStartUp.Visible = True
            Exit Sub

        End If
        If PanelArtwork.Visible Then
            PanelArtwork.Visible = False
            PaneliTunesFolder.Visible = True
            btn_next.Enabled = True
            Exit Sub

        End If
        If PanelUsageData.Visible Then
            PanelUsageData.Visible = False
            PanelArtwork.Visible = True
            Exit Sub

        End If

        ' Leaving the final panel undoes what Next set there: Next comes back and the caption
        ' reverts to "Cancel", so clicking that button no longer saves.
        If PanelComplete.Visible Then
            PanelComplete.Visible = False
            PanelUsageData.Visible = True
            btn_next.Enabled = True
            btn_cancel.Text = "Cancel"
            Exit Sub

        End If
    End Sub

    Private Sub frmWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Itunesdirfiles() As String = Nothing

        Try
            ' GetFiles throws if the Music\iTunes folder does not exist, which sends control to
            ' the prompt below; the result is later checked only for Nothing.
            Itunesdirfiles = IO.Directory.GetFiles(System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyMusic) & "\iTunes", "iTunes Media*")
        Catch ex As Exception
            ' On Yes the profile folder is passed to frmStart.OpenAddress, _CloseApp is set and
            ' the form closes before any panel is laid out; on No, loading goes on with
            ' Itunesdirfiles still Nothing.
            Dim response As MsgBoxResult = MsgBox("Unable to find default iTunes files in the default location. Would you like to create the default folder location and try again. Please note this cannot be undone", MsgBoxStyle.YesNo, "Unable to find default iTunes folder")
            If response = MsgBoxResult.Yes Then
                frmStart.OpenAddress(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile))
                MsgBox("Please copy your iTunes Media folder to the relevant location in Windows Explorer that opened and try again", MsgBoxStyle.OkOnly)
                _CloseApp = True
                Me.Close()
                Exit Sub
            Else
                Exit Try
            End If
        End Try
        Try
            ' CreateDirectory does nothing when the folder already exists, and any failure here is
            ' ignored.
            IO.Directory.CreateDirectory(System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyMusic) & "\iTunes")
        Catch ex As Exception

        End Try


        ' All panels share one position, so visibility alone decides which one the user sees.
        PanelUsageData.Location = New Point(147, 12)
        PanelWelcome.Location = New Point(147, 12)
        PanelStartUp.Location = New Point(147, 12)
        PaneliTunesFolder.Location = New Point(147, 12)
        PanelComplete.Location = New Point(147, 12)
        PanelArtwork.Location = New Point(147, 12)
        ' Index 0 of ImageList1 is the idle picture for both picker buttons, and the hover
        ' handlers swap in index 1.
        PictureBox2.Image = ImageList1.Images.Item(0)
        PictureBox3.Image = ImageList1.Images.Item(0)

        ' The default root folder is filled in only when the GetFiles call above succeeded.
        If Itunesdirfiles IsNot Nothing Then
            If Itunesdirfiles.Length >= 0 Then
                itunesrootfolder = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyMusic) & "\iTunes"
            End If
        End If

        ' The key names are crossed: iPodDestPathOLD holds the media folder and iPodDestPath the
        ' library file, and saving uses the same pairing.
        _iTunesDestPath = GetSetting("iDumpPro", "Settings", "iPodDestPathOLD", "")
        _iTunesDestPathITLE = GetSetting("iDumpPro", "Settings", "iPodDestPath", "")

        ' When no stored library file exists, the default library file is used. If that is missing
        ' too, a red warning shows and Next is turned off, so the wizard cannot leave the welcome
        ' panel.
        If _iTunesDestPathITLE.Trim = "" Or Not IO.File.Exists(_iTunesDestPathITLE.Trim) Then
            If IO.File.Exists(System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyMusic) & "\iTunes\iTunes Library.itl") Then
                itunesrootfolder = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyMusic) & "\iTunes\iTunes Library.itl"
                lbl_warning.ForeColor = Color.Black
                lbl_warning.Text = "Before you begin using iDumpPro you must set it up by carrying out a number of quick and easy steps. This setup has been tailored to your computer to make the process as quick and easy as possible"
            Else
                lbl_warning.ForeColor = Color.DarkRed
                lbl_warning.Text = "Default iTunes Folder could not be located. iDumpPro will be unable to find and copy your iTunes library at this location. Please contact the developer for a resolution"
                btn_next.Enabled = False
            End If
        End If

        If _iTunesDestPath.Trim <> "" Or Not IO.File.Exists(_iTunesDestPath.Trim) Then
            itunesmediafolder = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyMusic) & "\iTunes\iTunes Media"
        End If

        TextBox1.Text = itunesrootfolder
        TextBox2.Text = itunesmediafolder

        ' GetSetting returns the stored text for each key, or the given default when the key is
        ' absent. The check boxes below are set from these values, so unchanged options keep their
        ' saved state.
        _CopyArtwork = GetSetting("iDumpPro", "Settings", "ArtWorkCopy", True)
        _CopyFromAmazon = GetSetting("iDumpPro", "Settings", "ArtworkCopyAmazon", True)
        _IPODScanOnStartUp = GetSetting("iDumpPro", "Settings", "IPODScanSetting", True)
        _IPODIgnoreMissingError = GetSetting("iDumpPro", "Settings", "IPODCheckSetting", False)
        _AllowUsageData = GetSetting("iDumpPro", "Settings", "AllowUsageData", True)

        chkb_copyartwork.Checked = _CopyArtwork
        chkb_onlineartwork.Checked = _CopyFromAmazon
        chkb_scandevices.Checked = _IPODScanOnStartUp
        chkb_IgnoreIpodsnotFoundError.Checked = _IPODIgnoreMissingError
        chkDataUsage.Checked = _AllowUsageData

    End Sub

    ''' <summary>
    ''' Steps forward one panel. The Exit Sub in each block is needed because the panel just shown
    ''' would match the next test and the wizard would skip ahead.
    ''' </summary>
    Private Sub btn_next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_next.Click
        If PanelWelcome.Visible Then
            PanelWelcome.Visible = False
            PanelStartUp.Visible = True
            btn_back.Enabled = True
            Exit Sub
        End If

        If PanelStartUp.Visible Then
            PanelStartUp.Visible = False
            PaneliTunesFolder.Visible = True
            btn_back.Enabled = True
            Exit Sub
        End If

        If PaneliTunesFolder.Visible Then
            PaneliTunesFolder.Visible = False
            PanelArtwork.Visible = True
            btn_back.Enabled = True
            btn_next.Enabled = True
            Exit Sub
        End If

        If PanelArtwork.Visible Then
            PanelArtwork.Visible = False
            PanelUsageData.Visible = True
            btn_back.Enabled = True
            btn_next.Enabled = True
            Exit Sub
        End If
        ' Reaching the last panel turns Next off and renames the cancel button "Finish", which
        ' btn_cancel_Click reads as the signal to save.
        If PanelUsageData.Visible Then
            PanelUsageData.Visible = False
            PanelComplete.Visible = True
            btn_back.Enabled = True
            btn_next.Enabled = False
            btn_cancel.Text = "Finish"
            Exit Sub
        End If

    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' Opens in the default folder. The filter lists only library files, so the preset file
        ' name is just a suggestion.
        OpenFileDialog1.InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyMusic) & "\iTunes"
        OpenFileDialog1.FileName = "iTunes Library.xml"
        OpenFileDialog1.DefaultExt = "*xml"
        OpenFileDialog1.Filter = "iTunes Library (*.itl)|*.itl"
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' The path changes only after OK; cancelling the dialog keeps the previous one.
        itunesrootfolder = OpenFileDialog1.FileName
        TextBox1.Text = itunesrootfolder
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        ' With the new-folder button hidden, the user can only choose a folder that already
        ' exists.
        FolderBrowserDialog1.SelectedPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyMusic)
        FolderBrowserDialog1.Description = "Please specify the location of the iPod music folder. Usually this location is in the same location as iTunes Media"
        FolderBrowserDialog1.ShowNewFolderButton = False
        If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        itunesmediafolder = FolderBrowserDialog1.SelectedPath
        TextBox2.Text = itunesmediafolder
    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        ' The button's caption is the only state that tells a finish from a cancel.
        If btn_cancel.Text = "Finish" Then
            _iTunesDestPathITLE = itunesrootfolder
            _iTunesDestPath = itunesmediafolder
            ' Paths are written back under the same crossed keys they were read from in Load, and
            ' the option values come straight from the check boxes.
            SaveSetting("iDumpPro", "Settings", "iPodDestPathOLD", _iTunesDestPath)
            SaveSetting("iDumpPro", "Settings", "iPodDestPath", _iTunesDestPathITLE)
            SaveSetting("iDumpPro", "Settings", "ArtWorkCopy", chkb_copyartwork.Checked)
            SaveSetting("iDumpPro", "Settings", "ArtworkCopyAmazon", chkb_onlineartwork.Checked)
            SaveSetting("iDumpPro", "Settings", "IPODScanSetting", chkb_scandevices.Checked)
            SaveSetting("iDumpPro", "Settings", "IPODCheckSetting", chkb_IgnoreIpodsnotFoundError.Checked)
            SaveSetting("iDumpPro", "Settings", "IPODInfoSelector", chkb_ListenForiPodConnectDisconnect.Checked)
            SaveSetting("iDumpPro", "Settings", "AllowUsageData", chkDataUsage.Checked)
            Me.Close()
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Hover and leave swap between the two ImageList1 pictures to give the picker a highlight
    ''' effect.
    ''' </summary>
    Private Sub PictureBox2_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseHover
        PictureBox2.Image = ImageList1.Images.Item(1)
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        PictureBox2.Image = ImageList1.Images.Item(0)
    End Sub

    Private Sub PictureBox3_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseHover
        PictureBox3.Image = ImageList1.Images.Item(1)
    End Sub

    Private Sub PictureBox3_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseLeave
        PictureBox3.Image = ImageList1.Images.Item(0)
    End Sub

    Private Sub btn_help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_help.Click
        ' Opens topic 1 of the compiled help file, with the form's parent as the owner.
        Help.ShowHelp(Me.ParentForm, "iDumpPro.chm", HelpNavigator.TopicId, "1")
    End Sub

    Private Sub Label15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label15.Click

    End Sub

    Private Sub Label17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label17.Click

    End Sub
End Class
