''' <summary>
''' Shows progress for a multi-select operation and talks to the rest of the program through
''' registry settings and shared globals. On load it writes one value to a registry key. A one-shot
''' timer then starts a background worker, which every 100 ms sets the progress bar to Counter over
''' _SelectTotal as a percentage and copies it into the title. A second timer polls another key and
''' sets DoClose once that key converts to True, which makes the worker loop close the form and
''' exit. Closing sets _BooCancelMultiSelect and writes the same value to both keys.
''' </summary>
Public Class FrmMultiSelect

    Private cc As Long = 0
    Public _DoClose As Boolean = False
    Public Property DoClose() As Boolean
        Get
            Return Me._DoClose
        End Get
        Set(ByVal value As Boolean)
            Me._DoClose = value
        End Set
    End Property

    Private Sub FrmMultiSelect_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    Private Sub FrmMultiSelect_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        _BooCancelMultiSelect = True
        SaveSetting(appname:=Global.Protection.StringStore.Lookup(738), section:=Global.Protection.StringStore.Lookup(2060), key:=Global.Protection.StringStore.Lookup(34324), setting:=Global.Protection.StringStore.Lookup(360))
        SaveSetting(appname:=Global.Protection.StringStore.Lookup(738), section:=Global.Protection.StringStore.Lookup(2060), key:=Global.Protection.StringStore.Lookup(34362), setting:=Global.Protection.StringStore.Lookup(360))
    End Sub

    Private Sub FrmMultiSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        lblInfo.Text = Global.Protection.StringStore.Lookup(34388)
        CheckForIllegalCrossThreadCalls = False
        ProgressBar1.Value = 0
        SaveSetting(appname:=Global.Protection.StringStore.Lookup(738), section:=Global.Protection.StringStore.Lookup(2060), key:=Global.Protection.StringStore.Lookup(34324), setting:=Global.Protection.StringStore.Lookup(406))
    End Sub

    Private Sub tmrStartWorker_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStartWorker.Tick
        ' The timer is turned off first so it fires only once; calling RunWorkerAsync again while
        ' the worker is busy would throw.
        tmrStartWorker.Enabled = False
        Me.Refresh()
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim filemusiccount As Long = 0
        Dim Counter As Long = 0

        Do
            Try
                ' Progress comes from loop passes, not finished items: with _SelectTotal 50 and
                ' Counter 25 the bar shows 50. If _SelectTotal is 0, CInt throws and the exception
                ' is swallowed, so Counter stays put that pass.
                ProgressBar1.Value = CInt(CDbl(Counter) / CDbl(_SelectTotal) * 100)
                Me.Text = ProgressBar1.Value & Global.Protection.StringStore.Lookup(34458)
                Counter = Counter + 1
            Catch ex As Exception

            End Try

            ' This is the loop's only exit, so the worker runs until the monitor timer raises
            ' DoClose.
            If DoClose Then
                Close()
                Exit Do
            End If

            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(100)
        Loop

    End Sub

    Private Sub tmrMonitor_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMonitor.Tick
        ' A missing key falls back to False, so the form stays open until the key is written.
        If CBool(GetSetting(appname:=Global.Protection.StringStore.Lookup(738), section:=Global.Protection.StringStore.Lookup(2060), key:=Global.Protection.StringStore.Lookup(34362), [default]:=CStr(False))) Then
            DoClose = True
        End If
    End Sub

End Class
