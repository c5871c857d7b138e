''' <summary>
''' Dialog that resets the outside flag booDoNotShowAgain to False when it loads and, on close,
''' stores the checkbox state back into it.
''' </summary>
Public Class MyMsgBox

    Private Sub MyMsgBox_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        booDoNotShowAgain   =   False
        chkDoNot.Checked   =   booDoNotShowAgain

    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click

        ' The flag is only updated here, so closing any other way leaves it False.
        booDoNotShowAgain   =   chkDoNot.Checked
        Close()

    End Sub

    Private Sub chkDoNot_CheckedChanged(sender As Object, e As EventArgs) Handles chkDoNot.CheckedChanged

    End Sub

End Class
