<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizard))
        Me.PaneliTunesFolder = New System.Windows.Forms.Panel()
        Me.lblXMLlocationMissing = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.lblXMLlocation = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.chkb_scandevices = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkb_onlineartwork = New System.Windows.Forms.CheckBox()
        Me.chkb_copyartwork = New System.Windows.Forms.CheckBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chkb_IgnoreIpodsnotFoundError = New System.Windows.Forms.CheckBox()
        Me.PanelStartUp = New System.Windows.Forms.Panel()
        Me.chkb_ListenForiPodConnectDisconnect = New System.Windows.Forms.CheckBox()
        Me.btn_help = New System.Windows.Forms.Button()
        Me.btn_cancel = New System.Windows.Forms.Button()
        Me.PanelArtwork = New System.Windows.Forms.Panel()
        Me.PanelWelcome = New System.Windows.Forms.Panel()
        Me.lbl_warning = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelComplete = New System.Windows.Forms.Panel()
        Me.btn_next = New System.Windows.Forms.Button()
        Me.btn_back = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.grpGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PanelUsageData = New System.Windows.Forms.Panel()
        Me.chkDataUsage = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PaneliTunesFolder.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelStartUp.SuspendLayout()
        Me.PanelArtwork.SuspendLayout()
        Me.PanelWelcome.SuspendLayout()
        Me.PanelComplete.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelUsageData.SuspendLayout()
        Me.SuspendLayout()
        '
        'PaneliTunesFolder
        '
        Me.PaneliTunesFolder.Controls.Add(Me.lblXMLlocationMissing)
        Me.PaneliTunesFolder.Controls.Add(Me.Label10)
        Me.PaneliTunesFolder.Controls.Add(Me.Label4)
        Me.PaneliTunesFolder.Controls.Add(Me.PictureBox3)
        Me.PaneliTunesFolder.Controls.Add(Me.PictureBox2)
        Me.PaneliTunesFolder.Controls.Add(Me.Label6)
        Me.PaneliTunesFolder.Controls.Add(Me.Label5)
        Me.PaneliTunesFolder.Controls.Add(Me.TextBox2)
        Me.PaneliTunesFolder.Controls.Add(Me.TextBox1)
        Me.PaneliTunesFolder.Controls.Add(Me.lblXMLlocation)
        Me.PaneliTunesFolder.Location = New System.Drawing.Point(984, 21)
        Me.PaneliTunesFolder.Name = "PaneliTunesFolder"
        Me.PaneliTunesFolder.Size = New System.Drawing.Size(387, 262)
        Me.PaneliTunesFolder.TabIndex = 4
        Me.PaneliTunesFolder.Visible = False
        '
        'lblXMLlocationMissing
        '
        Me.lblXMLlocationMissing.ForeColor = System.Drawing.Color.Red
        Me.lblXMLlocationMissing.Location = New System.Drawing.Point(-2, 28)
        Me.lblXMLlocationMissing.Name = "lblXMLlocationMissing"
        Me.lblXMLlocationMissing.Size = New System.Drawing.Size(376, 55)
        Me.lblXMLlocationMissing.TabIndex = 16
        Me.lblXMLlocationMissing.Text = resources.GetString("lblXMLlocationMissing.Text")
        Me.lblXMLlocationMissing.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Silver
        Me.Label10.Location = New System.Drawing.Point(-2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(224, 18)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "iTunes Folder locations"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(-2, 144)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(376, 34)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "iDumpPro needs to know where iTunes music is copied to on your device. This is us" & _
    "ually in the same folder as above"
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.Image = My.Resources.Resources.Music_blue1
        Me.PictureBox3.Location = New System.Drawing.Point(354, 197)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 6
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.Music_blue1
        Me.PictureBox2.Location = New System.Drawing.Point(354, 108)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 5
        Me.PictureBox2.TabStop = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.ImageIndex = 0
        Me.Label6.Location = New System.Drawing.Point(-2, 93)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(234, 15)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "iTunes Library Folder"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.ImageIndex = 0
        Me.Label5.Location = New System.Drawing.Point(-2, 182)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(231, 15)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "iTunesMedia Folder"
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(0, 197)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(3, 3, 3, 31)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(348, 21)
        Me.TextBox2.TabIndex = 15
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(1, 108)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(347, 21)
        Me.TextBox1.TabIndex = 10
        '
        'lblXMLlocation
        '
        Me.lblXMLlocation.Location = New System.Drawing.Point(-2, 28)
        Me.lblXMLlocation.Name = "lblXMLlocation"
        Me.lblXMLlocation.Size = New System.Drawing.Size(376, 55)
        Me.lblXMLlocation.TabIndex = 6
        Me.lblXMLlocation.Text = resources.GetString("lblXMLlocation.Text")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Music_blue.png")
        Me.ImageList1.Images.SetKeyName(1, "imageedit_5_3220635595.png")
        '
        'chkb_scandevices
        '
        Me.chkb_scandevices.Checked = True
        Me.chkb_scandevices.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkb_scandevices.Location = New System.Drawing.Point(12, 88)
        Me.chkb_scandevices.Name = "chkb_scandevices"
        Me.chkb_scandevices.Size = New System.Drawing.Size(255, 29)
        Me.chkb_scandevices.TabIndex = 5
        Me.chkb_scandevices.Text = "Scan devices for music and songs when program loads"
        Me.chkb_scandevices.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(-2, 28)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(386, 195)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "iDumpPro allows you to scan your network for devices running iTunes, such as othe" & _
    "r PC's located on your home or work network. A scan for these devices can be per" & _
    "formed when the program is first loaded."
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Silver
        Me.Label12.Location = New System.Drawing.Point(-2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(105, 18)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Setup Complete"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(-2, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(386, 52)
        Me.Label8.TabIndex = 26
        Me.Label8.Text = "You have now successfully completed the setup. It's now time to get going with iD" & _
    "umpPro"
        '
        'chkb_onlineartwork
        '
        Me.chkb_onlineartwork.AutoSize = True
        Me.chkb_onlineartwork.Checked = True
        Me.chkb_onlineartwork.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkb_onlineartwork.Location = New System.Drawing.Point(12, 114)
        Me.chkb_onlineartwork.Name = "chkb_onlineartwork"
        Me.chkb_onlineartwork.Size = New System.Drawing.Size(151, 17)
        Me.chkb_onlineartwork.TabIndex = 29
        Me.chkb_onlineartwork.Text = "Download online artwork "
        Me.chkb_onlineartwork.UseVisualStyleBackColor = True
        '
        'chkb_copyartwork
        '
        Me.chkb_copyartwork.AutoSize = True
        Me.chkb_copyartwork.Checked = True
        Me.chkb_copyartwork.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkb_copyartwork.Location = New System.Drawing.Point(12, 90)
        Me.chkb_copyartwork.Name = "chkb_copyartwork"
        Me.chkb_copyartwork.Size = New System.Drawing.Size(155, 17)
        Me.chkb_copyartwork.TabIndex = 28
        Me.chkb_copyartwork.Text = "Copy artwork to Device"
        Me.chkb_copyartwork.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "C:\Documents and Settings\Dorvenix\My Documents\My Music\iTunes\iTunes Library.xm" & _
    "l"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(-1, 28)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(385, 53)
        Me.Label14.TabIndex = 21
        Me.Label14.Text = resources.GetString("Label14.Text")
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Silver
        Me.Label13.Location = New System.Drawing.Point(-2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(93, 18)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Welcome!"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Silver
        Me.Label9.Location = New System.Drawing.Point(-2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(102, 18)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Artwork Setup"
        '
        'chkb_IgnoreIpodsnotFoundError
        '
        Me.chkb_IgnoreIpodsnotFoundError.Location = New System.Drawing.Point(12, 117)
        Me.chkb_IgnoreIpodsnotFoundError.Name = "chkb_IgnoreIpodsnotFoundError"
        Me.chkb_IgnoreIpodsnotFoundError.Size = New System.Drawing.Size(255, 29)
        Me.chkb_IgnoreIpodsnotFoundError.TabIndex = 7
        Me.chkb_IgnoreIpodsnotFoundError.Text = "Don't bug me again if an iPod/iDevice isn't connected."
        Me.chkb_IgnoreIpodsnotFoundError.UseVisualStyleBackColor = True
        '
        'PanelStartUp
        '
        Me.PanelStartUp.Controls.Add(Me.chkb_ListenForiPodConnectDisconnect)
        Me.PanelStartUp.Controls.Add(Me.chkb_IgnoreIpodsnotFoundError)
        Me.PanelStartUp.Controls.Add(Me.Label13)
        Me.PanelStartUp.Controls.Add(Me.chkb_scandevices)
        Me.PanelStartUp.Controls.Add(Me.Label3)
        Me.PanelStartUp.Location = New System.Drawing.Point(142, 12)
        Me.PanelStartUp.Name = "PanelStartUp"
        Me.PanelStartUp.Size = New System.Drawing.Size(387, 262)
        Me.PanelStartUp.TabIndex = 1
        Me.PanelStartUp.Visible = False
        '
        'chkb_ListenForiPodConnectDisconnect
        '
        Me.chkb_ListenForiPodConnectDisconnect.Location = New System.Drawing.Point(12, 146)
        Me.chkb_ListenForiPodConnectDisconnect.Name = "chkb_ListenForiPodConnectDisconnect"
        Me.chkb_ListenForiPodConnectDisconnect.Size = New System.Drawing.Size(255, 29)
        Me.chkb_ListenForiPodConnectDisconnect.TabIndex = 8
        Me.chkb_ListenForiPodConnectDisconnect.Text = "Listen for devices connecting or disconnecting"
        Me.chkb_ListenForiPodConnectDisconnect.UseVisualStyleBackColor = True
        Me.chkb_ListenForiPodConnectDisconnect.Visible = False
        '
        'btn_help
        '
        Me.btn_help.Location = New System.Drawing.Point(456, 294)
        Me.btn_help.Name = "btn_help"
        Me.btn_help.Size = New System.Drawing.Size(73, 26)
        Me.btn_help.TabIndex = 18
        Me.btn_help.Text = "Help"
        Me.btn_help.UseVisualStyleBackColor = True
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(377, 294)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(73, 26)
        Me.btn_cancel.TabIndex = 17
        Me.btn_cancel.Text = "Cancel"
        Me.btn_cancel.UseVisualStyleBackColor = True
        '
        'PanelArtwork
        '
        Me.PanelArtwork.Controls.Add(Me.chkb_onlineartwork)
        Me.PanelArtwork.Controls.Add(Me.chkb_copyartwork)
        Me.PanelArtwork.Controls.Add(Me.Label14)
        Me.PanelArtwork.Controls.Add(Me.Label9)
        Me.PanelArtwork.Location = New System.Drawing.Point(36, 354)
        Me.PanelArtwork.Name = "PanelArtwork"
        Me.PanelArtwork.Size = New System.Drawing.Size(387, 262)
        Me.PanelArtwork.TabIndex = 20
        Me.PanelArtwork.Visible = False
        '
        'PanelWelcome
        '
        Me.PanelWelcome.Controls.Add(Me.lbl_warning)
        Me.PanelWelcome.Controls.Add(Me.Label11)
        Me.PanelWelcome.Controls.Add(Me.Label1)
        Me.PanelWelcome.Location = New System.Drawing.Point(985, 318)
        Me.PanelWelcome.Name = "PanelWelcome"
        Me.PanelWelcome.Size = New System.Drawing.Size(387, 262)
        Me.PanelWelcome.TabIndex = 25
        '
        'lbl_warning
        '
        Me.lbl_warning.Location = New System.Drawing.Point(0, 100)
        Me.lbl_warning.Name = "lbl_warning"
        Me.lbl_warning.Size = New System.Drawing.Size(384, 57)
        Me.lbl_warning.TabIndex = 30
        Me.lbl_warning.Text = "Before you begin using iDumpPro you must set it up by carrying out a number of qu" & _
    "ick and easy steps. This setup has been tailored to your computer to make the pr" & _
    "ocess as quick and easy as possible"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(0, 36)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(384, 78)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "Before you begin using iDumpPro you must set it up by carrying out a number of qu" & _
    "ick and easy steps. This setup has been tailored to your computer to make the pr" & _
    "ocess as quick and easy as possible"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(387, 36)
        Me.Label1.TabIndex = 24
        Me.Label1.Tag = "16"
        Me.Label1.Text = "Welcome to iDumpPro"
        '
        'PanelComplete
        '
        Me.PanelComplete.Controls.Add(Me.Label12)
        Me.PanelComplete.Controls.Add(Me.Label8)
        Me.PanelComplete.Location = New System.Drawing.Point(460, 354)
        Me.PanelComplete.Name = "PanelComplete"
        Me.PanelComplete.Size = New System.Drawing.Size(387, 262)
        Me.PanelComplete.TabIndex = 23
        Me.PanelComplete.Visible = False
        '
        'btn_next
        '
        Me.btn_next.Location = New System.Drawing.Point(298, 294)
        Me.btn_next.Name = "btn_next"
        Me.btn_next.Size = New System.Drawing.Size(73, 26)
        Me.btn_next.TabIndex = 16
        Me.btn_next.Text = "Next"
        Me.btn_next.UseVisualStyleBackColor = True
        '
        'btn_back
        '
        Me.btn_back.Enabled = False
        Me.btn_back.Location = New System.Drawing.Point(219, 294)
        Me.btn_back.Name = "btn_back"
        Me.btn_back.Size = New System.Drawing.Size(73, 26)
        Me.btn_back.TabIndex = 14
        Me.btn_back.Text = "Back"
        Me.btn_back.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(124, 262)
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Tag = "16"
        '
        'grpGroupBox1
        '
        Me.grpGroupBox1.Location = New System.Drawing.Point(12, 280)
        Me.grpGroupBox1.Name = "grpGroupBox1"
        Me.grpGroupBox1.Size = New System.Drawing.Size(518, 10)
        Me.grpGroupBox1.TabIndex = 12
        Me.grpGroupBox1.TabStop = False
        '
        'PanelUsageData
        '
        Me.PanelUsageData.Controls.Add(Me.chkDataUsage)
        Me.PanelUsageData.Controls.Add(Me.Label17)
        Me.PanelUsageData.Controls.Add(Me.Label16)
        Me.PanelUsageData.Controls.Add(Me.Label15)
        Me.PanelUsageData.Controls.Add(Me.Label2)
        Me.PanelUsageData.Controls.Add(Me.Label7)
        Me.PanelUsageData.Location = New System.Drawing.Point(554, 28)
        Me.PanelUsageData.Name = "PanelUsageData"
        Me.PanelUsageData.Size = New System.Drawing.Size(387, 262)
        Me.PanelUsageData.TabIndex = 27
        Me.PanelUsageData.Visible = False
        '
        'chkDataUsage
        '
        Me.chkDataUsage.Checked = True
        Me.chkDataUsage.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDataUsage.Location = New System.Drawing.Point(24, 178)
        Me.chkDataUsage.Name = "chkDataUsage"
        Me.chkDataUsage.Size = New System.Drawing.Size(255, 29)
        Me.chkDataUsage.TabIndex = 9
        Me.chkDataUsage.Text = "Submit data usage from iDumpPro"
        Me.chkDataUsage.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(21, 134)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(343, 46)
        Me.Label17.TabIndex = 29
        Me.Label17.Text = "iDumpPro has in-built advanced crash reporting to help identify and resolve probl" & _
    "ems. Crash reports are submitted to the developer via email or sent automatically" & _
    "."
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(21, 115)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(343, 15)
        Me.Label16.TabIndex = 28
        Me.Label16.Text = "Why is my personal information anonymous?"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(21, 86)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(343, 15)
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "What happens to a crash report?"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Silver
        Me.Label2.Location = New System.Drawing.Point(-2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 18)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Usage / Crash"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(-2, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(386, 52)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = resources.GetString("Label7.Text")
        '
        'frmWizard
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(542, 332)
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelUsageData)
        Me.Controls.Add(Me.grpGroupBox1)
        Me.Controls.Add(Me.PaneliTunesFolder)
        Me.Controls.Add(Me.btn_help)
        Me.Controls.Add(Me.btn_cancel)
        Me.Controls.Add(Me.PanelArtwork)
        Me.Controls.Add(Me.PanelWelcome)
        Me.Controls.Add(Me.PanelComplete)
        Me.Controls.Add(Me.btn_next)
        Me.Controls.Add(Me.btn_back)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PanelStartUp)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmWizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "iDumpPro - Setup Wizard"
        Me.PaneliTunesFolder.ResumeLayout(False)
        Me.PaneliTunesFolder.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelStartUp.ResumeLayout(False)
        Me.PanelStartUp.PerformLayout()
        Me.PanelArtwork.ResumeLayout(False)
        Me.PanelArtwork.PerformLayout()
        Me.PanelWelcome.ResumeLayout(False)
        Me.PanelComplete.ResumeLayout(False)
        Me.PanelComplete.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelUsageData.ResumeLayout(False)
        Me.PanelUsageData.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PaneliTunesFolder As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents lblXMLlocation As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents chkb_scandevices As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkb_onlineartwork As System.Windows.Forms.CheckBox
    Friend WithEvents chkb_copyartwork As System.Windows.Forms.CheckBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkb_IgnoreIpodsnotFoundError As System.Windows.Forms.CheckBox
    Friend WithEvents PanelStartUp As System.Windows.Forms.Panel
    Friend WithEvents btn_help As System.Windows.Forms.Button
    Friend WithEvents btn_cancel As System.Windows.Forms.Button
    Friend WithEvents PanelArtwork As System.Windows.Forms.Panel
    Friend WithEvents PanelWelcome As System.Windows.Forms.Panel
    Friend WithEvents lbl_warning As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PanelComplete As System.Windows.Forms.Panel
    Friend WithEvents btn_next As System.Windows.Forms.Button
    Friend WithEvents btn_back As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents grpGroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkb_ListenForiPodConnectDisconnect As System.Windows.Forms.CheckBox
    Friend WithEvents lblXMLlocationMissing As System.Windows.Forms.Label
    Friend WithEvents PanelUsageData As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents chkDataUsage As System.Windows.Forms.CheckBox
End Class
