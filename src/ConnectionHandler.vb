''' <summary>
''' Reachability checks done before a computer is scanned.
''' </summary>
Public NotInheritable Class ConnectionHandler
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Pings the computer once; a name that does not resolve counts as not answering.
    ''' </summary>
    Public Shared Function PingMachine(ByVal name As String) As Boolean
        Try
            Using p As New Net.NetworkInformation.Ping
                Return p.Send(name, 2000).Status = Net.NetworkInformation.IPStatus.Success
            End Using
        Catch ex As Exception
            WriteLog("Ping falhou para " & name & ": " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Resolves an address to its computer name and makes that the computer being scanned.
    ''' </summary>
    Public Shared Function DoDnsResolution(ByVal address As String) As Boolean
        Try
            Dim hostName As String = Net.Dns.GetHostEntry(address).HostName
            ' The host name may be fully qualified; AD knows the computer by its first label.
            NewMainForm.ComputerBeingScanned = hostName.Split("."c)(0)
            Return True
        Catch ex As Exception
            MessageBox.Show("Não foi possível resolver o endereço " & address & " para um nome de computador.", "Erro de DNS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try
    End Function
End Class
