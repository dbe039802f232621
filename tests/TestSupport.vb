
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs every test on one WinForms thread against a fresh copy of the stand-in network
''' (stubs/network), with the host-program stand-ins on PATH and the stand-in servers started.
''' Dialogs that the program opens are answered here.
''' </summary>
Public Module TestSupport
    Public Network As String
    Public HostLog As String
    ''' <summary>The history folder for the tests' scans (the main form sets its own when first shown).</summary>
    Public HistoryFolder As String
    ''' <summary>Texts of the message boxes shown so far.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Answers for the next message boxes; Yes when none is queued.</summary>
    Public ReadOnly Answers As New Queue(Of DialogResult)
    ''' <summary>The file name typed into the next save or open dialog.</summary>
    Public NextFileName As String

    Private host As Form
    Private ReadOnly prepareLock As New Object

    Public Sub OnUi(ByVal body As Action)
        Prepare()
        Dim failure As Exception = Nothing
        Dim run As IAsyncResult = host.BeginInvoke(Sub()
                                                       Try
                                                           body()
                                                       Catch ex As Exception
                                                           failure = ex
                                                       End Try
                                                   End Sub)
        ' A body stuck in a dialog nobody answers fails its test instead of hanging the run.
        If Not run.AsyncWaitHandle.WaitOne(TimeSpan.FromMinutes(1)) Then Throw New TimeoutException(String.Join(" / ", Application.OpenForms.Cast(Of Form)().Select(Function(f) f.GetType().Name & " " & f.Text)))
        If failure IsNot Nothing Then Throw New TargetInvocationException(failure.Message, failure)
    End Sub

    ''' <summary>Lets the UI thread run until the condition holds, at most ten seconds.</summary>
    Public Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        Dim deadline As DateTime = DateTime.Now.AddSeconds(10)
        While Not condition() AndAlso DateTime.Now < deadline
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Return condition()
    End Function

    Public Function HostCalls() As String
        Return If(File.Exists(HostLog), File.ReadAllText(HostLog), String.Empty)
    End Function

    Private Sub Prepare()
        SyncLock prepareLock
            If host IsNot Nothing Then Return
            Dim repo As String = AppDomain.CurrentDomain.BaseDirectory
            While Not Directory.Exists(Path.Combine(repo, "stubs", "network"))
                repo = Path.GetDirectoryName(repo.TrimEnd("/"c))
            End While
            Network = Path.Combine(Path.GetTempPath(), "prirator-tests-" & Guid.NewGuid().ToString("N"))
            Run("cp", "-r", Path.Combine(repo, "stubs", "network"), Network)
            ' \\ESTACAO01\c$ is /ESTACAO01/c$ under MONO_IOMAP.
            Run("ln", "-sfn", Path.Combine(Network, "computers", "ESTACAO01"), "/ESTACAO01")
            HostLog = Path.Combine(Network, "hostprograms.log")
            Dim bin As String = Path.Combine(Network, "bin")
            Run(Path.Combine(repo, "stubs", "HostProgram", "install"), bin)
            Environment.SetEnvironmentVariable("PRIRATOR_NETWORK", Network)
            ' The program's start sets its log folder and makes its folder in the user's application
            ' data; tests do not go through it.
            XManager.My.Settings.LogFileFolder = Path.Combine(Network, "log")
            Directory.CreateDirectory(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Prirator Control"))
            HistoryFolder = Directory.CreateDirectory(Path.Combine(Network, "xml")).FullName
            Environment.SetEnvironmentVariable("PRIRATOR_HOSTLOG", HostLog)
            Environment.SetEnvironmentVariable("PATH", bin & ":" & Environment.GetEnvironmentVariable("PATH"))
            Servers.Start()

            Dim started As New ManualResetEvent(False)
            Dim ui As New Thread(Sub()
                                     host = New Form()
                                     Dim handle As IntPtr = host.Handle
                                     Dim answerer As New Windows.Forms.Timer With {.Interval = 100}
                                     AddHandler answerer.Tick, AddressOf AnswerDialogs
                                     answerer.Start()
                                     started.Set()
                                     Application.Run()
                                 End Sub)
            ui.SetApartmentState(ApartmentState.STA)
            ui.IsBackground = True
            ui.Start()
            started.WaitOne()
            ' Mono's test host may not exit while the WinForms thread still has its forms open.
            AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() host.BeginInvoke(New Action(AddressOf Application.Exit)).AsyncWaitHandle.WaitOne(10000)
        End SyncLock
    End Sub

    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not open.Visible Then Continue For
            Select Case open.GetType().Name
                Case "MessageBoxForm"
                    Messages.Add(CStr(open.GetType().GetField("msgbox_text", flags).GetValue(open)))
                    open.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.Yes)
                Case "DialogForm"
                    Dim dialog As Object = open.GetType().GetField("owner", flags).GetValue(open)
                    If TypeOf dialog Is FileDialog AndAlso NextFileName IsNot Nothing Then
                        CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog), ComboBox).Text = NextFileName
                        NextFileName = Nothing
                        CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dialog), Button).PerformClick()
                    End If
            End Select
        Next
    End Sub

    Private Sub Run(ByVal program As String, ParamArray args As String())
        Dim p As Process = Process.Start(program, String.Join(" ", args.Select(Function(a) """" & a & """")))
        p.WaitForExit()
    End Sub
End Module
