''' <summary>
''' Lets the user pick retry or cancel. Each button sets the shared _iPodRetry flag, True or False,
''' and then closes the form.
''' </summary>
Public Class frmNoiPod
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
On Error GoTo ErrorTrap

100:
        _iPodRetry = False
102:
        Me.Close()


        Exit Sub
ErrorTrap:
        ' Erl gives the numbered label, 100 or 102, where the error was raised. Resume Next then
        ' goes on, so Close still runs even if setting the flag fails.
        DebugLog(Err.Description & Global.Protection.StringStore.Lookup(35586) & Erl())
        Resume Next

    End Sub

    Private Sub cmdRetry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRetry.Click
On Error GoTo ErrorTrap

100:
        _iPodRetry = True
102:
        Me.Close()


        Exit Sub
ErrorTrap:
        DebugLog(Err.Description & Global.Protection.StringStore.Lookup(35678) & Erl())
        Resume Next

    End Sub

    Private Sub frmNoiPod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
