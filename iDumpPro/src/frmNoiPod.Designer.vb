<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNoiPod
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNoiPod))
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdRetry = New System.Windows.Forms.Button()
        Me.lblInfo1 = New System.Windows.Forms.Label()
        Me.lblInfo2 = New System.Windows.Forms.Label()
        Me.grpGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(449, 244)
        Me.cmdCancel.Name = Global.Protection.StringStore.Lookup(2230)
        Me.cmdCancel.Size = New System.Drawing.Size(73, 26)
        Me.cmdCancel.TabIndex = 0
        Me.cmdCancel.Text = Global.Protection.StringStore.Lookup(2252)
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdRetry
        '
        Me.cmdRetry.Font = New System.Drawing.Font(Global.Protection.StringStore.Lookup(1238), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRetry.Location = New System.Drawing.Point(370, 244)
        Me.cmdRetry.Name = Global.Protection.StringStore.Lookup(34464)
        Me.cmdRetry.Size = New System.Drawing.Size(73, 26)
        Me.cmdRetry.TabIndex = 0
        Me.cmdRetry.Text = Global.Protection.StringStore.Lookup(34484)
        Me.cmdRetry.UseVisualStyleBackColor = True
        '
        'lblInfo1
        '
        Me.lblInfo1.Location = New System.Drawing.Point(9, 17)
        Me.lblInfo1.Name = Global.Protection.StringStore.Lookup(34498)
        Me.lblInfo1.Size = New System.Drawing.Size(374, 16)
        Me.lblInfo1.TabIndex = 2
        Me.lblInfo1.Text = Global.Protection.StringStore.Lookup(34518)
        '
        'lblInfo2
        '
        Me.lblInfo2.Location = New System.Drawing.Point(9, 48)
        Me.lblInfo2.Name = Global.Protection.StringStore.Lookup(34636)
        Me.lblInfo2.Size = New System.Drawing.Size(512, 42)
        Me.lblInfo2.TabIndex = 3
        Me.lblInfo2.Text = Global.Protection.StringStore.Lookup(34656)
        '
        'grpGroupBox1
        '
        Me.grpGroupBox1.Location = New System.Drawing.Point(12, 219)
        Me.grpGroupBox1.Name = Global.Protection.StringStore.Lookup(35004)
        Me.grpGroupBox1.Size = New System.Drawing.Size(509, 10)
        Me.grpGroupBox1.TabIndex = 10
        Me.grpGroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(9, 87)
        Me.Label1.Name = Global.Protection.StringStore.Lookup(1318)
        Me.Label1.Size = New System.Drawing.Size(512, 23)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = Global.Protection.StringStore.Lookup(35032)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 119)
        Me.Label2.Name = Global.Protection.StringStore.Lookup(25484)
        Me.Label2.Size = New System.Drawing.Size(512, 42)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = resources.GetString(Global.Protection.StringStore.Lookup(35178))
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(9, 174)
        Me.Label3.Name = Global.Protection.StringStore.Lookup(35204)
        Me.Label3.Size = New System.Drawing.Size(512, 42)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = Global.Protection.StringStore.Lookup(35220)
        '
        'frmNoiPod
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(534, 282)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grpGroupBox1)
        Me.Controls.Add(Me.lblInfo2)
        Me.Controls.Add(Me.lblInfo1)
        Me.Controls.Add(Me.cmdRetry)
        Me.Controls.Add(Me.cmdCancel)
        Me.Font = New System.Drawing.Font(Global.Protection.StringStore.Lookup(1238), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject(Global.Protection.StringStore.Lookup(636)), System.Drawing.Icon)
        Me.Name = Global.Protection.StringStore.Lookup(35518)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = Global.Protection.StringStore.Lookup(35540)
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdRetry As System.Windows.Forms.Button
    Friend WithEvents lblInfo1 As System.Windows.Forms.Label
    Friend WithEvents lblInfo2 As System.Windows.Forms.Label
    Friend WithEvents grpGroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
