<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmCopy
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Boolean fields such as this one start as False, and errCount starts at 0, each time a new
    ''' FrmCopy is created.
    ''' </summary>
    Dim frmCopyActive As Boolean
    Dim userStop As Boolean
    Dim errCount As Long
    Dim ExistOpts As Integer
    ''' <summary>
    ''' Created empty with the form, so items can be added without a Nothing check.
    ''' </summary>
    Dim sErrorList As New List(Of String)
    ''' <summary>
    ''' Both path strings start as Nothing, and VB's = treats Nothing as equal to "", so a test
    ''' against "" passes before they are assigned.
    ''' </summary>
    Dim sPicPath As String
    Dim sLyricsPath As String
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds 201 entries, indices 0 to 200.
    ''' </summary>
    Dim sLastError(200) As Object
    ''' <summary>
    ''' Like the other Boolean flags, these four start as False with each new form.
    ''' </summary>
    Dim booCdRequestAlbumInfo As Boolean
    Dim booCdRequestPictureFailed As Boolean
    Dim booCdLyricsAvailable As Boolean
    Dim bExportCompleted As Boolean

    ''' <summary>
    ''' InitializeComponent must run here, because it creates the components container and the three
    ''' timers that Dispose later releases.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose, not from the finalizer.
            If disposing AndAlso components IsNot Nothing Then
                ' This releases tmrStart, tmrTimer1 and tmrCopyFiles, which InitializeComponent
                ' added to this container through the Timer(IContainer) constructor.
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form is still released even if disposing the component
            ' container throws.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCopy))
        Me.lblCopying = New System.Windows.Forms.Label()
        Me.lblCurrentFile = New System.Windows.Forms.Label()
        Me.XPBar1 = New System.Windows.Forms.ProgressBar()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.tmrStart = New System.Windows.Forms.Timer(Me.components)
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.lstErrors = New System.Windows.Forms.ListBox()
        Me.XPBar0 = New System.Windows.Forms.ProgressBar()
        Me.audioSoundEditor1 = New AudioSoundEditor.AudioSoundEditor()
        Me.audioSoundRecorder1 = New AudioSoundRecorder.AudioSoundRecorder()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.audioDjStudio1 = New AudioDjStudio.AudioDjStudio()
        Me.xBarLoop = New System.Windows.Forms.ProgressBar()
        Me.tmrTimer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrCopyFiles = New System.Windows.Forms.Timer(Me.components)
        Me.picAnimateBalls = New System.Windows.Forms.PictureBox()
        Me.lblConversion = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAnimateBalls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCopying
        '
        Me.lblCopying.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopying.Location = New System.Drawing.Point(12, 16)
        Me.lblCopying.Name = "lblCopying"
        Me.lblCopying.Size = New System.Drawing.Size(452, 18)
        Me.lblCopying.TabIndex = 0
        Me.lblCopying.Text = "Copying files to:"
        Me.lblCopying.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCurrentFile
        '
        Me.lblCurrentFile.Location = New System.Drawing.Point(12, 34)
        Me.lblCurrentFile.Name = "lblCurrentFile"
        Me.lblCurrentFile.Size = New System.Drawing.Size(452, 18)
        Me.lblCurrentFile.TabIndex = 1
        Me.lblCurrentFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'XPBar1
        '
        Me.XPBar1.Location = New System.Drawing.Point(128, 91)
        Me.XPBar1.Name = "XPBar1"
        Me.XPBar1.Size = New System.Drawing.Size(330, 16)
        Me.XPBar1.TabIndex = 2
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdCancel.Location = New System.Drawing.Point(169, 326)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(135, 32)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'tmrStart
        '
        Me.tmrStart.Interval = 1000
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.LinkLabel1.Location = New System.Drawing.Point(429, 403)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(42, 13)
        Me.LinkLabel1.TabIndex = 4
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "&Details"
        '
        'lstErrors
        '
        Me.lstErrors.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstErrors.FormattingEnabled = True
        Me.lstErrors.HorizontalExtent = 1000
        Me.lstErrors.HorizontalScrollbar = True
        Me.lstErrors.ItemHeight = 12
        Me.lstErrors.Location = New System.Drawing.Point(12, 130)
        Me.lstErrors.Name = "lstErrors"
        Me.lstErrors.Size = New System.Drawing.Size(446, 184)
        Me.lstErrors.TabIndex = 5
        Me.lstErrors.Visible = False
        '
        'XPBar0
        '
        Me.XPBar0.Location = New System.Drawing.Point(128, 71)
        Me.XPBar0.Name = "XPBar0"
        Me.XPBar0.Size = New System.Drawing.Size(330, 15)
        Me.XPBar0.TabIndex = 6
        '
        'audioSoundEditor1
        '
        Me.audioSoundEditor1.Location = New System.Drawing.Point(75, 396)
        Me.audioSoundEditor1.Name = "audioSoundEditor1"
        Me.audioSoundEditor1.Size = New System.Drawing.Size(48, 48)
        Me.audioSoundEditor1.TabIndex = 8
        '
        'audioSoundRecorder1
        '
        Me.audioSoundRecorder1.EncodeAacCustomString = Nothing
        Me.audioSoundRecorder1.EncodeAacMode = AudioSoundRecorder.enumAacEncodeModes.LC_CBR
        Me.audioSoundRecorder1.EncodeAacQuality = 0.0!
        Me.audioSoundRecorder1.EncodeAacWrapInMP4 = False
        Me.audioSoundRecorder1.EncodeFormatForCdRipping = AudioSoundRecorder.enumEncodingFormats.ENCODING_FORMAT_MP3
        Me.audioSoundRecorder1.EncodeFormatForExporting = AudioSoundRecorder.enumEncodingFormats.ENCODING_FORMAT_MP3
        Me.audioSoundRecorder1.EncodeFormatForRecording = AudioSoundRecorder.enumEncodingFormats.ENCODING_FORMAT_MP3
        Me.audioSoundRecorder1.EncodeMp3ABR = 0
        Me.audioSoundRecorder1.EncodeMp3CBR = 0
        Me.audioSoundRecorder1.EncodeMp3CustomString = Nothing
        Me.audioSoundRecorder1.EncodeMp3Downmix = False
        Me.audioSoundRecorder1.EncodeMp3Mode = AudioSoundRecorder.enumMp3EncodeModes.Auto
        Me.audioSoundRecorder1.EncodeMp3Presets = AudioSoundRecorder.enumMp3EncodePresets.None
        Me.audioSoundRecorder1.EncodeOggBitrate = -1
        Me.audioSoundRecorder1.EncodeOggCustomString = ""
        Me.audioSoundRecorder1.EncodeOggDownmix = False
        Me.audioSoundRecorder1.EncodeOggMode = AudioSoundRecorder.enumOggEncodeModes.Auto
        Me.audioSoundRecorder1.EncodeOggQuality = 3.0!
        Me.audioSoundRecorder1.EncodeOggResampleFreq = -1
        Me.audioSoundRecorder1.EncodeWmaCBR = -1
        Me.audioSoundRecorder1.EncodeWmaMode = AudioSoundRecorder.enumWmaEncodeModes.Auto
        Me.audioSoundRecorder1.EncodeWmaVBRQuality = 100
        Me.audioSoundRecorder1.Location = New System.Drawing.Point(36, 396)
        Me.audioSoundRecorder1.Name = "audioSoundRecorder1"
        Me.audioSoundRecorder1.SilenceThreshold = CType(0, Short)
        Me.audioSoundRecorder1.Size = New System.Drawing.Size(48, 48)
        Me.audioSoundRecorder1.TabIndex = 9
        '
        'Picture1
        '
        Me.Picture1.Location = New System.Drawing.Point(128, 396)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(46, 35)
        Me.Picture1.TabIndex = 10
        Me.Picture1.TabStop = False
        Me.Picture1.Visible = False
        '
        'audioDjStudio1
        '
        Me.audioDjStudio1.Fader = CType(resources.GetObject("audioDjStudio1.Fader"), AudioDjStudio.FaderObject)
        Me.audioDjStudio1.LastError = AudioDjStudio.enumErrorCodes.ERR_NOERROR
        Me.audioDjStudio1.Location = New System.Drawing.Point(18, 396)
        Me.audioDjStudio1.Name = "audioDjStudio1"
        Me.audioDjStudio1.Size = New System.Drawing.Size(48, 48)
        Me.audioDjStudio1.TabIndex = 11
        '
        'xBarLoop
        '
        Me.xBarLoop.Location = New System.Drawing.Point(129, 406)
        Me.xBarLoop.Name = "xBarLoop"
        Me.xBarLoop.Size = New System.Drawing.Size(306, 10)
        Me.xBarLoop.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.xBarLoop.TabIndex = 37
        Me.xBarLoop.Visible = False
        '
        'tmrTimer1
        '
        Me.tmrTimer1.Enabled = True
        Me.tmrTimer1.Interval = 200
        '
        'tmrCopyFiles
        '
        Me.tmrCopyFiles.Interval = 1000
        '
        'picAnimateBalls
        '
        Me.picAnimateBalls.BackColor = System.Drawing.Color.White
        Me.picAnimateBalls.Image = CType(resources.GetObject("picAnimateBalls.Image"), System.Drawing.Image)
        Me.picAnimateBalls.Location = New System.Drawing.Point(424, 71)
        Me.picAnimateBalls.Name = "picAnimateBalls"
        Me.picAnimateBalls.Size = New System.Drawing.Size(36, 36)
        Me.picAnimateBalls.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picAnimateBalls.TabIndex = 38
        Me.picAnimateBalls.TabStop = False
        Me.picAnimateBalls.Visible = False
        '
        'lblConversion
        '
        Me.lblConversion.AutoSize = True
        Me.lblConversion.Location = New System.Drawing.Point(12, 71)
        Me.lblConversion.Name = "lblConversion"
        Me.lblConversion.Size = New System.Drawing.Size(71, 13)
        Me.lblConversion.TabIndex = 39
        Me.lblConversion.Text = "Disc/Folder:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 91)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 13)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "Conversion Status:"
        '
        'FrmCopy
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(471, 365)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblCopying)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblConversion)
        Me.Controls.Add(Me.picAnimateBalls)
        Me.Controls.Add(Me.xBarLoop)
        Me.Controls.Add(Me.audioDjStudio1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.audioSoundRecorder1)
        Me.Controls.Add(Me.audioSoundEditor1)
        Me.Controls.Add(Me.XPBar0)
        Me.Controls.Add(Me.lstErrors)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.XPBar1)
        Me.Controls.Add(Me.lblCurrentFile)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmCopy"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Converter"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAnimateBalls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' WithEvents lets a Handles clause on these fields bind to the control's events.
    ''' </summary>
    Friend WithEvents lblCopying As System.Windows.Forms.Label
    Friend WithEvents lblCurrentFile As System.Windows.Forms.Label
    Friend WithEvents XPBar1 As System.Windows.Forms.ProgressBar
    ''' <summary>
    ''' Anchored to the bottom, so the button keeps its distance from the bottom edge if the form's
    ''' height changes.
    ''' </summary>
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents tmrStart As System.Windows.Forms.Timer
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lstErrors As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Sits at y=71 beside lblConversion ("Disc/Folder:"), above XPBar1 at y=91 beside Label1
    ''' ("Conversion Status:").
    ''' </summary>
    Friend WithEvents XPBar0 As System.Windows.Forms.ProgressBar
    ''' <summary>
    ''' These three audio controls sit at y=396, below the 365-pixel client height, so they lie
    ''' outside the visible area.
    ''' </summary>
    Friend WithEvents audioSoundRecorder1 As AudioSoundRecorder.AudioSoundRecorder
    Friend WithEvents audioSoundEditor1 As AudioSoundEditor.AudioSoundEditor
    Friend WithEvents Picture1 As System.Windows.Forms.PictureBox
    Friend WithEvents audioDjStudio1 As AudioDjStudio.AudioDjStudio
    ''' <summary>
    ''' Starts hidden and, at y=406, lies below the visible client area, as do Picture1 and
    ''' LinkLabel1.
    ''' </summary>
    Friend WithEvents xBarLoop As System.Windows.Forms.ProgressBar
    ''' <summary>
    ''' Enabled in the designer, so it ticks every 200 ms from startup, while tmrStart and
    ''' tmrCopyFiles stay off until code enables them.
    ''' </summary>
    Friend WithEvents tmrTimer1 As System.Windows.Forms.Timer
    Friend WithEvents tmrCopyFiles As System.Windows.Forms.Timer
    Friend WithEvents picAnimateBalls As System.Windows.Forms.PictureBox
    Friend WithEvents lblConversion As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
