<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegistration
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegistration))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnRegister = New System.Windows.Forms.Button()
        Me.btnPurchase = New System.Windows.Forms.Button()
        Me.butContinue = New System.Windows.Forms.Button()
        Me.lblLabel1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTrial = New System.Windows.Forms.Label()
        Me.lblTrialExpired = New System.Windows.Forms.Label()
        Me.llbNeedHelp = New System.Windows.Forms.LinkLabel()
        Me.lblLicenseName = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLicenseName = New System.Windows.Forms.TextBox()
        Me.txtRegCode = New System.Windows.Forms.TextBox()
        Me.grpGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Location = New System.Drawing.Point(-10, -5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(114, 124)
        Me.Panel1.TabIndex = 0
        '
        'btnRegister
        '
        Me.btnRegister.Location = New System.Drawing.Point(12, 330)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.Size = New System.Drawing.Size(133, 34)
        Me.btnRegister.TabIndex = 10
        Me.btnRegister.Text = "Register"
        Me.btnRegister.UseVisualStyleBackColor = True
        '
        'btnPurchase
        '
        Me.btnPurchase.Location = New System.Drawing.Point(155, 330)
        Me.btnPurchase.Name = "btnPurchase"
        Me.btnPurchase.Size = New System.Drawing.Size(133, 34)
        Me.btnPurchase.TabIndex = 11
        Me.btnPurchase.Text = "Purchase"
        Me.btnPurchase.UseVisualStyleBackColor = True
        '
        'butContinue
        '
        Me.butContinue.Location = New System.Drawing.Point(298, 330)
        Me.butContinue.Name = "butContinue"
        Me.butContinue.Size = New System.Drawing.Size(133, 34)
        Me.butContinue.TabIndex = 12
        Me.butContinue.Text = "Continue Trial"
        Me.butContinue.UseVisualStyleBackColor = True
        '
        'lblLabel1
        '
        Me.lblLabel1.Font = New System.Drawing.Font("MS Shell Dlg", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblLabel1.Location = New System.Drawing.Point(120, 9)
        Me.lblLabel1.Name = "lblLabel1"
        Me.lblLabel1.Size = New System.Drawing.Size(322, 19)
        Me.lblLabel1.TabIndex = 1
        Me.lblLabel1.Text = "Registration"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("MS Shell Dlg", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(120, 98)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(311, 59)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "The Free version of iDumpPro contains some limitations, along with unnecessary no" & _
            "tifications. Use the purchase button to buy our full featured application or ent" & _
            "er the registration code you recieved after purchase."
        '
        'lblTrial
        '
        Me.lblTrial.Location = New System.Drawing.Point(120, 41)
        Me.lblTrial.Name = "lblTrial"
        Me.lblTrial.Size = New System.Drawing.Size(311, 43)
        Me.lblTrial.TabIndex = 2
        Me.lblTrial.Text = "Thanks for testing our application. Your trial period will expire in [DAYS REMAIN" & _
            "ING] days."
        '
        'lblTrialExpired
        '
        Me.lblTrialExpired.Font = New System.Drawing.Font("MS Shell Dlg", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrialExpired.ForeColor = System.Drawing.Color.Crimson
        Me.lblTrialExpired.Location = New System.Drawing.Point(120, 41)
        Me.lblTrialExpired.Name = "lblTrialExpired"
        Me.lblTrialExpired.Size = New System.Drawing.Size(311, 43)
        Me.lblTrialExpired.TabIndex = 3
        Me.lblTrialExpired.Text = "Your testing period has expired. Please purchase a license if you like our applic" & _
            "ation."
        Me.lblTrialExpired.Visible = False
        '
        'llbNeedHelp
        '
        Me.llbNeedHelp.AutoSize = True
        Me.llbNeedHelp.BackColor = System.Drawing.SystemColors.Control
        Me.llbNeedHelp.Font = New System.Drawing.Font("MS Shell Dlg", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llbNeedHelp.LinkColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(2, Byte), Integer))
        Me.llbNeedHelp.Location = New System.Drawing.Point(12, 283)
        Me.llbNeedHelp.Name = "llbNeedHelp"
        Me.llbNeedHelp.Size = New System.Drawing.Size(155, 13)
        Me.llbNeedHelp.TabIndex = 8
        Me.llbNeedHelp.TabStop = True
        Me.llbNeedHelp.Text = "Why don't you like me ?"
        '
        'lblLicenseName
        '
        Me.lblLicenseName.AutoSize = True
        Me.lblLicenseName.Location = New System.Drawing.Point(120, 170)
        Me.lblLicenseName.Name = "lblLicenseName"
        Me.lblLicenseName.Size = New System.Drawing.Size(108, 13)
        Me.lblLicenseName.TabIndex = 5
        Me.lblLicenseName.Text = "License Email Address :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(120, 215)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "License Reg code :"
        '
        'txtLicenseName
        '
        Me.txtLicenseName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLicenseName.Location = New System.Drawing.Point(123, 186)
        Me.txtLicenseName.Name = "txtLicenseName"
        Me.txtLicenseName.Size = New System.Drawing.Size(308, 21)
        Me.txtLicenseName.TabIndex = 6
        '
        'txtRegCode
        '
        Me.txtRegCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRegCode.Location = New System.Drawing.Point(123, 231)
        Me.txtRegCode.Name = "txtRegCode"
        Me.txtRegCode.Size = New System.Drawing.Size(308, 21)
        Me.txtRegCode.TabIndex = 8
        '
        'grpGroupBox1
        '
        Me.grpGroupBox1.Location = New System.Drawing.Point(12, 305)
        Me.grpGroupBox1.Name = "grpGroupBox1"
        Me.grpGroupBox1.Size = New System.Drawing.Size(417, 10)
        Me.grpGroupBox1.TabIndex = 9
        Me.grpGroupBox1.TabStop = False
        '
        'frmRegistration
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(445, 372)
        Me.ControlBox = False
        Me.Controls.Add(Me.grpGroupBox1)
        Me.Controls.Add(Me.txtRegCode)
        Me.Controls.Add(Me.txtLicenseName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblLicenseName)
        Me.Controls.Add(Me.llbNeedHelp)
        Me.Controls.Add(Me.lblTrialExpired)
        Me.Controls.Add(Me.lblTrial)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblLabel1)
        Me.Controls.Add(Me.butContinue)
        Me.Controls.Add(Me.btnPurchase)
        Me.Controls.Add(Me.btnRegister)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("MS Shell Dlg", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRegistration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "iDumpPro - Registration | Trial"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnRegister As System.Windows.Forms.Button
    Friend WithEvents btnPurchase As System.Windows.Forms.Button
    Friend WithEvents butContinue As System.Windows.Forms.Button
    Friend WithEvents lblLabel1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTrial As System.Windows.Forms.Label
    Friend WithEvents lblTrialExpired As System.Windows.Forms.Label
    Friend WithEvents llbNeedHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents lblLicenseName As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLicenseName As System.Windows.Forms.TextBox
    Friend WithEvents txtRegCode As System.Windows.Forms.TextBox
    Friend WithEvents grpGroupBox1 As System.Windows.Forms.GroupBox
End Class
