' Copies files and reports progress for a copy form, fills a table of localized error messages,
' and handles loading, the Cancel/Close button and resizing of the form. Three sources drive the
' single progress bar XPBar0: the chunked copy in FileCopyBuffer, FileCopyProgress events from the
' _iPod file system, and extraction percentages from the audio recorder. Each handler calls
' DoEvents so the window keeps repainting while the work runs on the UI thread. Load attaches the
' file-system progress handlers and then starts the work through a timer. The Cancel button only
' sets the _gCancel flag.
Imports System.IO

Partial Public Class frmCopyToiTunes
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Copies sSource to sDest in 1024-byte chunks and moves XPBar0 after each chunk. It returns an
    ''' empty string on success or "Error copying: " plus the message, so callers test the result
    ''' instead of catching exceptions.
    ''' </summary>
    Private Function FileCopyBuffer(ByVal sSource As String, ByVal sDest As String) As String
        Try
            Dim i As Long = 0
            Dim fi As FileInfo
            Dim nLength As Long = 0
            ' The length is read once, before copying, to serve as the denominator of the
            ' percentage.
            fi = New FileInfo(sSource)
            nLength = fi.Length
            fi = Nothing

            'Destination file must not exist
            Using streamRead As New FileStream(sSource, FileMode.Open, FileAccess.Read)
                ' FileMode.Create truncates sDest if it already exists, so an existing file is
                ' replaced rather than causing an error.
                Using streamWrite As New FileStream(sDest, FileMode.Create)

                    'Read some bytes
                    Dim data(1023) As Byte
                    Dim bytesRead As Integer = streamRead.Read(data, 0, 1024)

                    ' For a zero-length source the first Read returns 0, so the loop never runs
                    ' and the division by nLength below is never reached.
                    While bytesRead > 0
                        'Write the bytes to the other stream
                        streamWrite.Write(data, 0, bytesRead)

                        'Read some more bytes
                        bytesRead = streamRead.Read(data, 0, 1024)
                        ' i counts bytes in whole chunks, so after the last partial chunk it can
                        ' run past the file length.
                        i = i + 1024

                        ' Math.Min holds the bar at 100 or below. For a 2500-byte file, i goes
                        ' 1024, 2048, 3072, which gives 41, 82 and then 100, because 3072 is
                        ' capped to 2500.
                        XPBar0.Value = CInt(Math.Min(i, nLength) / nLength * 100)
                        ' Pumps pending window messages so the bar repaints and the Cancel click
                        ' can be handled during the copy.
                        System.Windows.Forms.Application.DoEvents()
                    End While
                    streamWrite.Close()
                End Using
                streamRead.Close()
            End Using

            Return ""
        Catch ex As Exception
            ' Any failure, including a missing source or a locked destination, ends up here as a
            ' message string.
            Return "Error copying: " & ex.Message
        End Try

    End Function
    ''' <summary>
    ''' Loads the sLastError slots with resource strings at fixed positions. Slots 91 to 97 are not
    ''' assigned here. Inserting an entry shifts the position of every string after it.
    ''' </summary>
    Public Sub MakeErrorList()

        sLastError(0) = My.Resources.str_cpy002
        sLastError(1) = My.Resources.str_iPodNoAssign
        sLastError(2) = My.Resources.str_cpy003
        sLastError(3) = My.Resources.str_cpy004
        sLastError(4) = My.Resources.str_cpy006
        sLastError(5) = My.Resources.str_cpy007
        sLastError(6) = My.Resources.str_cpy008
        sLastError(7) = My.Resources.str_cpy009
        sLastError(8) = My.Resources.str_cpy010
        sLastError(9) = My.Resources.str_cpy011
        sLastError(10) = My.Resources.str_cpy012
        sLastError(11) = My.Resources.str_cpy013
        sLastError(12) = My.Resources.str_cpy014
        sLastError(13) = My.Resources.str_cpy015
        sLastError(14) = My.Resources.str_cpy016
        sLastError(15) = My.Resources.str_cpy017
        sLastError(16) = My.Resources.str_cpy018
        sLastError(17) = My.Resources.str_cpy019
        sLastError(18) = My.Resources.str_cpy020
        sLastError(19) = My.Resources.str_cpy021
        sLastError(20) = My.Resources.str_cpy022
        sLastError(21) = My.Resources.str_cpy023
        sLastError(22) = My.Resources.str_cpy024
        sLastError(23) = My.Resources.str_cpy025
        sLastError(24) = My.Resources.str_cpy026
        sLastError(25) = My.Resources.str_cpy027
        sLastError(26) = My.Resources.str_cpy028
        sLastError(27) = My.Resources.str_cpy029
        sLastError(28) = My.Resources.str_cpy030
        sLastError(29) = My.Resources.str_cpy031
        sLastError(30) = My.Resources.str_cpy032
        sLastError(31) = My.Resources.str_cpy033
        sLastError(32) = My.Resources.str_cpy034
        sLastError(33) = My.Resources.str_cpy035
        sLastError(34) = My.Resources.str_cpy036
        sLastError(35) = My.Resources.str_cpy037
        sLastError(36) = My.Resources.str_userCOLUMN19
        sLastError(37) = My.Resources.str_cpy038
        sLastError(38) = My.Resources.str_cpy039
        sLastError(39) = My.Resources.str_cpy040
        sLastError(40) = My.Resources.str_cpy041
        sLastError(41) = My.Resources.str_cpy042
        sLastError(42) = My.Resources.str_cpy043
        sLastError(43) = My.Resources.str_GrabCd17
        sLastError(44) = My.Resources.str_cpy044
        sLastError(45) = My.Resources.str_cpy045
        sLastError(46) = My.Resources.str_cpy046
        sLastError(47) = My.Resources.str_cpy047
        sLastError(48) = My.Resources.str_cpy048
        sLastError(49) = My.Resources.str_cpy049
        sLastError(50) = My.Resources.str_cpy050
        sLastError(51) = My.Resources.str_cpy051
        sLastError(52) = My.Resources.str_cpy052
        sLastError(53) = My.Resources.str_InstallingLower1
        sLastError(54) = My.Resources.str_cpy053
        sLastError(55) = My.Resources.str_cpy054
        sLastError(56) = My.Resources.str_cpy055
        sLastError(57) = My.Resources.str_cpy056
        sLastError(58) = My.Resources.str_cpy057
        sLastError(59) = My.Resources.str_cpy058
        sLastError(60) = My.Resources.str_cpy059
        sLastError(61) = My.Resources.str_cpy060
        sLastError(62) = My.Resources.str_cpy061
        sLastError(63) = My.Resources.str_cpy062
        sLastError(64) = My.Resources.str_cpy063
        sLastError(65) = My.Resources.str_cpy064
        sLastError(66) = My.Resources.str_cpy065
        sLastError(67) = My.Resources.str_cpy066
        sLastError(68) = My.Resources.str_cpy067
        sLastError(69) = My.Resources.str_cpy068
        sLastError(70) = My.Resources.str_cpy069
        sLastError(71) = My.Resources.str_cpy070
        sLastError(72) = My.Resources.str_cpy071
        sLastError(73) = My.Resources.str_cpy072
        sLastError(74) = My.Resources.str_cpy073
        sLastError(75) = My.Resources.str_cpy074
        sLastError(76) = My.Resources.str_cpy075
        sLastError(77) = My.Resources.str_cpy076
        sLastError(78) = My.Resources.str_cpy077
        sLastError(79) = My.Resources.str_cpy078
        sLastError(80) = My.Resources.str_cpy079
        sLastError(81) = My.Resources.str_cpy080
        sLastError(82) = My.Resources.str_cpy081
        sLastError(83) = My.Resources.str_cpy082
        sLastError(84) = My.Resources.str_cpy083
        sLastError(85) = My.Resources.str_cpy084
        sLastError(86) = My.Resources.str_cpy085
        sLastError(87) = My.Resources.str_cpy086
        sLastError(88) = My.Resources.str_cpy087
        sLastError(89) = My.Resources.str_cpy088
        sLastError(90) = My.Resources.str_cpy089


        sLastError(98) = My.Resources.str_userCOLUMN23
        sLastError(99) = My.Resources.str_cpy090
        sLastError(100) = My.Resources.str_cpy091

    End Sub
    ''' <summary>
    ''' Path.GetTempPath returns the current user's temporary folder, ending in a directory
    ''' separator.
    ''' </summary>
    Public Function GetTempDirectory() As String

        Return Path.GetTempPath()

    End Function
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Any height above 188, the height the form loads at, collapses to 186, and anything at or
        ' below 188 expands to 362.
        If Me.Height <= 188 Then
            Me.Height = 362
        Else
            Me.Height = 186
        End If

    End Sub

    ''' <summary>
    ''' The button has two roles, chosen by its caption. While it reads as Cancel, it disables
    ''' itself and sets _gCancel. With any other caption it closes the form.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Errors jump to L0, which logs them and resumes at the next statement. The numeric line
        ' labels exist so that Erl can report which step failed.
        On Error GoTo L0
