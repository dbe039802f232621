''' <summary>
''' Finds the user logged on at the scanned computer and reads that user's mapped drives from the
''' computer's registry through WMI StdRegProv.
''' </summary>
Public Class MappedDrivesAndLoggedOnUser
    Implements IDisposable

    Private ReadOnly registry As Management.ManagementClass

    ''' <summary>
    ''' Sets NewMainForm.LoggedUserID, LoggedUserDomain and LoggedUserSID, or clears them when
    ''' nobody is logged on.
    ''' </summary>
    Public Sub New(ByVal ww As WMIWrapper)
        NewMainForm.LoggedUserID = Nothing
        NewMainForm.LoggedUserDomain = Nothing
        NewMainForm.LoggedUserSID = Nothing
        For Each computer As Management.ManagementObject In ww.SummaryInfo
            ' UserName reads DOMAIN\user, or is empty when nobody is logged on.
            Dim userName As String = CStr(computer("UserName"))
            If Not String.IsNullOrEmpty(userName) AndAlso userName.Contains("\") Then
                NewMainForm.LoggedUserDomain = userName.Substring(0, userName.IndexOf("\"))
                NewMainForm.LoggedUserID = userName.Substring(userName.IndexOf("\") + 1)
            End If
        Next
        If NewMainForm.LoggedUserID IsNot Nothing Then
            For Each account As Management.ManagementObject In ww.RunQuery("select * from Win32_UserAccount")
                If String.Equals(CStr(account("Name")), NewMainForm.LoggedUserID, StringComparison.OrdinalIgnoreCase) AndAlso _
                   String.Equals(CStr(account("Domain")), NewMainForm.LoggedUserDomain, StringComparison.OrdinalIgnoreCase) Then
                    NewMainForm.LoggedUserSID = CStr(account("SID"))
                End If
            Next
        End If
        registry = ConnectToRemoteRegistry(NewMainForm.ComputerBeingScanned)
    End Sub

    ''' <summary>
    ''' Drive letter and remote path of each drive the logged-on user has mapped; empty when nobody
    ''' is logged on.
    ''' </summary>
    Public Function GetMappedDrives() As Dictionary(Of String, String)
        Dim drives As New Dictionary(Of String, String)
        If String.IsNullOrEmpty(NewMainForm.LoggedUserSID) Then Return drives
        For Each letter As String In EnumUserKeys(registry, NewMainForm.LoggedUserSID & "\Network")
            drives.Add(letter.ToUpper(Globalization.CultureInfo.CurrentCulture), _
                       GetRegistryStringValueWMI(Microsoft.Win32.RegistryHive.Users, NewMainForm.LoggedUserSID & "\Network\" & letter, "RemotePath"))
        Next
        Return drives
    End Function

    ''' <summary>
    ''' Names of the subkeys of a key under HKEY_USERS; none when the key is missing.
    ''' </summary>
    Friend Shared Function EnumUserKeys(ByVal stdRegProv As Management.ManagementClass, ByVal subKey As String) As String()
        Dim inParams As Management.ManagementBaseObject = stdRegProv.GetMethodParameters("EnumKey")
        inParams("hDefKey") = UInt32.Parse("80000003", Globalization.NumberStyles.HexNumber)
        inParams("sSubKeyName") = subKey
        Dim names As String() = CType(stdRegProv.InvokeMethod("EnumKey", inParams, Nothing)("sNames"), String())
        If names Is Nothing Then Return New String() {}
        Return names
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        registry.Dispose()
    End Sub
End Class
