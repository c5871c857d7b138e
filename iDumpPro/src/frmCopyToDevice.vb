Imports AudioDjStudio
Imports AudioSoundEditor
Imports AudioSoundRecorder
Imports ShellBrowser
Imports Microsoft.Win32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCopyToDevice
    Inherits System.Windows.Forms.Form

    Private frmCopyActive As Boolean
    ''' <summary>
    ''' Set to True by cmdCancel_Click while the button shows the Cancel text; the click itself only
    ''' raises this flag and disables the button.
    ''' </summary>
    Private userStop As Boolean
    Private errCount As Long
    Private ExistOpts As Integer
    Private sErrorList As New List(Of String)
    Private sPicPath As String
    Private sLyricsPath As String

    ''' <summary>
    ''' The upper bound is 200, so the array holds 201 slots, indices 0 through 200.
    ''' </summary>
    Private sLastError(200) As Object

    Private booCdRequestAlbumInfo As Boolean
    Private booCdRequestPictureFailed As Boolean
    Private booCdLyricsAvailable As Boolean

    Private bExportCompleted As Boolean

    ''' <summary>
    ''' Every control field stays Nothing until InitializeComponent has run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if freeing the components throws.
        Try
            ' Components are freed only on an explicit Dispose, not during finalization.
            ' components stays Nothing if InitializeComponent never ran.
            If disposing AndAlso components IsNot Nothing Then
                ' This also frees the three timers created in components, including tmrTimer1,
                ' which starts enabled.
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCopyToDevice))
    Me.cmdCancel = New System.Windows.Forms.Button()
    Me.XPBar1 = New System.Windows.Forms.ProgressBar()
    Me.lblCurrentFile = New System.Windows.Forms.Label()
    Me.lblCopying = New System.Windows.Forms.Label()
    Me.tmrStart = New System.Windows.Forms.Timer(Me.components)
    Me.XPBar0 = New System.Windows.Forms.ProgressBar()
    Me.lstErrors = New System.Windows.Forms.ListBox()
    Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
    Me.Picture1 = New System.Windows.Forms.PictureBox()
    Me.audioSoundRecorder1 = New AudioSoundRecorder.AudioSoundRecorder()
    Me.audioSoundEditor1 = New AudioSoundEditor.AudioSoundEditor()
    Me.XPBar2 = New System.Windows.Forms.ProgressBar()
    Me.audioDjStudio1 = New AudioDjStudio.AudioDjStudio()
    Me.xbarLoop = New System.Windows.Forms.ProgressBar()
    Me.tmrTimer1 = New System.Windows.Forms.Timer(Me.components)
    Me.tmrStartCopyFromExplorer = New System.Windows.Forms.Timer(Me.components)
    Me.Label1 = New System.Windows.Forms.Label()
    Me.lblConversion = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.picAnimateBalls = New System.Windows.Forms.PictureBox()
    CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.picAnimateBalls, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'cmdCancel
    '
    Me.cmdCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
    Me.cmdCancel.Location = New System.Drawing.Point(168, 137)
    Me.cmdCancel.Name = "cmdCancel"
    Me.cmdCancel.Size = New System.Drawing.Size(135, 32)
    Me.cmdCancel.TabIndex = 14
    Me.cmdCancel.Text = "Cancel"
    Me.cmdCancel.UseVisualStyleBackColor = True
    '
    'XPBar1
    '
    Me.XPBar1.Location = New System.Drawing.Point(128, 92)
    Me.XPBar1.Name = "XPBar1"
    Me.XPBar1.Size = New System.Drawing.Size(328, 15)
    Me.XPBar1.TabIndex = 13
    '
    'lblCurrentFile
    '
    Me.lblCurrentFile.Location = New System.Drawing.Point(12, 34)
    Me.lblCurrentFile.Name = "lblCurrentFile"
    Me.lblCurrentFile.Size = New System.Drawing.Size(452, 18)
    Me.lblCurrentFile.TabIndex = 12
    Me.lblCurrentFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'lblCopying
    '
    Me.lblCopying.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblCopying.Location = New System.Drawing.Point(12, 16)
    Me.lblCopying.Name = "lblCopying"
    Me.lblCopying.Size = New System.Drawing.Size(531, 18)
    Me.lblCopying.TabIndex = 11
    Me.lblCopying.Text = "Copying file to mobile..."
    Me.lblCopying.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'tmrStart
    '
    Me.tmrStart.Interval = 1000
    '
    'XPBar0
    '
    Me.XPBar0.Location = New System.Drawing.Point(128, 73)
    Me.XPBar0.Name = "XPBar0"
    Me.XPBar0.Size = New System.Drawing.Size(328, 15)
    Me.XPBar0.TabIndex = 17
    '
    'lstErrors
    '
    Me.lstErrors.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.lstErrors.ColumnWidth = 10000
    Me.lstErrors.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lstErrors.FormattingEnabled = True
    Me.lstErrors.HorizontalExtent = 1000
    Me.lstErrors.HorizontalScrollbar = True
    Me.lstErrors.ItemHeight = 12
    Me.lstErrors.Location = New System.Drawing.Point(12, 143)
    Me.lstErrors.Name = "lstErrors"
    Me.lstErrors.Size = New System.Drawing.Size(446, 182)
    Me.lstErrors.TabIndex = 16
    Me.lstErrors.Visible = False
    '
    'LinkLabel1
    '
    Me.LinkLabel1.AutoSize = True
    Me.LinkLabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(167, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(167, Byte), Integer))
    Me.LinkLabel1.Location = New System.Drawing.Point(469, 490)
    Me.LinkLabel1.Name = "LinkLabel1"
    Me.LinkLabel1.Size = New System.Drawing.Size(42, 13)
    Me.LinkLabel1.TabIndex = 15
    Me.LinkLabel1.TabStop = True
    Me.LinkLabel1.Text = "IDM2PC"
    '
    'Picture1
    '
    Me.Picture1.Location = New System.Drawing.Point(457, 452)
    Me.Picture1.Name = "Picture1"
    Me.Picture1.Size = New System.Drawing.Size(54, 35)
    Me.Picture1.TabIndex = 21
    Me.Picture1.TabStop = False
    Me.Picture1.Visible = False
    '
    'audioSoundRecorder1
    '
    Me.audioSoundRecorder1.EncodeAacCustomString = Nothing
    Me.audioSoundRecorder1.EncodeAacMode = AudioSoundRecorder.enumAacEncodeModes.eAAC_DEFAULT
    Me.audioSoundRecorder1.EncodeAacQuality = 0!
    Me.audioSoundRecorder1.EncodeAacWrapInMP4 = False
    Me.audioSoundRecorder1.EncodeFormatForCdRipping = AudioSoundRecorder.enumEncodingFormats.ENCODING_FORMAT_WAV
    Me.audioSoundRecorder1.EncodeFormatForExporting = AudioSoundRecorder.enumEncodingFormats.ENCODING_FORMAT_WAV
    Me.audioSoundRecorder1.EncodeFormatForRecording = AudioSoundRecorder.enumEncodingFormats.ENCODING_FORMAT_WAV
    Me.audioSoundRecorder1.EncodeMp3ABR = 0
    Me.audioSoundRecorder1.EncodeMp3CBR = 0
    Me.audioSoundRecorder1.EncodeMp3CustomString = Nothing
    Me.audioSoundRecorder1.EncodeMp3Downmix = False
    Me.audioSoundRecorder1.EncodeMp3Mode = AudioSoundRecorder.enumMp3EncodeModes.eMP3_MODE_VBR
    Me.audioSoundRecorder1.EncodeMp3Presets = AudioSoundRecorder.enumMp3EncodePresets.Portable
    Me.audioSoundRecorder1.EncodeOggBitrate = -1
    Me.audioSoundRecorder1.EncodeOggCustomString = ""
    Me.audioSoundRecorder1.EncodeOggDownmix = False
    Me.audioSoundRecorder1.EncodeOggMode = AudioSoundRecorder.enumOggEncodeModes.eOGG_MODE_QUALITY
    Me.audioSoundRecorder1.EncodeOggQuality = 3.0!
    Me.audioSoundRecorder1.EncodeOggResampleFreq = -1
    Me.audioSoundRecorder1.EncodeWmaCBR = -1
    Me.audioSoundRecorder1.EncodeWmaMode = AudioSoundRecorder.enumWmaEncodeModes.eWMA_MODE_QUALITY
    Me.audioSoundRecorder1.EncodeWmaVBRQuality = 100
    Me.audioSoundRecorder1.Location = New System.Drawing.Point(279, 455)
    Me.audioSoundRecorder1.Name = "audioSoundRecorder1"
    Me.audioSoundRecorder1.SilenceThreshold = CType(0, Short)
    Me.audioSoundRecorder1.Size = New System.Drawing.Size(48, 48)
    Me.audioSoundRecorder1.TabIndex = 20
    '
    'audioSoundEditor1
    '
    Me.audioSoundEditor1.Location = New System.Drawing.Point(333, 455)
    Me.audioSoundEditor1.Name = "audioSoundEditor1"
    Me.audioSoundEditor1.Size = New System.Drawing.Size(48, 48)
    Me.audioSoundEditor1.TabIndex = 19
    '
    'XPBar2
    '
    Me.XPBar2.Location = New System.Drawing.Point(128, 113)
    Me.XPBar2.Name = "XPBar2"
    Me.XPBar2.Size = New System.Drawing.Size(328, 15)
    Me.XPBar2.TabIndex = 22
    '
    'audioDjStudio1
    '
    Me.audioDjStudio1.Fader = CType(resources.GetObject("audioDjStudio1.Fader"), AudioDjStudio.FaderObject)
    Me.audioDjStudio1.LastError = AudioDjStudio.enumErrorCodes.ERR_NOERROR
    Me.audioDjStudio1.Location = New System.Drawing.Point(387, 452)
    Me.audioDjStudio1.Name = "audioDjStudio1"
    Me.audioDjStudio1.Size = New System.Drawing.Size(48, 48)
    Me.audioDjStudio1.TabIndex = 23
    '
    'xbarLoop
    '
    Me.xbarLoop.Location = New System.Drawing.Point(27, 455)
    Me.xbarLoop.Name = "xbarLoop"
    Me.xbarLoop.Size = New System.Drawing.Size(175, 10)
    Me.xbarLoop.Style = System.Windows.Forms.ProgressBarStyle.Continuous
    Me.xbarLoop.TabIndex = 24
    '
    'tmrTimer1
    '
    Me.tmrTimer1.Enabled = True
    '
    'tmrStartCopyFromExplorer
    '
    Me.tmrStartCopyFromExplorer.Interval = 1000
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(12, 115)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(102, 13)
    Me.Label1.TabIndex = 42
    Me.Label1.Text = "Overall Progress: "
    '
    'lblConversion
    '
    Me.lblConversion.AutoSize = True
    Me.lblConversion.Location = New System.Drawing.Point(12, 94)
    Me.lblConversion.Name = "lblConversion"
    Me.lblConversion.Size = New System.Drawing.Size(105, 13)
    Me.lblConversion.TabIndex = 41
    Me.lblConversion.Text = "Conversion Rate: 0"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(12, 73)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(80, 13)
    Me.Label2.TabIndex = 43
    Me.Label2.Text = "Iteration Speed:"
    '
    'picAnimateBalls
    '
    Me.picAnimateBalls.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(245, Byte), Integer))
    Me.picAnimateBalls.Image = CType(resources.GetObject("picAnimateBalls.Image"), System.Drawing.Image)
    Me.picAnimateBalls.Location = New System.Drawing.Point(420, 82)
    Me.picAnimateBalls.Name = "picAnimateBalls"
    Me.picAnimateBalls.Size = New System.Drawing.Size(36, 36)
    Me.picAnimateBalls.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me.picAnimateBalls.TabIndex = 44
    Me.picAnimateBalls.TabStop = False
    Me.picAnimateBalls.Visible = False
    '
    'frmCopyToDevice
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.ClientSize = New System.Drawing.Size(469, 177)
    Me.ControlBox = False
    Me.Controls.Add(Me.picAnimateBalls)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.lblConversion)
    Me.Controls.Add(Me.xbarLoop)
    Me.Controls.Add(Me.audioDjStudio1)
    Me.Controls.Add(Me.XPBar2)
    Me.Controls.Add(Me.cmdCancel)
    Me.Controls.Add(Me.XPBar1)
    Me.Controls.Add(Me.lblCurrentFile)
    Me.Controls.Add(Me.lblCopying)
    Me.Controls.Add(Me.XPBar0)
    Me.Controls.Add(Me.lstErrors)
    Me.Controls.Add(Me.LinkLabel1)
    Me.Controls.Add(Me.Picture1)
    Me.Controls.Add(Me.audioSoundRecorder1)
    Me.Controls.Add(Me.audioSoundEditor1)
    Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmCopyToDevice"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me.Text = "Progress . . ."
    CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.picAnimateBalls, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  ''' <summary>
  ''' Load sets this caption to es("Cancel"), and es returns its key unchanged, so cmdCancel_Click's
  ''' check matches and the first click stops the copy rather than closing the form.
  ''' </summary>
  Friend WithEvents cmdCancel As System.Windows.Forms.Button
  ''' <summary>
  ''' DestFileCopyProgress writes 0 to 100 into this bar; for example, 1,500 of 2,000 bytes gives
  ''' 75, within the default 0 to 100 range.
  ''' </summary>
  Friend WithEvents XPBar1 As System.Windows.Forms.ProgressBar
  Friend WithEvents lblCurrentFile As System.Windows.Forms.Label
  Friend WithEvents lblCopying As System.Windows.Forms.Label
  ''' <summary>
  ''' The timers are created in Me.components, so the components.Dispose call in Dispose frees them.
  ''' </summary>
  Friend WithEvents tmrStart As System.Windows.Forms.Timer
  ''' <summary>
  ''' SourceFileCopyProgress and the audio-extraction percentage handler both write here, so
  ''' whichever event fires last sets the value.
  ''' </summary>
  Friend WithEvents XPBar0 As System.Windows.Forms.ProgressBar
  ''' <summary>
  ''' It starts hidden, and Load empties it again.
  ''' </summary>
  Friend WithEvents lstErrors As System.Windows.Forms.ListBox
  Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
  Friend WithEvents Picture1 As System.Windows.Forms.PictureBox
  Friend WithEvents audioSoundRecorder1 As AudioSoundRecorder.AudioSoundRecorder
  Friend WithEvents audioSoundEditor1 As AudioSoundEditor.AudioSoundEditor
  Friend WithEvents XPBar2 As System.Windows.Forms.ProgressBar
  ''' <summary>
  ''' Load initialises this control and audioSoundRecorder1 first; if either call throws, the outer
  ''' Catch logs it and neither start timer is enabled.
  ''' </summary>
  Friend WithEvents audioDjStudio1 As AudioDjStudio.AudioDjStudio
  Friend WithEvents xbarLoop As System.Windows.Forms.ProgressBar
  ''' <summary>
  ''' Unlike tmrStart and tmrStartCopyFromExplorer, this timer is created enabled.
  ''' </summary>
  Friend WithEvents tmrTimer1 As System.Windows.Forms.Timer
  ''' <summary>
  ''' Load enables this timer instead of tmrStart when _CopyFileTracks holds tracks; both fire after
  ''' 1000 ms.
  ''' </summary>
  Friend WithEvents tmrStartCopyFromExplorer As System.Windows.Forms.Timer
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents lblConversion As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents picAnimateBalls As System.Windows.Forms.PictureBox
End Class