100:    lblCurrentFile.Text = ""
102:    If cmdCancel.Text = My.Resources.str_btnCANCEL Then
            cmdCancel.Enabled = False
104:        _gCancel = True
            cmdCancel.Enabled = False
        Else
110:
112:        Me.Close()
        End If
        Exit Sub
L0:
        ' Erl returns the most recent numeric label executed before the error, for example 104 if
        ' setting _gCancel failed.
        DebugLog(Err.Description & My.Resources.str_ClassMethod40 & Erl())
        Resume Next
    End Sub
    ''' <summary>
    ''' Sets the form to its collapsed height, initialises the audio components, applies localized
    ''' captions and subscribes to copy progress events. It then hands off to one of two timers.
    ''' </summary>
    Private Sub frmCopyToiTunes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 188 is the collapsed height that the link-label toggle compares against. This line runs
        ' before the error handler is installed, so L0 does not catch a failure here.
        Me.Height = 188
        On Error GoTo L0
10:     Control.CheckForIllegalCrossThreadCalls = False

20:     audioDjStudio1.InitSoundSystem(1, 0, 0, 0, 0, -1)
30:     audioSoundRecorder1.InitRecordingSystem()

40:     lstErrors.Items.Clear()


102:    Me.Text = My.Resources.str_CopyOniPod4
104:    lblCopying.Text = My.Resources.str_CopyOniPod5
106:    cmdCancel.Text = My.Resources.str_btnCANCEL

