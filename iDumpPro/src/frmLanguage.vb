''' <summary>
''' Lets the user pick an interface language. Each language button puts a two-letter code in
''' _Action, saves it with SaveSetting under section Start, key Instance, and then closes the form.
''' A caller can read _Action once the form closes, or read the saved setting on a later start.
''' </summary>
Public Class frmLanguage

    ''' <summary>
    ''' Sets DialogResult before Close so that a caller showing the form modally receives OK.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmdEng_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEng.Click
        _Action = "en"
        ' SaveSetting writes to the Visual Basic per-user registry area, and every button uses the
        ' same key, so only the last choice is kept.
        SaveSetting("iDumpPro", "Start", "Instance", _Action)
        Me.Close()
    End Sub

    Private Sub cmdGerman_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGerman.Click
        _Action = "de"
        SaveSetting("iDumpPro", "Start", "Instance", _Action)
        Me.Close()
    End Sub

    Private Sub cmdSpanish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanish.Click
        _Action = "es"
        SaveSetting("iDumpPro", "Start", "Instance", _Action)
        Me.Close()

    End Sub

    Private Sub cmdFrench_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFrench.Click
        _Action = "fr"
        SaveSetting("iDumpPro", "Start", "Instance", _Action)
        Me.Close()
    End Sub

    Private Sub cmdRussian_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRussian.Click
        _Action = "ru"
        SaveSetting("iDumpPro", "Start", "Instance", _Action)
        Me.Close()
    End Sub

    Private Sub cmdChinese_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChinese.Click
        ' Follows the same steps as the other buttons, and only the stored code differs.
        _Action = "zh"
        SaveSetting("iDumpPro", "Start", "Instance", _Action)
        Me.Close()
    End Sub

    Private Sub cmdJapanese_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdJapanese.Click
        _Action = "ja"
        SaveSetting("iDumpPro", "Start", "Instance", _Action)
        Me.Close()
    End Sub
End Class
