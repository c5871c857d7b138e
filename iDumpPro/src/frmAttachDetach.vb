''' <summary>
''' Picks the message at load from the shared _gNotifyUserStatus: the re-attached text only when it
''' equals exactly "ATTACHED", the detached text for any other value; close just closes.
''' </summary>
Public Class frmAttachDetach
    Private Sub frmAttachDetach_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If _gNotifyUserStatus = "ATTACHED" Then
            lblInfo.Text = "The device has been re-attached back to your Computer."
        Else
            lblInfo.Text = "The Device has been detached from your Computer."
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
