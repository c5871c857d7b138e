<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCopyError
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCopyError))
        Me.lblCopying = New System.Windows.Forms.Label()
        Me.XPNoAll = New System.Windows.Forms.Button()
        Me.tmrStart = New System.Windows.Forms.Timer(Me.components)
        Me.txtRename = New System.Windows.Forms.TextBox()
        Me.XPYes = New System.Windows.Forms.Button()
        Me.XPYesAll = New System.Windows.Forms.Button()
        Me.XPNo = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCopying
        '
        Me.lblCopying.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopying.Location = New System.Drawing.Point(84, 12)
        Me.lblCopying.Name = "lblCopying"
        Me.lblCopying.Size = New System.Drawing.Size(428, 47)
        Me.lblCopying.TabIndex = 0
        Me.lblCopying.Text = "If you wish to rename the file and copy it to the iPod without adding it to the t" & _
    "arget Playlist, edit the filename below. Otherwise you can skip the file or skip" & _
    " all files."
        '
        'XPNoAll
        '
        Me.XPNoAll.Location = New System.Drawing.Point(385, 122)
        Me.XPNoAll.Name = "XPNoAll"
        Me.XPNoAll.Size = New System.Drawing.Size(120, 29)
        Me.XPNoAll.TabIndex = 3
        Me.XPNoAll.Text = "Skip &All"
        Me.XPNoAll.UseVisualStyleBackColor = True
        '
        'tmrStart
        '
        Me.tmrStart.Enabled = True
        Me.tmrStart.Interval = 1000
        '
        'txtRename
        '
        Me.txtRename.Location = New System.Drawing.Point(9, 76)
        Me.txtRename.Name = "txtRename"
        Me.txtRename.Size = New System.Drawing.Size(496, 21)
        Me.txtRename.TabIndex = 5
        '
        'XPYes
        '
        Me.XPYes.Location = New System.Drawing.Point(9, 122)
        Me.XPYes.Name = "XPYes"
        Me.XPYes.Size = New System.Drawing.Size(120, 29)
        Me.XPYes.TabIndex = 6
        Me.XPYes.Text = "&Rename && Copy"
        Me.XPYes.UseVisualStyleBackColor = True
        '
        'XPYesAll
        '
        Me.XPYesAll.Location = New System.Drawing.Point(135, 122)
        Me.XPYesAll.Name = "XPYesAll"
        Me.XPYesAll.Size = New System.Drawing.Size(120, 29)
        Me.XPYesAll.TabIndex = 7
        Me.XPYesAll.Text = "Rena&me && Copy All"
        Me.XPYesAll.UseVisualStyleBackColor = True
        '
        'XPNo
        '
        Me.XPNo.Location = New System.Drawing.Point(261, 122)
        Me.XPNo.Name = "XPNo"
        Me.XPNo.Size = New System.Drawing.Size(120, 29)
        Me.XPNo.TabIndex = 8
        Me.XPNo.Text = "&Skip"
        Me.XPNo.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.error_blue
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'FrmCopyError
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(514, 161)
        Me.ControlBox = False
        Me.Controls.Add(Me.XPNo)
        Me.Controls.Add(Me.XPYesAll)
        Me.Controls.Add(Me.XPYes)
        Me.Controls.Add(Me.txtRename)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.XPNoAll)
        Me.Controls.Add(Me.lblCopying)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(520, 191)
        Me.MinimumSize = New System.Drawing.Size(520, 191)
        Me.Name = "FrmCopyError"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Add to iPod"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCopying As System.Windows.Forms.Label
    Friend WithEvents XPNoAll As System.Windows.Forms.Button
    Friend WithEvents tmrStart As System.Windows.Forms.Timer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtRename As System.Windows.Forms.TextBox
    Friend WithEvents XPYes As System.Windows.Forms.Button
    Friend WithEvents XPYesAll As System.Windows.Forms.Button
    Friend WithEvents XPNo As System.Windows.Forms.Button
End Class
