''' <summary>
''' The network printers the logged-on user of the scanned computer is connected to.
''' </summary>
Public NotInheritable Class PrinterInfo
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Printer paths such as \\server\printer, or Nothing when nobody is logged on.
    ''' </summary>
    Public Shared Function GetPrinterInfo() As List(Of String)
        If String.IsNullOrEmpty(NewMainForm.LoggedUserSID) Then Return Nothing
        Dim printers As New List(Of String)
        Using registry As Management.ManagementClass = ConnectToRemoteRegistry(NewMainForm.ComputerBeingScanned)
            ' Each connection is a key named like ",,server,printer".
            For Each connection As String In MappedDrivesAndLoggedOnUser.EnumUserKeys(registry, NewMainForm.LoggedUserSID & "\Printers\Connections")
                printers.Add(connection.Replace(","c, "\"c))
            Next
        End Using
        Return printers
    End Function
End Class
