<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReadCD
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReadCD))
        Me.audioSoundRecorder1RipCD = New AudioSoundRecorder.AudioSoundRecorder()
        Me.audioSoundEditor1 = New AudioSoundEditor.AudioSoundEditor()
        Me.audioDjStudio1 = New AudioDjStudio.AudioDjStudio()
        Me.tmrStartInit = New System.Windows.Forms.Timer(Me.components)
        Me.tmrFinalise = New System.Windows.Forms.Timer(Me.components)
        Me.xBarLoop = New System.Windows.Forms.ProgressBar()
        Me.XPBar0 = New System.Windows.Forms.ProgressBar()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.XPBar1 = New System.Windows.Forms.ProgressBar()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.tmrHide = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'audioSoundRecorder1RipCD
        '
        Me.audioSoundRecorder1RipCD.EncodeAacCustomString = Nothing
        Me.audioSoundRecorder1RipCD.EncodeAacMode = AudioSoundRecorder.enumAacEncodeModes.[Default]
        Me.audioSoundRecorder1RipCD.EncodeAacQuality = 0!
        Me.audioSoundRecorder1RipCD.EncodeAacWrapInMP4 = False
        Me.audioSoundRecorder1RipCD.EncodeFormatForCdRipping = AudioSoundRecorder.enumEncodingFormats.ENCODING_FORMAT_WAV
        Me.audioSoundRecorder1RipCD.EncodeFormatForExporting = AudioSoundRecorder.enumEncodingFormats.ENCODING_FORMAT_WAV
        Me.audioSoundRecorder1RipCD.EncodeFormatForRecording = AudioSoundRecorder.enumEncodingFormats.ENCODING_FORMAT_WAV
        Me.audioSoundRecorder1RipCD.EncodeMp3ABR = 0
        Me.audioSoundRecorder1RipCD.EncodeMp3CBR = 0
        Me.audioSoundRecorder1RipCD.EncodeMp3CustomString = Nothing
        Me.audioSoundRecorder1RipCD.EncodeMp3Downmix = False
        Me.audioSoundRecorder1RipCD.EncodeMp3Mode = AudioSoundRecorder.enumMp3EncodeModes.[Default]
        Me.audioSoundRecorder1RipCD.EncodeMp3Presets = AudioSoundRecorder.enumMp3EncodePresets.[Default]
        Me.audioSoundRecorder1RipCD.EncodeOggBitrate = -1
        Me.audioSoundRecorder1RipCD.EncodeOggCustomString = ""
        Me.audioSoundRecorder1RipCD.EncodeOggDownmix = False
        Me.audioSoundRecorder1RipCD.EncodeOggMode = AudioSoundRecorder.enumOggEncodeModes.[Default]
        Me.audioSoundRecorder1RipCD.EncodeOggQuality = 3.0!
        Me.audioSoundRecorder1RipCD.EncodeOggResampleFreq = -1
        Me.audioSoundRecorder1RipCD.EncodeWmaCBR = -1
        Me.audioSoundRecorder1RipCD.EncodeWmaMode = AudioSoundRecorder.enumWmaEncodeModes.[Default]
        Me.audioSoundRecorder1RipCD.EncodeWmaVBRQuality = 100
        Me.audioSoundRecorder1RipCD.Location = New System.Drawing.Point(856, 210)
        Me.audioSoundRecorder1RipCD.Name = "audioSoundRecorder1RipCD"
        Me.audioSoundRecorder1RipCD.SilenceThreshold = CType(0, Short)
        Me.audioSoundRecorder1RipCD.Size = New System.Drawing.Size(56, 48)
        Me.audioSoundRecorder1RipCD.TabIndex = 0
        '
        'audioSoundEditor1
        '
        Me.audioSoundEditor1.Location = New System.Drawing.Point(957, 218)
        Me.audioSoundEditor1.Name = "audioSoundEditor1"
        Me.audioSoundEditor1.Size = New System.Drawing.Size(56, 48)
        Me.audioSoundEditor1.TabIndex = 1
        '
        'audioDjStudio1
        '
        Me.audioDjStudio1.Fader = CType(resources.GetObject("audioDjStudio1.Fader"), AudioDjStudio.FaderObject)
        Me.audioDjStudio1.LastError = CType(0, AudioDjStudio.enumErrorCodes)
        Me.audioDjStudio1.Location = New System.Drawing.Point(810, 192)
        Me.audioDjStudio1.Name = "audioDjStudio1"
        Me.audioDjStudio1.Size = New System.Drawing.Size(56, 48)
        Me.audioDjStudio1.TabIndex = 2
        '
        'tmrStartInit
        '
        Me.tmrStartInit.Interval = 1000
        '
        'tmrFinalise
        '
        Me.tmrFinalise.Interval = 1000
        '
        'xBarLoop
        '
        Me.xBarLoop.Location = New System.Drawing.Point(148, 271)
        Me.xBarLoop.Name = "xBarLoop"
        Me.xBarLoop.Size = New System.Drawing.Size(306, 10)
        Me.xBarLoop.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.xBarLoop.TabIndex = 41
        '
        'XPBar0
        '
        Me.XPBar0.Location = New System.Drawing.Point(119, 14)
        Me.XPBar0.Name = "XPBar0"
        Me.XPBar0.Size = New System.Drawing.Size(205, 14)
        Me.XPBar0.TabIndex = 40
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(334, 14)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(135, 32)
        Me.cmdCancel.TabIndex = 39
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'XPBar1
        '
        Me.XPBar1.Location = New System.Drawing.Point(119, 33)
        Me.XPBar1.Name = "XPBar1"
        Me.XPBar1.Size = New System.Drawing.Size(205, 14)
        Me.XPBar1.TabIndex = 38
        '
        'lblInfo
        '
        Me.lblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(5, 3)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(469, 62)
        Me.lblInfo.TabIndex = 4
        Me.lblInfo.Text = "Ripping CD (This could take some time)"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrHide
        '
        Me.tmrHide.Interval = 1000
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 15)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Current Track"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(102, 13)
        Me.Label3.TabIndex = 44
        Me.Label3.Text = "Complete CD Rip"
        '
        'frmReadCD
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(479, 63)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.xBarLoop)
        Me.Controls.Add(Me.XPBar0)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.XPBar1)
        Me.Controls.Add(Me.audioDjStudio1)
        Me.Controls.Add(Me.audioSoundEditor1)
        Me.Controls.Add(Me.audioSoundRecorder1RipCD)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmReadCD"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reading CD..."
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents audioSoundRecorder1RipCD As AudioSoundRecorder.AudioSoundRecorder
    Friend WithEvents audioSoundEditor1 As AudioSoundEditor.AudioSoundEditor
    Friend WithEvents audioDjStudio1 As AudioDjStudio.AudioDjStudio
    Friend WithEvents tmrStartInit As System.Windows.Forms.Timer
    Friend WithEvents tmrFinalise As System.Windows.Forms.Timer
    Friend WithEvents xBarLoop As System.Windows.Forms.ProgressBar
    Friend WithEvents XPBar0 As System.Windows.Forms.ProgressBar
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents XPBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents tmrHide As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
