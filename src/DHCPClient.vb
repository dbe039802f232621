''' <summary>
''' Client lookup in a Windows DHCP server's leases (dhcpsapi.dll), with the structures laid
''' out as the DHCP Server API defines them. Only a prefix of DHCP_CLIENT_INFO is declared:
''' it is only read, and the hardware address is all the caller needs.
''' </summary>
Public NotInheritable Class DHCPClient

    ' SearchType: 0 = IP address, 1 = hardware address, 2 = client name.
    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential)> _
    Public Structure DHCP_SEARCH_INFO
        Public SearchType As Integer
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPWStr)> _
        Public ClientName As String
        ' Rest of the union (the Data pointer of its DHCP_BINARY_DATA member), so the size is right.
        Private UnionRest As IntPtr
    End Structure

    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential)> _
    Public Structure DHCP_BINARY_DATA
        Public DataLength As UInteger
        Public Data As IntPtr
    End Structure

    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential)> _
    Public Structure DHCP_CLIENT_INFO
        Public ClientIpAddress As UInteger
        Public SubnetMask As UInteger
        Public ClientHardwareAddress As DHCP_BINARY_DATA
    End Structure

    <Runtime.InteropServices.DllImport("dhcpsapi.dll", CharSet:=Runtime.InteropServices.CharSet.Unicode)> _
    Public Shared Function DhcpGetClientInfo(ByVal ServerIpAddress As String, ByRef SearchInfo As DHCP_SEARCH_INFO, _
                                             ByRef ClientInfo As IntPtr) As Integer
    End Function

End Class
