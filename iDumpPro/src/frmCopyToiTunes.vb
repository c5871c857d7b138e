Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCopyToiTunes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' All of these fields start at their default values (False, 0 or Nothing) because the
    ''' constructor only runs the designer setup and sets none of them.
    ''' </summary>
    Private frmCopyActive As Boolean
    Private _gCancel As Boolean
    Private errCount As Long
    Private ExistOpts As Integer
    ''' <summary>
    ''' sErrorList is created with the form, so it starts empty rather than Nothing.
    ''' </summary>
    Private sErrorList As New List(Of String)

    Private sPicPath As String, sLyricsPath As String
    ''' <summary>
    ''' Without a type this is an Object array, and VB counts to the upper bound, so it has 201
    ''' slots, 0 through 200.
    ''' </summary>
    Private sLastError(200)
    Private booCdRequestAlbumInfo As Boolean
    Private booCdRequestPictureFailed As Boolean
    Private booCdLyricsAvailable As Boolean
    Private bExportCompleted As Boolean

    ''' <summary>
    ''' Once New returns, every control, timer and audio component has been created and configured
    ''' by InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' MyBase.Dispose sits in the Finally block so the base form is still disposed even if
        ' disposing the component container throws.
        Try
            ' components is the container handed to the three timers in InitializeComponent, so
            ' disposing it releases and stops all of them; the Nothing check covers a form whose
            ' setup never ran.
            If disposing AndAlso components IsNot Nothing Then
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCopyToiTunes))
    Me.cmdCancel = New System.Windows.Forms.Button()
    Me.XPBar1 = New System.Windows.Forms.ProgressBar()
    Me.lblCurrentFile = New System.Windows.Forms.Label()
    Me.lblCopying = New System.Windows.Forms.Label()
    Me.tmrStart = New System.Windows.Forms.Timer(Me.components)
    Me.XPBar0 = New System.Windows.Forms.ProgressBar()
    Me.lstErrors = New System.Windows.Forms.ListBox()
    Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
    Me.XPBar2 = New System.Windows.Forms.ProgressBar()
    Me.Picture1 = New System.Windows.Forms.PictureBox()
    Me.audioSoundRecorder1 = New AudioSoundRecorder.AudioSoundRecorder()
    Me.audioSoundEditor1 = New AudioSoundEditor.AudioSoundEditor()
    Me.audioDjStudio1 = New AudioDjStudio.AudioDjStudio()
    Me.xBarLoop = New System.Windows.Forms.ProgressBar()
    Me.tmrTimer1 = New System.Windows.Forms.Timer(Me.components)
    Me.tmrStartFromExplorer = New System.Windows.Forms.Timer(Me.components)
    Me.Label1 = New System.Windows.Forms.Label()
    Me.lblConversion = New System.Windows.Forms.Label()
    Me.picAnimateBalls = New System.Windows.Forms.PictureBox()
    CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.picAnimateBalls, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'cmdCancel
    '
    Me.cmdCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
    Me.cmdCancel.Location = New System.Drawing.Point(168, 324)
    Me.cmdCancel.Name = "cmdCancel"
    Me.cmdCancel.Size = New System.Drawing.Size(135, 32)
    Me.cmdCancel.TabIndex = 26
    Me.cmdCancel.Text = "Cancel"
    Me.cmdCancel.UseVisualStyleBackColor = True
    '
    'XPBar1
    '
    Me.XPBar1.Location = New System.Drawing.Point(128, 92)
    Me.XPBar1.Name = "XPBar1"
    Me.XPBar1.Size = New System.Drawing.Size(330, 15)
    Me.XPBar1.TabIndex = 25
    '
    'lblCurrentFile
    '
    Me.lblCurrentFile.Location = New System.Drawing.Point(12, 34)
    Me.lblCurrentFile.Name = "lblCurrentFile"
    Me.lblCurrentFile.Size = New System.Drawing.Size(455, 24)
    Me.lblCurrentFile.TabIndex = 24
    Me.lblCurrentFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'lblCopying
    '
    Me.lblCopying.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblCopying.Location = New System.Drawing.Point(12, 16)
    Me.lblCopying.Name = "lblCopying"
    Me.lblCopying.Size = New System.Drawing.Size(455, 18)
    Me.lblCopying.TabIndex = 23
    Me.lblCopying.Text = "Copying to iTunes..."
    Me.lblCopying.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'tmrStart
    '
    Me.tmrStart.Interval = 1000
    '
    'XPBar0
    '
    Me.XPBar0.Location = New System.Drawing.Point(128, 71)
    Me.XPBar0.Name = "XPBar0"
    Me.XPBar0.Size = New System.Drawing.Size(330, 15)
    Me.XPBar0.TabIndex = 29
    '
    'lstErrors
    '
    Me.lstErrors.Anchor = System.Windows.Forms.AnchorStyles.Top
    Me.lstErrors.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.lstErrors.ColumnWidth = 10000
    Me.lstErrors.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lstErrors.FormattingEnabled = True
    Me.lstErrors.HorizontalExtent = 1000
    Me.lstErrors.HorizontalScrollbar = True
    Me.lstErrors.ItemHeight = 12
    Me.lstErrors.Location = New System.Drawing.Point(12, 130)
    Me.lstErrors.Name = "lstErrors"
    Me.lstErrors.Size = New System.Drawing.Size(446, 182)
    Me.lstErrors.TabIndex = 28
    Me.lstErrors.Visible = False
    '
    'LinkLabel1
    '
    Me.LinkLabel1.AutoSize = True
    Me.LinkLabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(167, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(167, Byte), Integer))
    Me.LinkLabel1.Location = New System.Drawing.Point(425, 514)
    Me.LinkLabel1.Name = "LinkLabel1"
    Me.LinkLabel1.Size = New System.Drawing.Size(42, 13)
    Me.LinkLabel1.TabIndex = 27
    Me.LinkLabel1.TabStop = True
    Me.LinkLabel1.Text = "Cancel"
    '
    'XPBar2
    '
    Me.XPBar2.Location = New System.Drawing.Point(536, 8)
    Me.XPBar2.Name = "XPBar2"
    Me.XPBar2.Size = New System.Drawing.Size(357, 10)
    Me.XPBar2.TabIndex = 34
    Me.XPBar2.Visible = False
    '
    'Picture1
    '
    Me.Picture1.Location = New System.Drawing.Point(254, 476)
    Me.Picture1.Name = "Picture1"
    Me.Picture1.Size = New System.Drawing.Size(54, 35)
    Me.Picture1.TabIndex = 33
    Me.Picture1.TabStop = False
    Me.Picture1.Visible = False
    '
    'audioSoundRecorder1
    '
    Me.audioSoundRecorder1.EncodeAacCustomString = Nothing
    Me.audioSoundRecorder1.EncodeAacMode = AudioSoundRecorder.enumAacEncodeModes.Automatic
    Me.audioSoundRecorder1.EncodeAacQuality = 0!
    Me.audioSoundRecorder1.EncodeAacWrapInMP4 = False
    Me.audioSoundRecorder1.EncodeFormatForCdRipping = AudioSoundRecorder.enumEncodingFormats.ENCODING_FORMAT_MP3
    Me.audioSoundRecorder1.EncodeFormatForExporting = AudioSoundRecorder.enumEncodingFormats.ENCODING_FORMAT_MP3
    Me.audioSoundRecorder1.EncodeFormatForRecording = AudioSoundRecorder.enumEncodingFormats.ENCODING_FORMAT_MP3
    Me.audioSoundRecorder1.EncodeMp3ABR = 0
    Me.audioSoundRecorder1.EncodeMp3CBR = 0
    Me.audioSoundRecorder1.EncodeMp3CustomString = Nothing
    Me.audioSoundRecorder1.EncodeMp3Downmix = False
    Me.audioSoundRecorder1.EncodeMp3Mode = AudioSoundRecorder.enumMp3EncodeModes.Vbr
    Me.audioSoundRecorder1.EncodeMp3Presets = AudioSoundRecorder.enumMp3EncodePresets.None
    Me.audioSoundRecorder1.EncodeOggBitrate = -1
    Me.audioSoundRecorder1.EncodeOggCustomString = ""
    Me.audioSoundRecorder1.EncodeOggDownmix = False
    Me.audioSoundRecorder1.EncodeOggMode = AudioSoundRecorder.enumOggEncodeModes.Vbr
    Me.audioSoundRecorder1.EncodeOggQuality = 3.0!
    Me.audioSoundRecorder1.EncodeOggResampleFreq = -1
    Me.audioSoundRecorder1.EncodeWmaCBR = -1
    Me.audioSoundRecorder1.EncodeWmaMode = AudioSoundRecorder.enumWmaEncodeModes.Vbr
    Me.audioSoundRecorder1.EncodeWmaVBRQuality = 100
    Me.audioSoundRecorder1.Location = New System.Drawing.Point(170, 476)
    Me.audioSoundRecorder1.Name = "audioSoundRecorder1"
    Me.audioSoundRecorder1.SilenceThreshold = CType(0, Short)
    Me.audioSoundRecorder1.Size = New System.Drawing.Size(48, 48)
    Me.audioSoundRecorder1.TabIndex = 32
    '
    'audioSoundEditor1
    '
    Me.audioSoundEditor1.Location = New System.Drawing.Point(15, 476)
    Me.audioSoundEditor1.Name = "audioSoundEditor1"
    Me.audioSoundEditor1.Size = New System.Drawing.Size(48, 48)
    Me.audioSoundEditor1.TabIndex = 31
    '
    'audioDjStudio1
    '
    Me.audioDjStudio1.Fader = CType(resources.GetObject("audioDjStudio1.Fader"), AudioDjStudio.FaderObject)
    Me.audioDjStudio1.LastError = AudioDjStudio.enumErrorCodes.ERR_NOERROR
    Me.audioDjStudio1.Location = New System.Drawing.Point(94, 476)
    Me.audioDjStudio1.Name = "audioDjStudio1"
    Me.audioDjStudio1.Size = New System.Drawing.Size(48, 48)
    Me.audioDjStudio1.TabIndex = 35
    '
    'xBarLoop
    '
    Me.xBarLoop.Location = New System.Drawing.Point(113, 517)
    Me.xBarLoop.Name = "xBarLoop"
    Me.xBarLoop.Size = New System.Drawing.Size(306, 10)
    Me.xBarLoop.Style = System.Windows.Forms.ProgressBarStyle.Continuous
    Me.xBarLoop.TabIndex = 36
    '
    'tmrTimer1
    '
    Me.tmrTimer1.Enabled = True
    Me.tmrTimer1.Interval = 200
    '
    'tmrStartFromExplorer
    '
    Me.tmrStartFromExplorer.Interval = 1000
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(12, 91)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(102, 13)
    Me.Label1.TabIndex = 42
    Me.Label1.Text = "Writing to iTunes...."
    '
    'lblConversion
    '
    Me.lblConversion.AutoSize = True
    Me.lblConversion.Location = New System.Drawing.Point(12, 71)
    Me.lblConversion.Name = "lblConversion"
    Me.lblConversion.Size = New System.Drawing.Size(71, 13)
    Me.lblConversion.TabIndex = 41
    Me.lblConversion.Text = "Conversion...."
    '
    'picAnimateBalls
    '
    Me.picAnimateBalls.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(245, Byte), Integer))
    Me.picAnimateBalls.Image = CType(resources.GetObject("picAnimateBalls.Image"), System.Drawing.Image)
    Me.picAnimateBalls.Location = New System.Drawing.Point(424, 71)
    Me.picAnimateBalls.Name = "picAnimateBalls"
    Me.picAnimateBalls.Size = New System.Drawing.Size(36, 36)
    Me.picAnimateBalls.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me.picAnimateBalls.TabIndex = 43
    Me.picAnimateBalls.TabStop = False
    Me.picAnimateBalls.Visible = False
    '
    'frmCopyToiTunes
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.ClientSize = New System.Drawing.Size(471, 365)
    Me.ControlBox = False
    Me.Controls.Add(Me.lstErrors)
    Me.Controls.Add(Me.picAnimateBalls)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.lblConversion)
    Me.Controls.Add(Me.lblCopying)
    Me.Controls.Add(Me.xBarLoop)
    Me.Controls.Add(Me.audioDjStudio1)
    Me.Controls.Add(Me.cmdCancel)
    Me.Controls.Add(Me.XPBar1)
    Me.Controls.Add(Me.lblCurrentFile)
    Me.Controls.Add(Me.XPBar0)
    Me.Controls.Add(Me.LinkLabel1)
    Me.Controls.Add(Me.XPBar2)
    Me.Controls.Add(Me.Picture1)
    Me.Controls.Add(Me.audioSoundRecorder1)
    Me.Controls.Add(Me.audioSoundEditor1)
    Me.Font = New System.Drawing.Font("Arial", 8.25!)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmCopyToiTunes"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me.Text = "iDump - Copy to iTunes"
    CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.picAnimateBalls, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
    ''' <summary>
    ''' The controls are declared WithEvents so that Handles clauses in other parts of the class can
    ''' attach to their events.
    ''' </summary>
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents XPBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblCurrentFile As System.Windows.Forms.Label
    Friend WithEvents lblCopying As System.Windows.Forms.Label
    ''' <summary>
    ''' tmrStart and tmrStartFromExplorer tick every 1000 ms but start disabled. tmrTimer1 is
    ''' enabled at 200 ms, so it runs from construction.
    ''' </summary>
    Friend WithEvents tmrStart As System.Windows.Forms.Timer
    Friend WithEvents XPBar0 As System.Windows.Forms.ProgressBar
    ''' <summary>
    ''' lstErrors starts hidden at y=130 with height 182, so it ends at 312, just above the Cancel
    ''' button at y=324; the 1000-pixel horizontal extent lets long lines scroll sideways.
    ''' </summary>
    Friend WithEvents lstErrors As System.Windows.Forms.ListBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' XPBar2 sits at x=536, past the 471-pixel client width, and is hidden; LinkLabel1 and
    ''' xBarLoop sit near y=514, below the client height, so none of the three shows in the dialog.
    ''' </summary>
    Friend WithEvents XPBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents Picture1 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The three audio components sit at y=476, below the 365-pixel client height, so they are
    ''' hosted but not visible.
    ''' </summary>
    Friend WithEvents audioSoundRecorder1 As AudioSoundRecorder.AudioSoundRecorder
    Friend WithEvents audioSoundEditor1 As AudioSoundEditor.AudioSoundEditor
    Friend WithEvents audioDjStudio1 As AudioDjStudio.AudioDjStudio
    Friend WithEvents xBarLoop As System.Windows.Forms.ProgressBar
    Friend WithEvents tmrTimer1 As System.Windows.Forms.Timer
    Friend WithEvents tmrStartFromExplorer As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblConversion As System.Windows.Forms.Label
    ''' <summary>
    ''' picAnimateBalls starts hidden at x=424. XPBar0 and XPBar1 run from x=128 to 458, so showing
    ''' the picture covers the right ends of both bars across y=71 to 107.
    ''' </summary>
    Friend WithEvents picAnimateBalls As System.Windows.Forms.PictureBox
End Class
