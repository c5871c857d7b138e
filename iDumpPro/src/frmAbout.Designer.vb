<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.lblinfo2 = New System.Windows.Forms.Label()
        Me.lblinfo1 = New System.Windows.Forms.Label()
        Me.lblinfo5 = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlPanel1 = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(176, 264)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(135, 29)
        Me.cmdClose.TabIndex = 0
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'lblinfo2
        '
        Me.lblinfo2.BackColor = System.Drawing.Color.Transparent
        Me.lblinfo2.Location = New System.Drawing.Point(2, 154)
        Me.lblinfo2.Name = "lblinfo2"
        Me.lblinfo2.Size = New System.Drawing.Size(482, 18)
        Me.lblinfo2.TabIndex = 13
        Me.lblinfo2.Text = "Version 4.1"
        Me.lblinfo2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblinfo1
        '
        Me.lblinfo1.BackColor = System.Drawing.Color.Transparent
        Me.lblinfo1.Location = New System.Drawing.Point(2, 172)
        Me.lblinfo1.Name = "lblinfo1"
        Me.lblinfo1.Size = New System.Drawing.Size(482, 18)
        Me.lblinfo1.TabIndex = 12
        Me.lblinfo1.Text = "© 2012 GARLAVIK Technologies. All Rights Reserved"
        Me.lblinfo1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblinfo5
        '
        Me.lblinfo5.BackColor = System.Drawing.Color.Transparent
        Me.lblinfo5.Location = New System.Drawing.Point(2, 190)
        Me.lblinfo5.Name = "lblinfo5"
        Me.lblinfo5.Size = New System.Drawing.Size(482, 59)
        Me.lblinfo5.TabIndex = 11
        Me.lblinfo5.Text = resources.GetString("lblinfo5.Text")
        Me.lblinfo5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.White
        Me.lblStatus.Location = New System.Drawing.Point(2, 41)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(482, 27)
        Me.lblStatus.TabIndex = 15
        Me.lblStatus.Text = "UnRegistered"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(-1, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(485, 47)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "About iDump Pro"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlPanel1
        '
        Me.pnlPanel1.BackColor = System.Drawing.Color.Transparent
        Me.pnlPanel1.BackgroundImage = CType(resources.GetObject("pnlPanel1.BackgroundImage"), System.Drawing.Image)
        Me.pnlPanel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pnlPanel1.Location = New System.Drawing.Point(109, 71)
        Me.pnlPanel1.Name = "pnlPanel1"
        Me.pnlPanel1.Size = New System.Drawing.Size(265, 80)
        Me.pnlPanel1.TabIndex = 17
        '
        'frmAbout
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(484, 303)
        Me.Controls.Add(Me.pnlPanel1)
        Me.Controls.Add(Me.lblinfo2)
        Me.Controls.Add(Me.lblinfo1)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblinfo5)
        Me.Controls.Add(Me.cmdClose)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "About"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents lblinfo2 As System.Windows.Forms.Label
    Friend WithEvents lblinfo1 As System.Windows.Forms.Label
    Friend WithEvents lblinfo5 As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlPanel1 As System.Windows.Forms.Panel
End Class
