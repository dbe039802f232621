' Stand-in for System.ServiceProcess.ServiceController: the services (Win32_Service) of a stand-in computer.
Imports System.Collections.Generic
Imports System.Linq
Imports System.Threading
Imports StandIn

Namespace System.ServiceProcess
    Public Enum ServiceControllerStatus
        Stopped = 1
        StartPending = 2
        StopPending = 3
        Running = 4
        ContinuePending = 5
        PausePending = 6
        Paused = 7
    End Enum

    Public Class ServiceController
        Private Shared ReadOnly States As String() = {"", "Stopped", "Start Pending", "Stop Pending", "Running", "Continue Pending", "Pause Pending", "Paused"}
        Public Property MachineName As String = "."
        Public Property ServiceName As String

        Public Sub New()
        End Sub

        Public Sub New(name As String, Optional machineName As String = ".")
            ServiceName = name
            Me.MachineName = machineName
        End Sub

        Public ReadOnly Property Status As ServiceControllerStatus
            Get
                Dim c As Computer = Nothing
                ' The status is read afresh on every get, whereas the library caches it until
                ' Refresh is called.
                Return CType(Array.IndexOf(States, CStr(Computer.Value(Service(c), "State"))), ServiceControllerStatus)
            End Get
        End Property

        Private Function Service(ByRef c As Computer) As Dictionary(Of String, Object)
            c = Computer.Open(MachineName)
            If c Is Nothing Then Throw New InvalidOperationException(String.Format("Cannot open Service Control Manager on computer '{0}'. This operation might require other privileges.", MachineName))
            Dim s = c.Instances("root\cimv2", "Win32_Service").FirstOrDefault(Function(o) Computer.Ci.Equals(CStr(Computer.Value(o, "Name")), ServiceName) OrElse Computer.Ci.Equals(CStr(Computer.Value(o, "DisplayName")), ServiceName))
            If s Is Nothing Then Throw New InvalidOperationException(String.Format("Service {0} was not found on computer '{1}'.", ServiceName, MachineName))
            Return s
        End Function

        Public Sub Start()
            Change("Running", "Cannot start service {0} on computer '{1}'.", Function(s) CStr(Computer.Value(s, "State")) = "Stopped" AndAlso CStr(Computer.Value(s, "StartMode")) <> "Disabled")
        End Sub

        Public Sub [Stop]()
            Change("Stopped", "Cannot stop {0} service on computer '{1}'.", Function(s) CStr(Computer.Value(s, "State")) <> "Stopped" AndAlso Not False.Equals(Computer.Value(s, "AcceptStop")))
        End Sub

        Private Sub Change(state As String, failure As String, allowed As Func(Of Dictionary(Of String, Object), Boolean))
            Dim c As Computer = Nothing
            Dim s = Service(c)
            SyncLock c
                If Not allowed(s) Then Throw New InvalidOperationException(String.Format(failure, ServiceName, MachineName))
                ' The state changes at once, with none of the Start Pending or Stop Pending steps
                ' that the library reports while a service is changing.
                s("State") = state
                s("Started") = state = "Running"
                s("AcceptStop") = state = "Running"
                c.Save()
            End SyncLock
        End Sub

        Public Sub WaitForStatus(desiredStatus As ServiceControllerStatus)
            WaitForStatus(desiredStatus, TimeSpan.MaxValue)
        End Sub

        Public Sub WaitForStatus(desiredStatus As ServiceControllerStatus, timeout As TimeSpan)
            Dim until = If(timeout = TimeSpan.MaxValue, DateTime.MaxValue, DateTime.UtcNow + timeout)
            While Status <> desiredStatus
                If DateTime.UtcNow >= until Then Throw New TimeoutException("Time out has expired and the operation has not been completed.")
                Thread.Sleep(250)
            End While
        End Sub
    End Class
End Namespace
