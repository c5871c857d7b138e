<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLanguage
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLanguage))
        Me.cmdSpanish = New System.Windows.Forms.Button()
        Me.cmdGerman = New System.Windows.Forms.Button()
        Me.cmdEng = New System.Windows.Forms.Button()
        Me.cmdFrench = New System.Windows.Forms.Button()
        Me.cmdRussian = New System.Windows.Forms.Button()
        Me.cmdChinese = New System.Windows.Forms.Button()
        Me.cmdJapanese = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cmdSpanish
        '
        Me.cmdSpanish.Font = New System.Drawing.Font("SS.SS Master", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSpanish.Image = My.Resources.Resources.Flag_spain
        Me.cmdSpanish.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSpanish.Location = New System.Drawing.Point(14, 82)
        Me.cmdSpanish.Name = "cmdSpanish"
        Me.cmdSpanish.Size = New System.Drawing.Size(157, 29)
        Me.cmdSpanish.TabIndex = 2
        Me.cmdSpanish.Text = "ññ Español"
        Me.cmdSpanish.UseVisualStyleBackColor = True
        '
        'cmdGerman
        '
        Me.cmdGerman.Font = New System.Drawing.Font("SS.SS Master", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGerman.Image = My.Resources.Resources.flag_de
        Me.cmdGerman.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGerman.Location = New System.Drawing.Point(14, 47)
        Me.cmdGerman.Name = "cmdGerman"
        Me.cmdGerman.Size = New System.Drawing.Size(157, 29)
        Me.cmdGerman.TabIndex = 1
        Me.cmdGerman.Text = "Deutsch"
        Me.cmdGerman.UseVisualStyleBackColor = True
        '
        'cmdEng
        '
        Me.cmdEng.Font = New System.Drawing.Font("SS.SS Master", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEng.Image = My.Resources.Resources.flag__gb
        Me.cmdEng.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdEng.Location = New System.Drawing.Point(14, 12)
        Me.cmdEng.Name = "cmdEng"
        Me.cmdEng.Size = New System.Drawing.Size(157, 29)
        Me.cmdEng.TabIndex = 0
        Me.cmdEng.Text = " English"
        Me.cmdEng.UseVisualStyleBackColor = True
        '
        'cmdFrench
        '
        Me.cmdFrench.Font = New System.Drawing.Font("SS.SS Master", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFrench.Image = My.Resources.Resources.flag__fre
        Me.cmdFrench.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdFrench.Location = New System.Drawing.Point(14, 117)
        Me.cmdFrench.Name = "cmdFrench"
        Me.cmdFrench.Size = New System.Drawing.Size(157, 29)
        Me.cmdFrench.TabIndex = 3
        Me.cmdFrench.Text = "idem Francais"
        Me.cmdFrench.UseVisualStyleBackColor = True
        '
        'cmdRussian
        '
        Me.cmdRussian.Font = New System.Drawing.Font("SS.SS Master", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRussian.Image = CType(resources.GetObject("cmdRussian.Image"), System.Drawing.Image)
        Me.cmdRussian.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdRussian.Location = New System.Drawing.Point(12, 152)
        Me.cmdRussian.Name = "cmdRussian"
        Me.cmdRussian.Size = New System.Drawing.Size(157, 29)
        Me.cmdRussian.TabIndex = 4
        Me.cmdRussian.Text = "Русский"
        Me.cmdRussian.UseVisualStyleBackColor = True
        '
        'cmdChinese
        '
        Me.cmdChinese.Font = New System.Drawing.Font("SS.SS Master", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChinese.Image = CType(resources.GetObject("cmdChinese.Image"), System.Drawing.Image)
        Me.cmdChinese.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdChinese.Location = New System.Drawing.Point(12, 187)
        Me.cmdChinese.Name = "cmdChinese"
        Me.cmdChinese.Size = New System.Drawing.Size(157, 29)
        Me.cmdChinese.TabIndex = 5
        Me.cmdChinese.Text = "简体中文"
        Me.cmdChinese.UseVisualStyleBackColor = True
        '
        'cmdJapanese
        '
        Me.cmdJapanese.Font = New System.Drawing.Font("SS.SS Master", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdJapanese.Image = CType(resources.GetObject("cmdJapanese.Image"), System.Drawing.Image)
        Me.cmdJapanese.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdJapanese.Location = New System.Drawing.Point(14, 222)
        Me.cmdJapanese.Name = "cmdJapanese"
        Me.cmdJapanese.Size = New System.Drawing.Size(157, 29)
        Me.cmdJapanese.TabIndex = 6
        Me.cmdJapanese.Text = "日本語"
        Me.cmdJapanese.UseVisualStyleBackColor = True
        '
        'frmLanguage
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(188, 264)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdJapanese)
        Me.Controls.Add(Me.cmdChinese)
        Me.Controls.Add(Me.cmdRussian)
        Me.Controls.Add(Me.cmdFrench)
        Me.Controls.Add(Me.cmdSpanish)
        Me.Controls.Add(Me.cmdGerman)
        Me.Controls.Add(Me.cmdEng)
        Me.Font = New System.Drawing.Font("SS.SS Master", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLanguage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Language"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdEng As System.Windows.Forms.Button
    Friend WithEvents cmdGerman As System.Windows.Forms.Button
    Friend WithEvents cmdSpanish As System.Windows.Forms.Button
    Friend WithEvents cmdFrench As System.Windows.Forms.Button
    Friend WithEvents cmdRussian As System.Windows.Forms.Button
    Friend WithEvents cmdChinese As System.Windows.Forms.Button
    Friend WithEvents cmdJapanese As System.Windows.Forms.Button

End Class