110:    frmStart.txtOutPutFormat.Text = LCase(frmStart.txtOutPutFormat.Text)

120:    AddHandler _iPod.FileSystem.FileCopyProgress, AddressOf SourceFileCopyProgress
130:    AddHandler _iPodDest.FileSystem.FileCopyProgress, AddressOf DestFileCopyProgress

        ' A non-empty _CopyFileTracks picks the file-browser start path. Either way the work begins
        ' on a timer tick, after Load has returned and the form can be drawn.
        If _CopyFileTracks.Count > 0 Then
            tmrStartFromExplorer.Enabled = True
        Else
140:        tmrStart.Enabled = True
        End If
        ' Stops the normal path from falling into the error handler below.
        Exit Sub
L0:
        ' As in cmdCancel_Click, the error is logged with its numeric label, and the following
        ' steps still run.
        DebugLog(Err.Description & My.Resources.str_ClassMethod40 & Erl())
        Resume Next
    End Sub
    ''' <summary>
    ''' Converts a byte count to a percentage for the bar. For example, 512 of 2048 bytes gives 25.
    ''' </summary>
    Private Sub SourceFileCopyProgress(ByVal fileLength As Long, ByVal bytesTransferred As Long)
        XPBar0.Value = CInt((bytesTransferred / fileLength) * 100)
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Only pumps messages, so copying to the destination device keeps the window responsive but
    ''' does not move the bar.
    ''' </summary>
    Private Sub DestFileCopyProgress(ByVal fileLength As Long, ByVal bytesTransferred As Long)
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub audioSoundRecorder1_AudioExtractFromVideoPerc _
    (ByVal sender As Object, ByVal e As AudioSoundRecorder.AudioExtractFromVideoPercEventArgs) _
    Handles audioSoundRecorder1.AudioExtractFromVideoPerc

        ' The recorder reports a ready-made percentage, so it is assigned to the bar without any
        ' scaling.
        XPBar0.Value = e.nPercentage
    End Sub
End Class
