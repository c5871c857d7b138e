' Handles Click on the current-file label, but the handler does nothing.
Partial Public Class FrmCopy
    Inherits System.Windows.Forms.Form

    Private Sub lblCurrentFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCurrentFile.Click
    End Sub
End Class
