Imports System.Threading
Imports Data_Replicator

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Runs the program's forms on one UI thread and answers the modal boxes they open.</summary>
Module Ui
    Public Reply As String
    Public Answered As New List(Of String)
    ''' <summary>Fills a modal form before it is answered.</summary>
    Public Fill As Action(Of Form)

    Function Settings() As Global.Data_Replicator.My.MySettings
        Return Global.Data_Replicator.My.MySettings.Default
    End Function

    ''' <summary>Fresh folders src, t1 and t2 below a new temporary folder, saved as the settings.</summary>
    Function NewFolders() As String
        ' The target check reads the first three characters, so the folders lie below /dr.
        Dim root As String = Path.Combine("/dr", Path.GetRandomFileName())
        For Each d In {"src", "t1", "t2"}
            Directory.CreateDirectory(Path.Combine(root, d))
        Next
        With Settings()
            .SourceDir = Path.Combine(root, "src") : .TargetDir = Path.Combine(root, "t1") : .TargetDir2 = Path.Combine(root, "t2")
            .MinimizeAtStart = False : .FullMirrorStart = False : .RemindMe = False : .ProgressBar = True
            .DeltaRead = 3 : .ErrorHandleDelay = 0
            .Save()
        End With
        Return root
    End Function

    Sub Click(f As Form, text As String)
        Dim b = AllControls(f).OfType(Of Button)().First(Function(x) x.Text.Replace("&", "") = text)
        b.PerformClick()
    End Sub

    Function AllControls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    ' Mono's WinForms posts the background worker's events to the first thread that used it, so
    ' every test runs on one UI thread, as the program does.
    Private ReadOnly Work As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private UiThread As Thread

    ''' <summary>Runs body on the UI thread, with a timer answering modal boxes; rethrows what body throws.</summary>
    Sub RunUi(body As Action)
        If UiThread Is Nothing Then
            UiThread = New Thread(
                Sub()
                    Dim answering As New System.Windows.Forms.Timer With {.Interval = 50, .Enabled = True}
                    AddHandler answering.Tick,
                        Sub()
                            Dim top = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal AndAlso x.Visible)
                            If top Is Nothing Then Return
                            Answered.Add(top.Text)
                            ' Mono does not fire a timer again while its tick runs, so the click,
                            ' which may open the next modal box, comes after the tick.
                            answering.Stop()
                            top.BeginInvoke(Sub()
                                                answering.Start()
                                                If Fill IsNot Nothing Then Fill(top)
                                                Click(top, Reply)
                                            End Sub)
                        End Sub
                    For Each item In Work.GetConsumingEnumerable()
                        item()
                    Next
                End Sub) With {.IsBackground = True}
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.Start()
        End If
        Reply = "OK" : Fill = Nothing : Answered.Clear()
        Dim err As Exception = Nothing
        Dim done As New ManualResetEventSlim()
        Work.Add(Sub()
                     Try
                         body()
                     Catch ex As Exception
                         err = ex
                     End Try
                     done.Set()
                 End Sub)
        done.Wait()
        If err IsNot Nothing Then Throw New Exception(err.ToString())
    End Sub

    Sub WaitFor(condition As Func(Of Boolean), Optional seconds As Double = 20)
        Dim until As Date = Date.Now.AddSeconds(seconds)
        Do Until condition()
            If Date.Now > until Then Throw New TimeoutException("condition not met")
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Pumps messages for a while, for what must not happen.</summary>
    Sub Pump(seconds As Double)
        Dim until As Date = Date.Now.AddSeconds(seconds)
        Do While Date.Now < until
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Form1 as the program creates it, loaded and shown.</summary>
    Function Started() As Form1
        Dim f As Form1 = Global.Data_Replicator.My.MyProject.Forms.Form1
        f.Show()
        Return f
    End Function

    ''' <summary>Closes the window as a user does, confirming the question.</summary>
    Sub Finish(f As Form1)
        f.FileSystemWatcher1.EnableRaisingEvents = False
        Reply = "OK" : Fill = Nothing
        f.Close()
    End Sub
End Module
