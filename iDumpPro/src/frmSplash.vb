' Startup splash screen that shows a status line and a looping progress bar while the application
' loads. Other code talks to it only through stored preferences: writing "CurrentStep" changes the
' status label on each timer tick, and writing "True" to "CloseSplash" closes the form. Load
' records the start time and starts the timer. OnLoadComplete clears the close flag, then waits
' until CanClose allows closing or the form is disposed.
Option Strict On

Public Class frmSplash
    Private _loadStartTime As DateTime

    Private nProgress As Long = 0

    Public Property DoClose As Boolean = False

    Public Sub OnLoadComplete()
        ' The stored setting persists between runs, so clearing it first stops a leftover "True"
        ' from ending the wait early.
        SaveSetting("iFUNBOX", "Preferences", "CloseSplash", "")

        ' Polls every 20 ms, pumping messages so the form keeps painting while it waits; the wait
        ' also ends once the timer has closed the form.
        Do While Not CanClose() AndAlso Not Me.IsDisposed
            Threading.Thread.Sleep(20)
            Me.ProgressBar1.Value = CInt(nProgress)
            nProgress = nProgress + 1
            If nProgress > 100 Then nProgress = 0

            Application.DoEvents()

            Me.Refresh()

            Application.DoEvents()
        Loop

        Me.Close()
    End Sub

    Public Function CanClose() As Boolean
        Dim MinimumDisplayTimeInSeconds As Integer = 30

        Dim elapsedTime As TimeSpan = New TimeSpan(DateTime.Now.Ticks() - _loadStartTime.Ticks())

        ' Closing needs both conditions: before 30 seconds this returns False even if the flag is
        ' set, and afterwards it returns the function's default False unless the flag reads
        ' "True".
        If (elapsedTime.TotalSeconds < MinimumDisplayTimeInSeconds) Then
            Return False
        End If

        If GetSetting("iFUNBOX", "Preferences", "CloseSplash", "") = "True" Then
            Return True
        End If

    End Function

    Private Sub frmSplash_Activated(sender As Object, e As EventArgs) Handles Me.Activated

    End Sub

    Private Sub frmSplash_Load(sender As Object, e As EventArgs) Handles Me.Load

        SaveSetting("iFUNBOX", "Preferences", "CurrentStep", "Extending Functionality...")
        lblStatus.Text = GetSetting("iFUNBOX", "Preferences", "CurrentStep", "Extending Functionality...")


        lblinfo1.Text = "2013-" & DateTime.Now.Year & ",PRODUCED BY TORRIRIX"
        lblinfo2.Text = "VERSION:" & Application.ProductVersion
        ' CanClose measures its minimum display time from this moment.
        _loadStartTime = DateTime.Now
        Timer1.Enabled = True
        Me.TopMost = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If GetSetting("iFUNBOX", "Preferences", "CloseSplash", "") = "True" Then
            Me.Close()
            Exit Sub
        End If
        ' The value is set before the increment, so it runs from 0 to 100; after 100 is shown, the
        ' counter becomes 101 and resets to 0.
        Me.ProgressBar1.Value = CInt(nProgress)
        nProgress = nProgress + 1
        If nProgress > 100 Then nProgress = 0
        lblStatus.Text = GetSetting("iFUNBOX", "Preferences", "CurrentStep", "Extending Functionality...")
        Application.DoEvents()

        Me.Refresh()

    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs)

    End Sub
End Class
