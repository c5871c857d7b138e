' Handles application framework events: it records each network availability change in a field,
' pauses five seconds on shutdown and then forces exit, and passes any unhandled exception to
' ReportCrash before exiting.
Imports System.Threading
Imports Microsoft.VisualBasic.ApplicationServices

Namespace My

    Partial Friend Class MyApplication

        Private Sub MyApplication_NetworkAvailabilityChanged(ByVal sender As Object, ByVal e As Devices.NetworkAvailableEventArgs) Handles Me.NetworkAvailabilityChanged
            _isNetworkAvailable = e.IsNetworkAvailable
        End Sub

        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shutdown
            Thread.Sleep(5000)
            ' Environment.Exit ends the process even if foreground threads are still running.
            Environment.Exit(0)
        End Sub

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs) Handles Me.UnhandledException

            Dim sLog = ""

            ReportCrash(e.Exception)

            ' Exit code 1 marks a crash, unlike the 0 used on normal shutdown.
            Environment.Exit(1)
        End Sub

    End Class

End Namespace
