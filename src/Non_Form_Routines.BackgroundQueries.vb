Partial Public NotInheritable Class Non_Form_Routines

#Region "Background Queries"

    ''' <summary>
    ''' Each public method here differs only in its log message, the WW query it runs and the
    ''' NewMainForm handler that receives the result.
    ''' </summary>
    Public Shared Sub GetServices()
        RunWorker("Obtendo Serviços", AddressOf NewMainForm.WW.GetServices, AddressOf NewMainForm.ServicesWorkerCompleted)
    End Sub

    Public Shared Sub GetProcesses()
        RunWorker("Obtendo Processos", AddressOf NewMainForm.WW.GetProcesses, AddressOf NewMainForm.ProcessesWorkerCompleted)
    End Sub

    Public Shared Sub GetUpdates()
        RunWorker("Obtendo Atualizações", AddressOf NewMainForm.WW.GetUpdates, AddressOf NewMainForm.UpdatesWorkerCompleted)
    End Sub

    Public Shared Sub GetEnvironmentVariables()
        RunWorker("Obtendo Variáveis de Ambiente", AddressOf NewMainForm.WW.GetEnvironmentVars, AddressOf NewMainForm.EnvironmentVarWorkCompleted)
    End Sub

    Public Shared Sub GetCodecs()
        RunWorker("Obtendo Codecs", AddressOf NewMainForm.WW.GetCodecs, AddressOf NewMainForm.CodecWorkerCompleted)
    End Sub

    ''' <summary>
    ''' Runs a WMIWrapper query off the UI thread; the completed handler fills the tab and puts the
    ''' cursor back.
    ''' </summary>
    Private Shared Sub RunWorker(ByVal message As String, ByVal work As ComponentModel.DoWorkEventHandler, ByVal completed As ComponentModel.RunWorkerCompletedEventHandler)
        WriteLog(message & " para " & NewMainForm.ComputerBeingScanned)
        NewMainForm.Cursor = Cursors.WaitCursor
        ' A new worker is made on each call and kept in no field, so several queries can run at
        ' once.
        Dim worker As New ComponentModel.BackgroundWorker
        AddHandler worker.DoWork, work
        ' Both handlers are attached before the worker starts, so completion always has a
        ' listener.
        AddHandler worker.RunWorkerCompleted, completed
        ' This returns at once; DoWork runs on a pool thread, and RunWorkerCompleted is raised
        ' back on the thread that started it when that thread is the UI thread.
        worker.RunWorkerAsync()
    End Sub

#End Region

End Class
