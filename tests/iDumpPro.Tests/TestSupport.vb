Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: one window thread on which the program runs as a user starts it, and the
''' iPods, audio files and folders the tests make.
''' </summary>
Module TestSupport
    Public ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "idp-tests-" & Process.GetCurrentProcess.Id)
    Private mUi As Control

    ''' <summary>
    ''' Runs the action on the program's window thread and rethrows what it throws.
    ''' </summary>
    Sub OnUi(ByVal action As Action)
        If mUi Is Nothing Then
            ' The program's resources name their reader's assembly by version 4.0.0.0; the
            ' program's own config redirects it, the test runner's does not.
            AddHandler AppDomain.CurrentDomain.AssemblyResolve, Function(s, e) If(New Reflection.AssemblyName(e.Name).Name = "System.Resources.Extensions", GetType(System.Resources.Extensions.DeserializingResourceReader).Assembly, Nothing)
            Dim ready As New ManualResetEvent(False)
            Dim t As New Thread(Sub()
                                    mUi = New Control
                                    mUi.CreateControl()
                                    ready.Set()
                                    Application.Run()
                                End Sub)
            t.SetApartmentState(ApartmentState.STA)
            t.IsBackground = True
            t.Start()
            ready.WaitOne()
        End If
        Dim err As Exception = Nothing
        mUi.Invoke(Sub()
                       Try
                           action()
                       Catch ex As Exception
                           err = ex
                       End Try
                   End Sub)
        If err IsNot Nothing Then ExceptionDispatchInfo.Capture(err).Throw()
    End Sub

    ''' <summary>
    ''' Lets the window thread work until the condition holds.
    ''' </summary>
    Sub WaitFor(ByVal cond As Func(Of Boolean), Optional ByVal seconds As Integer = 60)
        Dim limit As Date = Now.AddSeconds(seconds)
        Do Until cond()
            If Now > limit Then Throw New TimeoutException("condition not met in " & seconds & " s")
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' While the action runs, each dialog of type T that opens gets the answer.
    ''' </summary>
    Sub Answering(Of T As Form)(ByVal answer As Action(Of T), ByVal action As Action)
        Dim tm As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler tm.Tick, Sub()
                                For Each f As T In Application.OpenForms.OfType(Of T).ToList
                                    If f.Visible Then answer(f)
                                Next
                            End Sub
        tm.Start()
        Try
            action()
        Finally
            tm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' While the action runs, each copy window whose copy has ended is closed by one click on its
    ''' button, as a user closes it. Returns the caption of a button whose click left the window
    ''' open (the window is then closed from code), or Nothing.
    ''' </summary>
    Function ClosingFinishedCopiesByClick(ByVal action As Action) As String
        Dim sStuck As String = Nothing
        Answering(Of FrmCopy)(Sub(c)
                                  If _bInCopyFunction OrElse Not c.lblCurrentFile.Text.StartsWith("Export finished") Then Exit Sub
                                  c.cmdCancel.PerformClick()
                                  If c.Visible Then sStuck = c.cmdCancel.Text : c.Close()
                              End Sub, action)
        Return sStuck
    End Function

    ''' <summary>
    ''' While the action runs, a copy into iTunes whose file copy has ended is closed by a click
    ''' on its Close button. Returns what its error list held.
    ''' </summary>
    Function ClosingFinishediTunesCopiesByClick(ByVal action As Action) As List(Of String)
        Dim errors As New List(Of String)
        Answering(Of frmCopyToiTunes)(Sub(c)
                                          If _bInCopyFunction OrElse c.cmdCancel.Text <> "Close" Then Exit Sub
                                          errors.AddRange(c.lstErrors.Items.Cast(Of Object).Select(Function(o) o.ToString))
                                          c.cmdCancel.PerformClick()
                                      End Sub, action)
        Return errors
    End Function

    ''' <summary>
    ''' The main window, started as the program starts it: the registration dialog comes first
    ''' and the user continues the trial.
    ''' </summary>
    Function StartProgram() As frmStart
        Dim f As frmStart = iDumpPro.My.MyProject.Forms.frmStart
        If Not f.Visible Then
            SaveSetting("iDumpPro", "Start", "Instance", "en")
            SaveSetting("iDumpPro", "Settings", "IPODCheckSetting", True)
            Answering(Of frmRegistration)(Sub(r) r.butContinue.PerformClick(), Sub()
                                                                                  f.Show()
                                                                                  WaitFor(Function() f.tmrUpdateSelected.Enabled AndAlso Not f.BGfindDevices.IsBusy)
                                                                              End Sub)
        End If
        Return f
    End Function

    ''' <summary>
    ''' Raises a control's Click as a user's click does, also for a control the layout hides.
    ''' </summary>
    Sub InvokeClick(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' A short audio file made with ffmpeg, carrying the tags given as name=value pairs.
    ''' </summary>
    Function MakeAudio(ByVal sFile As String, ParamArray tags() As String) As String
        Directory.CreateDirectory(Path.GetDirectoryName(sFile))
        Dim args As String = "-y -loglevel error -f lavfi -i sine=d=1 " & String.Join(" ", tags.Select(Function(t) "-metadata """ & t & """")) & " """ & sFile & """"
        Using p As Process = Process.Start(New ProcessStartInfo("ffmpeg", args) With {.UseShellExecute = False})
            p.WaitForExit()
        End Using
        Return sFile
    End Function

    ''' <summary>
    ''' A blank iPod made in a folder by libgpod, holding the given audio files.
    ''' </summary>
    Function MakeiPod(ByVal sFolder As String, ByVal sName As String, ParamArray files() As String) As String
        Directory.CreateDirectory(sFolder)
        GPod.ITDB.InitIpod(sFolder, "MA450", sName)
        Dim pod As New PodLib.IPod(sFolder)
        For Each sFile As String In files
            Using tf As TagLib.File = TagLib.File.Create(sFile)
                pod.Tracks.Add(New PodLib.NewTrack With {.FilePath = sFile, .Title = tf.Tag.Title, .Artist = tf.Tag.FirstPerformer, .Album = tf.Tag.Album, .TrackNumber = CInt(tf.Tag.Track)})
            End Using
        Next
        pod.SaveChanges()
        Return sFolder
    End Function
End Module
