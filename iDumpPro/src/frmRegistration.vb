' Registration dialog. On load it shows any stored code and email from ModKeys, and if
' isTrialExpired returns True it swaps the trial labels and relabels the continue button as an
' exit button. Registering needs both fields filled and stores them in ModKeys before calling
' isKeyValid. On success it sets AppIsRegistered and ends the process, so the change applies after
' a restart.
Imports System.ComponentModel
Public Class frmRegistration


    Private Sub butContinue_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butContinue.Click
        ' The caption set at load acts as state. After trial expiry this button ends the whole
        ' process instead of closing only the dialog.
        If butContinue.Text.ToUpper = "EXIT APPLICATION" Then
            End
        Else
            Me.Close()
        End If
    End Sub

    Private Sub frmRegistration_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' A nonblank stored code is shown in red with white text, and the stored email fills the
        ' name box.
        If ModKeys.RegCode.Trim <> "" Then
            txtRegCode.BackColor = Color.Red
            txtRegCode.ForeColor = Color.White
            txtRegCode.Text = ModKeys.RegCode
            txtLicenseName.Text = ModKeys.RegEmail
        End If

        If isTrialExpired() = True Then
            lblTrial.Visible = False
            lblTrialExpired.Visible = True
            butContinue.Text = "EXIT APPLICATION"
        End If
    End Sub

    Private Sub btnPurchase_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPurchase.Click
        frmStart.OpenAddress("http://www.vendor.example")
    End Sub

    Private Sub btnRegister_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRegister.Click
        ' Or evaluates both sides, and either blank field stops registration before anything is
        ' stored.
        If txtLicenseName.Text.Trim = "" Or txtRegCode.Text.Trim = "" Then
            MsgBox("Several fields are empty. Please fill them.", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        ' ModKeys is updated before validation, so even an invalid key replaces the stored code
        ' and email.
        ModKeys.RegEmail = txtLicenseName.Text.Trim

        ModKeys.RegCode = txtRegCode.Text.Trim

        If isKeyValid(txtRegCode.Text.Trim) = False Then
            MsgBox("Your license is invalid!", MsgBoxStyle.OkOnly)
        Else
            MsgBox("Thank you for registering your copy of iDumpPro." & vbCrLf & vbCrLf & _
                   "iDumpPro users at one with iDumpPro. You may use this software to extract iPhone info." & _
          vbCrLf & vbCrLf & "Please restart iDumpPro for changes to take affect.", MsgBoxStyle.OkOnly)
            ' The flag is set just before End terminates the process, so the second message is the
            ' last thing shown.
            ModKeys.AppIsRegistered = True
            MsgBox("Please restart iDumpPro for changes to take affect // saving settings now...", MsgBoxStyle.OkOnly)
            End
            Me.Close()
        End If
    End Sub

    Private Sub txtRegCode_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtRegCode.TextChanged

    End Sub

    Private Sub llbNeedHelp_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles llbNeedHelp.LinkClicked
        ' Opens the help file at the topic id "Registration", with the parent form as owner.
        Help.ShowHelp(Me.ParentForm, "iDumpProlp.chm", HelpNavigator.TopicId, "Registration")
    End Sub

End Class
