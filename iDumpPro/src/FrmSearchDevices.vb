''' <summary>
''' Shows a waiting form whose timer steps a looping progress bar and closes the form once the
''' "CloseSplash" preference reads "True", so other code can dismiss it just by writing that
''' setting.
''' </summary>
Public Class FrmSearchDevices
    Private nProgress As Long = 0

    Public Property DoClose As Boolean = False

    Private Sub tmrTimer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTimer1.Tick
        If GetSetting("iFUNBOX", "Preferences", "CloseSplash", "") = "True" Then
            Me.Close()
            Exit Sub
        End If
        Me.ProgressBar1.Value = CInt(nProgress)
        nProgress = nProgress + 1
        If nProgress > 100 Then nProgress = 0

        Application.DoEvents()

        Me.Refresh()
    End Sub

    Private Sub FrmSearchDevices_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Show()
    End Sub
End Class
