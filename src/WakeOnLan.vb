''' <summary>
''' Wakes a computer by broadcasting a magic packet (6 bytes FF, then the MAC 16 times) over
''' UDP to port 9. macAddress is six hex pairs separated by hyphens, e.g. 00-1A-2B-3C-4D-5E.
''' </summary>
Public Class WakeOnLan

    Public macAddress As String

    Public Sub wakeIt()
        Dim parts As String() = macAddress.Split("-"c)
        If parts.Length <> 6 Then Throw New FormatException("Endereço MAC inválido: " & macAddress)
        Dim packet(101) As Byte
        For i As Integer = 0 To 5
            packet(i) = &HFF
        Next
        For i As Integer = 0 To 95
            packet(6 + i) = Convert.ToByte(parts(i Mod 6), 16)
        Next
        Using udp As New Net.Sockets.UdpClient()
            udp.EnableBroadcast = True
            udp.Send(packet, packet.Length, New Net.IPEndPoint(Net.IPAddress.Broadcast, 9))
        End Using
    End Sub

End Class
