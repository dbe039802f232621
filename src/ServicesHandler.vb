Imports System.ServiceProcess
Imports System.Management

Public Class ServicesHandler
    Implements IDisposable

    ''' <summary>
    ''' A Stopped service is started. Any other status, including paused or pending ones, takes the
    ''' stop path.
    ''' </summary>
    Public Shared Sub ServiceControl(ByVal target As String, ByVal servicename As String)
        ' This subroutine handles the starting and stopping of services on remote computers
        ' The servicename variable should be the System Name of the service (Not the Display Name) 
        Dim ScmObj As New ServiceController()
        With ScmObj
            .MachineName = target
            .ServiceName = servicename
        End With
        ' status possibilities... running stopped paused start pending stop pending paused pending continue pending
        ' Note:  Some services cannot be stopped
        If ScmObj.Status = ServiceControllerStatus.Stopped Then
            NewMainForm.UpdateStatusStripLabel("Iniciando " & servicename & ".  Por favor, espere...")
            NewMainForm.Cursor = Cursors.WaitCursor

            ' try to start the service.
            Try
                ScmObj.Start()
                ' WaitForStatus returns when the service reaches Running, or throws when it has
                ' not after 30 seconds (a service that stops again at once never does).
                ScmObj.WaitForStatus(ServiceControllerStatus.Running, TimeSpan.FromSeconds(30))
                WriteLog(servicename & " foi iniciado em " & target)
            Catch ThisException As Exception
                ' Errors from Start or WaitForStatus are shown and not rethrown, so the label and
                ' cursor are still reset below.
                ShowError("Incapaz de iniciar " & servicename)
            End Try
        Else
            ' try to stop the service 
            NewMainForm.UpdateStatusStripLabel("Parando " & servicename & ".  Por favor, espere...")
            NewMainForm.Cursor = Cursors.WaitCursor

            Try
                ScmObj.Stop()
                ScmObj.WaitForStatus(ServiceControllerStatus.Stopped, TimeSpan.FromSeconds(30))
                WriteLog(servicename & " foi parado em " & target)
            Catch ThisException As Exception
                ShowError("Incapaz de parar " & servicename)
            End Try
        End If

        NewMainForm.UpdateStatusStripLabel("Pronto ")
        NewMainForm.Cursor = Cursors.Default
    End Sub

    Public Shared Sub Change_Service_StartMode(ByVal starttype As String, ByVal target As String, ByVal servicename As String)
        'target would be the computer name which provided service
        Dim objwmiservice As ManagementObject = New ManagementObject("\\" & target & "\root\CIMV2:Win32_Service.Name=""" & servicename & """")
        ' With no Catch, a WMI error leaves this method after disposal, and the status label and
        ' cursor are not reset.
        Try
            Dim objInParams As ManagementBaseObject = objwmiservice.GetMethodParameters("ChangeStartMode")

            ' starttype is passed unchanged as the StartMode argument of the WMI ChangeStartMode
            ' method.
            objInParams("StartMode") = starttype

            Dim objOutParams As ManagementBaseObject = objwmiservice.InvokeMethod("ChangeStartMode", objInParams, Nothing)
            ' A non-zero ReturnValue is the service's refusal, such as 2 for access denied.
            If CUInt(objOutParams("ReturnValue")) <> 0 Then ShowError("Incapaz de alterar o modo inicial de " & servicename)
        Finally
            If Not (objwmiservice Is Nothing) Then
                objwmiservice.Dispose()
            End If
        End Try

        NewMainForm.UpdateStatusStripLabel("Pronto ")
        NewMainForm.Cursor = Cursors.Default
    End Sub

    Public Shared Sub DeleteService(ByVal target As String, ByVal servicename As String)
        'To delete a service on the desired computer.
        Dim objwmiservice As ManagementObject = New ManagementObject("\\" & target & "\root\CIMV2:Win32_Service.Name=""" & servicename & """")
        ' A WMI error here also skips the status label and cursor reset below.
        Try
            objwmiservice.InvokeMethod("Delete", Nothing, Nothing)
        Finally
            If Not (objwmiservice Is Nothing) Then objwmiservice.Dispose()
        End Try

        NewMainForm.UpdateStatusStripLabel("Pronto ")
        NewMainForm.Cursor = Cursors.Default
    End Sub

#Region " IDisposable Support "
    Private disposedValue As Boolean ' To detect redundant calls

    ''' <summary>
    ''' All work is in Shared methods and no instance resources are held, so this only records that
    ''' Dispose ran.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
