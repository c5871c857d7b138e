' Reads an audio CD through the AudioSoundRecorder control, fills frmStart's drive list, album
' fields and bound track list, and shows ripping progress. Load resets the per-session state and
' starts tmrStartInit. Its tick runs InitRipCD, which lists the drives, builds a placeholder track
' list, requests CDDB data and turns on the CD monitor, then arms tmrFinalise to ask for album
' info again after one second. CddbAlbumInfoAvailable fills the album text boxes and rebuilds the
' list with CDDB titles. The form is hidden by moving Top to -1000 and brought back to OrgY when
' ripping starts; the stop event hands over to frmStart.StartCopyFromSource unless gCancel was
' set.
Imports System.IO
Imports AudioSoundRecorder

Public Class frmReadCD

    Private folderBrowserDialog1 As FolderBrowserDialog


    ''' <summary>
    ''' Backing list for frmStart.olvSrcRipCD. Both fill methods and the media-unknown handler clear
    ''' this same instance, refill it and assign it again as DataSource.
    ''' </summary>
    Dim lstRipCDiTems As New List(Of clsRipCDItem)
    Private m_strPath As String = ""
    ''' <summary>
    ''' Set True only after album info for the selected drive has been applied; an event for any
    ''' other drive sets it back to False.
    ''' </summary>
    Private m_bCddbInfoAvailable As Boolean = False
    ''' <summary>
    ''' Tracks whether picSrcRipCd shows a real cover or the default drive icon.
    ''' </summary>
    Private bHasCover As Boolean = False
    Private RipCDTextExtra As String = ""
    ''' <summary>
    ''' A value of -1 means the on-screen position has not been captured yet. InitRipCD records
    ''' Me.Top once, so every later restore returns to that spot after the form was parked at -1000.
    ''' </summary>
    Private OrgY As Long = -1
    ''' <summary>
    ''' Set by cmdCancel and cleared on Load and when ripping starts. The stop handler reads it to
    ''' decide whether to start the copy.
    ''' </summary>
    Private gCancel As Boolean = False

    ''' <summary>
    ''' These four progress events are wired by hand with AddHandler; the other recorder events use
    ''' Handles clauses.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler audioSoundRecorder1RipCD.CdRippingPercentage, AddressOf audioSoundRecorder1RipCD_CdRippingPercentage
        AddHandler audioSoundRecorder1RipCD.CdRippingNormalizePercentage, AddressOf audioSoundRecorder1RipCD_CdRippingNormalizePercentage
        AddHandler audioSoundRecorder1RipCD.CdRippingEncodePercentage, AddressOf audioSoundRecorder1RipCD_CdRippingEncodePercentage
        AddHandler audioSoundRecorder1RipCD.CdRippingTrackExtractPercentage, AddressOf audioSoundRecorder1RipCD_CdRippingTrackExtractPercentage
    End Sub

    ''' <summary>
    ''' Resets per-session state and leaves drive work to tmrStartInit, so that work runs from the
    ''' message loop after Load returns.
    ''' </summary>
    Private Sub frmReadCD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblInfo.Text = "Reading CD.."
        frmStart.picSrcRipCd.Image = My.Resources.AQUA_ICONS_DRIVE_AUDIO_CD
        m_strPath = ""
        m_bCddbInfoAvailable = False
        bHasCover = False
        RipCDTextExtra = ""
        gCancel = False
        tmrStartInit.Enabled = True
    End Sub
    ' get album info
    Private Sub InitRipCD()
        If OrgY = -1 Then OrgY = Me.Top
        ' If the recording system fails to start, the method returns quietly and nothing is listed
        ' or requested.
        Dim nRet As AudioSoundRecorder.enumErrorCodes = audioSoundRecorder1RipCD.InitRecordingSystem
        If nRet <> AudioSoundRecorder.enumErrorCodes.ERR_NOERROR Then
            Exit Sub
        End If
        Dim nCdDriveCount As Short
        Dim nCdDriveIndex As Short

        nCdDriveCount = audioSoundRecorder1RipCD.GetCdDriveCount
        ' With no drives, no list is built and no CDDB request is sent.
        If nCdDriveCount <= 0 Then Exit Sub

        lblInfo.Visible = True
        Me.Refresh()

        For nCdDriveIndex = 0 To nCdDriveCount - 1
            ' Descriptions are appended without clearing first. Index 0 is then selected, and
            ' every later call uses the selected index as the drive index.
            frmStart.cboRipCDdrives.Items.Add(audioSoundRecorder1RipCD.GetCdDriveDesc(nCdDriveIndex))
        Next
        frmStart.cboRipCDdrives.SelectedIndex = 0

        ' A placeholder list is built first, so tracks appear before any CDDB answer.
        FillTracksList()
        bHasCover = False


        ' The replies come back through CddbServersListAvailable and CddbAlbumInfoAvailable below,
        ' not as return values.
        audioSoundRecorder1RipCD.CddbRequestServersList()
        audioSoundRecorder1RipCD.CddbRequestAlbumInfo(frmStart.cboRipCDdrives.SelectedIndex, 0)

        ' The monitor raises CdPlayerStatusChanged, which re-requests album info on a media
        ' change.
        audioSoundRecorder1RipCD.EnableCdMonitor(True)

    End Sub

    ''' <summary>
    ''' Builds track items from the disc alone, without CDDB. Album, artist, genre and year are
    ''' copied from frmStart's text boxes as they stand at that moment.
    ''' </summary>
    Public Sub FillTracksList()
        ' Restores the form to its captured position, and DoEvents lets it repaint before the
        ' drive is read.
        Me.Top = OrgY
        System.Windows.Forms.Application.DoEvents()
        Dim nTracksCount As Short
        Dim nTrackIndex As Short

        lblInfo.Text = "Reading Audio CD"
        lblInfo.Visible = True
        Me.Refresh()
        frmStart.picSrcRipCd.Tag = ""
        frmStart.olvSrcRipCD.Items.Clear()
        nTracksCount = audioSoundRecorder1RipCD.GetCdNumTracks(frmStart.cboRipCDdrives.SelectedIndex)
        ' A count of zero or below is either an error code or an empty disc. Both branches only
        ' park the form off-screen; lstRipCDiTems keeps its old contents.
        If nTracksCount <= 0 Then
            If nTracksCount = AudioSoundRecorder.enumErrorCodes.ERR_RDCD_NoMedia Then
                Me.Top = -1000
                System.Windows.Forms.Application.DoEvents()

            Else
                Me.Top = -1000
                System.Windows.Forms.Application.DoEvents()
            End If
            Exit Sub
        End If
        lstRipCDiTems.Clear()
        Dim nTrackDuration As Integer
        Dim sDuration As String
        Dim sFile As String
        Dim sTrackNumber As String
        Dim TrackNo As Int16
        TrackNo = 1
        For nTrackIndex = 1 To nTracksCount ' TrackIndex index starts with 1
            sTrackNumber = CStr(TrackNo)
            ' The duration is scaled by 1000 before formatting, so a value of 245 is passed as
            ' 245000.
            nTrackDuration = audioSoundRecorder1RipCD.GetCdTrackDuration(frmStart.cboRipCDdrives.SelectedIndex, TrackNo) * 1000

            sDuration = audioSoundRecorder1RipCD.GetFormattedTime(nTrackDuration, False, False)

            sFile = audioSoundRecorder1RipCD.GetCdTrackPathname(frmStart.cboRipCDdrives.SelectedIndex, TrackNo)
            ' A pathname containing this marker (case-insensitive) is replaced with a generic
            ' name, so the third track becomes "Track3".
            If InStr(sFile, "S:A:0:1-Unknown", CompareMethod.Text) > 0 Then
                sFile = "Track" & CStr(nTrackIndex)
            End If
            Dim Row(2) As String
            Row(0) = sFile
            Row(1) = sDuration
            Row(2) = sTrackNumber
            Dim Item As New ListViewItem(Row, -1)


            Dim obj As New clsRipCDItem
            obj.Album = frmStart.txtRipCDAlbum.Text
            obj.Artist = frmStart.txtRipCDArtist.Text
            obj.Duration = sDuration
            obj.Genre = frmStart.txtRipCDGenre.Text
            ' Every item defaults to the .flac extension and starts checked, so all tracks are
            ' selected for ripping.
            obj.GetXTN = ".flac"
            obj.Index = sTrackNumber
            obj.Title = sFile
            obj.Year = frmStart.txtRipCDYear.Text
            obj.Checked = True
            lstRipCDiTems.Add(obj)
            TrackNo = TrackNo + 1
        Next
        frmStart.olvSrcRipCD.DataSource = lstRipCDiTems

    End Sub

    ''' <summary>
    ''' Same as FillTracksList, but titles come from CDDB for the given drive and the track number
    ''' comes from the loop index. It is called only after the album text boxes were filled, so the
    ''' items carry the CDDB album data.
    ''' </summary>
    Private Sub FillNamedTracksList(ByVal nCdDriveIndex As Short)
        ' remove all items
        frmStart.olvSrcRipCD.Items.Clear()


        Dim nTrackIndex As Short, nTracksCount As Short = audioSoundRecorder1RipCD.GetCdNumTracks(nCdDriveIndex)
        ' Only the no-media code shows a message and returns. Other negative counts skip the list
        ' and still fall through to the status and compilation steps.
        If nTracksCount <= 0 Then
            If nTracksCount = AudioSoundRecorder.enumErrorCodes.ERR_RDCD_NoMedia Then
                Me.Top = -1000
                System.Windows.Forms.Application.DoEvents()
                MessageBox.Show("The CDROM does not have a Media Disc installed in the CD ROM Drive.")
                Exit Sub
            End If
        Else

            lstRipCDiTems.Clear()

            lblInfo.Text = "Preparing Tracks List!"

            For nTrackIndex = 1 To nTracksCount
                Dim sTrackNumber As String = nTrackIndex.ToString
                Dim nTrackDuration As Integer = audioSoundRecorder1RipCD.GetCdTrackDuration(nCdDriveIndex, nTrackIndex) * 1000
                Dim sDuration As String = audioSoundRecorder1RipCD.GetFormattedTime(nTrackDuration, False, False)
                Dim sFile As String = audioSoundRecorder1RipCD.CddbGetTrackTitle(nCdDriveIndex, nTrackIndex)
                Dim Row(2) As String
                Row(0) = sFile
                Row(1) = sDuration
                Row(2) = sTrackNumber
                Dim Item As New ListViewItem(Row, -1)
                Dim obj As New clsRipCDItem
                obj.Album = frmStart.txtRipCDAlbum.Text
                obj.Artist = frmStart.txtRipCDArtist.Text
                obj.Duration = sDuration
                obj.Genre = frmStart.txtRipCDGenre.Text
                obj.GetXTN = ".flac"
                obj.Index = sTrackNumber
                obj.Title = sFile
                obj.Year = frmStart.txtRipCDYear.Text
                obj.Checked = True
                lstRipCDiTems.Add(obj)
            Next
            frmStart.olvSrcRipCD.DataSource = lstRipCDiTems
        End If

        frmStart.sBarStatus2.Text = "Ready"
        Me.Top = -1000
        ' Detects compilations from the artist text, for example "Various Artists" lowercased
        ' contains "various a".
        If InStr(frmStart.txtRipCDArtist.Text.ToLower.Trim, "various a", CompareMethod.Text) > 0 Then
            frmStart.chkCompilationCD.Checked = True
        Else
            frmStart.chkCompilationCD.Checked = False
        End If
    End Sub

    Private Sub tmrStartInit_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStartInit.Tick
        ' Disabled first so the tick acts as a one-shot.
        tmrStartInit.Enabled = False

        InitRipCD()

        ' After one second tmrFinalise hides the form and sends the album-info request again.
        tmrFinalise.Interval = 1000
        tmrFinalise.Enabled = True

    End Sub

    Private Sub audioSoundRecorder1RipCD_AutoSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles audioSoundRecorder1RipCD.AutoSizeChanged

    End Sub

    ''' <summary>
    ''' Only the medium cover size is handled. The handler exits when artist or album is empty or
    ''' equals "UNKNOWN ARTIST"; the album is checked against that same string.
    ''' </summary>
    Private Sub audioSoundRecorder1RipCD_CdCoverPictureFileAvailableEx(ByVal sender As Object, ByVal e As AudioSoundRecorder.CdCoverPictureFileAvailableExEventArgs) Handles audioSoundRecorder1RipCD.CdCoverPictureFileAvailableEx
        If frmStart.txtRipCDArtist.Text.Trim = "" Or frmStart.txtRipCDArtist.Text.Trim.ToUpper = "UNKNOWN ARTIST" Then Exit Sub
        If frmStart.txtRipCDAlbum.Text.Trim = "" Or frmStart.txtRipCDAlbum.Text.Trim.ToUpper = "UNKNOWN ARTIST" Then Exit Sub
        If e.nCdDriveIndex <> frmStart.cboRipCDdrives.SelectedIndex Then
            m_bCddbInfoAvailable = False
            Exit Sub
        End If
        Try
            If e.nSize = AudioSoundRecorder.enumCdCoverSizes.COVER_SIZE_MEDIUM Then
                Dim strCoverFileName As String = audioSoundRecorder1RipCD.GetCdCoverPictureFile(e.nCdDriveIndex, AudioSoundRecorder.enumCdCoverSizes.COVER_SIZE_MEDIUM)

                ' When the recorder has no file, a synchronous lookup by artist and album through
                ' audioDjStudio1 is tried instead.
                If strCoverFileName.Trim = "" Then
                    strCoverFileName = audioDjStudio1.CdAlbumCoverFileGetSync(frmStart.txtRipCDArtist.Text.Trim, frmStart.txtRipCDAlbum.Text.Trim, "", AudioDjStudio.enumCdCoverSizes.COVER_SIZE_MEDIUM)
                End If
                If System.IO.File.Exists(strCoverFileName) Then

                    ' Built from the file's bytes in memory, so the image holds no handle on the
                    ' cover file while it is in use.
                    Dim bmp As Bitmap = New Bitmap(New MemoryStream(File.ReadAllBytes(strCoverFileName)))

                    frmStart.picSrcRipCd.Image = bmp
                    bHasCover = True
                    ' The cover is cached in the temp folder under the cleaned artist and album
                    ' names. An existing file is reused as is, and the Tag carries its path to
                    ' other code.
                    Dim strAlbumCoverFile As String = System.IO.Path.GetTempPath & "\" & ModMain.GetCleanFile(frmStart.txtRipCDArtist.Text.Trim, False, False) & " -" & ModMain.GetCleanFile(frmStart.txtRipCDAlbum.Text.Trim, False, False) & ".jpg"
                    If Not System.IO.File.Exists(strAlbumCoverFile) Then
                        Try
                            ' A failed save is ignored, and the Tag keeps whatever value it had.
                            frmStart.picSrcRipCd.Image.Save(strAlbumCoverFile)
                            frmStart.picSrcRipCd.Tag = strAlbumCoverFile
                            lblInfo.Text = "Saving Cover File"
                        Catch ex As Exception
                        End Try
                    Else
                        frmStart.picSrcRipCd.Tag = strAlbumCoverFile
                    End If
                Else
                    frmStart.picSrcRipCd.Image = My.Resources.AQUA_ICONS_DRIVE_AUDIO_CD
                    bHasCover = False
                End If
            End If
        Catch ex As Exception
            ' Any failure while loading the cover falls back to the default drive icon.
            frmStart.picSrcRipCd.Image = My.Resources.AQUA_ICONS_DRIVE_AUDIO_CD
            bHasCover = False
        End Try
    End Sub

    Private Sub audioSoundRecorder1RipCD_CddbAlbumInfoAvailable(ByVal sender As Object, ByVal e As AudioSoundRecorder.CddbInfoEventArgs) Handles audioSoundRecorder1RipCD.CddbAlbumInfoAvailable
        ' Replies for a drive other than the selected one are ignored.
        If e.nCdDriveIndex <> frmStart.cboRipCDdrives.SelectedIndex Then
            m_bCddbInfoAvailable = False
            Exit Sub
        End If
        ' On lookup failure the form is parked off-screen before the message, so the message is
        ' not covered.
        If Not e.bSuccess Then
            Me.Top = -1000
            System.Windows.Forms.Application.DoEvents()
            MessageBox.Show("Cannot Find CD Album Info.")
            Exit Sub
        End If
        lblInfo.Text = "Searching Album Details"
        frmStart.txtRipCDArtist.Text = audioSoundRecorder1RipCD.CddbGetAlbumInfo(e.nCdDriveIndex, enumCddbAlbumInfo.Artist)
        frmStart.txtRipCDAlbum.Text = audioSoundRecorder1RipCD.CddbGetAlbumInfo(e.nCdDriveIndex, enumCddbAlbumInfo.Album)
        frmStart.txtRipCDGenre.Text = audioSoundRecorder1RipCD.CddbGetAlbumInfo(e.nCdDriveIndex, enumCddbAlbumInfo.Genre)
        frmStart.txtRipCDYear.Text = audioSoundRecorder1RipCD.CddbGetAlbumInfo(e.nCdDriveIndex, enumCddbAlbumInfo.Year)
        m_bCddbInfoAvailable = True

        ' Rebuilds the list so each track gets its CDDB title and the album fields just set.
        FillNamedTracksList(e.nCdDriveIndex)


    End Sub

    Private Sub audioSoundRecorder1RipCD_CddbServersListAvailable(ByVal sender As Object, ByVal e As AudioSoundRecorder.CddbServersListAvailableEventArgs) Handles audioSoundRecorder1RipCD.CddbServersListAvailable
        ' A zero server count returns early; nothing else is done with the list either way.
        If e.nServersCount = 0 Then Exit Sub

    End Sub

    Private Sub audioSoundRecorder1RipCD_CdDriveReadError(ByVal sender As Object, ByVal e As AudioSoundRecorder.CdDriveReadErrorEventArgs) Handles audioSoundRecorder1RipCD.CdDriveReadError


    End Sub

    ''' <summary>
    ''' Media changes on the selected drive start a new album lookup, which leads back to
    ''' CddbAlbumInfoAvailable. An UNKNOWN status empties every field and the list, and disables the
    ''' start button.
    ''' </summary>
    Private Sub audioSoundRecorder1RipCD_CdPlayerStatusChanged(ByVal sender As Object, ByVal e As AudioSoundRecorder.CdPlayerStatusChangedEventArgs) Handles audioSoundRecorder1RipCD.CdPlayerStatusChanged
        Dim nCdDriveCount As Short

        nCdDriveCount = audioSoundRecorder1RipCD.GetCdDriveCount
        If nCdDriveCount <= 0 Then Exit Sub

        If e.nCdDriveIndex = frmStart.cboRipCDdrives.SelectedIndex Then
            If e.nStatus = AudioSoundRecorder.enumCdStatus.CD_MEDIA_CHANGED Then
                audioSoundRecorder1RipCD.CddbRequestAlbumInfo(frmStart.cboRipCDdrives.SelectedIndex, 0)
            ElseIf e.nStatus = AudioSoundRecorder.enumCdStatus.UNKNOWN Then
                frmStart.cmdSrcRipCDStart.Enabled = False

                frmStart.txtRipCDAlbum.Text = ""
                frmStart.txtRipCDArtist.Text = ""
                frmStart.txtRipCDGenre.Text = ""
                frmStart.txtRipCDYear.Text = ""
                frmStart.chkCompilationCD.Checked = False
                lstRipCDiTems.Clear()
                frmStart.olvSrcRipCD.DataSource = lstRipCDiTems
                ' Rebinding the emptied list and then setting Objects to Nothing leaves the view
                ' empty.
                frmStart.olvSrcRipCD.Objects = Nothing
                frmStart.picSrcRipCd.Image = My.Resources.AQUA_ICONS_DRIVE_AUDIO_CD

            End If
        End If

    End Sub
    ''' <summary>
    ''' Sets the shared booRipCD flag, clears any earlier cancel, and brings the form back on top at
    ''' its saved position to show progress.
    ''' </summary>
    Private Sub audioSoundRecorder1RipCD_CdRippingAutomationStarted(ByVal sender As Object, ByVal e As AudioSoundRecorder.CdPlayerEventArgs) Handles audioSoundRecorder1RipCD.CdRippingAutomationStarted
        booRipCD = True
        gCancel = False
        Me.Top = OrgY
        Me.TopMost = True

        lblInfo.Visible = False
        Me.Text = "Now Ripping CD"

        frmStart.cmdSrcRipCDStart.Enabled = False
        frmStart.sBarStatus2.Text = "Now Ripping CD"
        Me.Refresh()

        Me.Show()

    End Sub

    ''' <summary>
    ''' Re-enables the start button in both outcomes. Only a completed rip that was not cancelled
    ''' hands over to StartCopyFromSource(True).
    ''' </summary>
    Private Sub audioSoundRecorder1RipCD_CdRippingAutomationStopped(ByVal sender As Object, ByVal e As AudioSoundRecorder.CdRippingAutomationStoppedEventArgs) Handles audioSoundRecorder1RipCD.CdRippingAutomationStopped

        booRipCD = False
        frmStart.cmdSrcRipCDStart.Enabled = True
        If e.bCompleted Then

            frmStart.sBarStatus2.Text = "Ripping Completed!"
            Me.Text = frmStart.sBarStatus2.Text
            Me.Top = -1000
            System.Windows.Forms.Application.DoEvents()
            If gCancel = False Then
                frmStart.StartCopyFromSource(True)

            End If


        Else
            Me.Top = -1000
            System.Windows.Forms.Application.DoEvents()

            frmStart.sBarStatus2.Text = "Ripping Cancelled"


        End If
    End Sub

    Private Sub audioSoundRecorder1RipCD_CdRippingAutomationTotalPerc(ByVal sender As Object, ByVal e As AudioSoundRecorder.CdRippingAutomationTotalPercEventArgs) Handles audioSoundRecorder1RipCD.CdRippingAutomationTotalPerc
        ' Errors from setting the bar values are swallowed, so a bad percentage cannot stop the
        ' rip.
        Try
            frmStart.sBarProgress2.Value = e.nPercentage
            XPBar1.Value = e.nPercentage
        Catch ex As Exception

        End Try
    End Sub

    Private Sub audioSoundRecorder1RipCD_DeviceChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles audioSoundRecorder1RipCD.DeviceChange
        ' Only raises the shared activity flag; the device change itself is not handled here.
        _CDActivity = True
        Exit Sub

    End Sub

    Private Sub audioSoundRecorder1RipCD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles audioSoundRecorder1RipCD.Load

    End Sub

    Private Sub tmrFinalise_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrFinalise.Tick
        ' Runs once: the form is hidden, then a second album-info request is sent for the selected
        ' drive.
        tmrFinalise.Enabled = False
        Me.Top = -1000
        System.Windows.Forms.Application.DoEvents()
        audioSoundRecorder1RipCD.CddbRequestAlbumInfo(frmStart.cboRipCDdrives.SelectedIndex, 0)
    End Sub

    Private Sub frmReadCD_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' The flag is set before stopping, so the stop handler skips the copy step even if it
        ' reports completion.
        gCancel = True
        audioSoundRecorder1RipCD.CdRippingStop()
        Me.Top = -1000
        System.Windows.Forms.Application.DoEvents()
        MsgBox("Ripping Cancelled!")
        frmStart.sBarStatus2.Text = "Ripping Cancelled"

    End Sub

    ''' <summary>
    ''' The ripping of the current track: XPBar0 shows the rip, xBarLoop each step of it.
    ''' </summary>
    Private Sub audioSoundRecorder1RipCD_CdRippingPercentage(ByVal sender As Object, ByVal e As AudioSoundRecorder.CdRippingPercEventArgs)
        ' Values above 100 are capped at 100.
        XPBar0.Value = Math.Min(100, e.nCdRippingPercentage)
    End Sub

    Private Sub audioSoundRecorder1RipCD_CdRippingNormalizePercentage(ByVal sender As Object, ByVal e As AudioSoundRecorder.CdRippingPercEventArgs)
        ' Normalize, encode and track-extract progress all drive the same xBarLoop, each capped at
        ' 100, so the bar restarts with every step of a track.
        xBarLoop.Value = Math.Min(100, e.nCdRippingPercentage)
    End Sub

    Private Sub audioSoundRecorder1RipCD_CdRippingEncodePercentage(ByVal sender As Object, ByVal e As AudioSoundRecorder.CdRippingPercEventArgs)
        xBarLoop.Value = Math.Min(100, e.nCdRippingPercentage)
    End Sub

    Private Sub audioSoundRecorder1RipCD_CdRippingTrackExtractPercentage(ByVal sender As Object, ByVal e As AudioSoundRecorder.CdRippingPercEventArgs)
        xBarLoop.Value = Math.Min(100, e.nCdRippingPercentage)
    End Sub

End Class
