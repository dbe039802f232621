' Stand-in for the WMI methods the program invokes (System.Management), done on the stand-in computer's data.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports System.Text.RegularExpressions
Imports StandIn

Namespace System.Management
    Friend Module Methods
        Private ReadOnly Params As New Dictionary(Of String, String())(Computer.Ci) From {
            {"Win32_Process.Terminate", {"Reason"}}, {"Win32_Process.Create", {"CommandLine", "CurrentDirectory", "ProcessStartupInformation"}},
            {"Win32_Service.ChangeStartMode", {"StartMode"}}, {"Win32_Service.Delete", {}},
            {"Win32_OperatingSystem.Win32Shutdown", {"Flags", "Reserved"}}, {"Win32_NTEventLogFile.BackupEventlog", {"ArchiveFileName"}},
            {"StdRegProv.EnumKey", {"hDefKey", "sSubKeyName"}}, {"StdRegProv.GetStringValue", {"hDefKey", "sSubKeyName", "sValueName"}},
            {"StdRegProv.SetDWordValue", {"hDefKey", "sSubKeyName", "sValueName", "uValue"}}, {"StdRegProv.DeleteValue", {"hDefKey", "sSubKeyName", "sValueName"}}}

        Function Parameters(cls As String, method As String) As String()
            Dim p As String() = Nothing
            If Not Params.TryGetValue(cls & "." & method, p) Then Throw New ManagementException(ManagementStatus.InvalidMethod, "Invalid method ")
            Return p
        End Function

        ' Runs the method on live instance o (Nothing for static methods); the out-parameters carry ReturnValue.
        Function Invoke(c As Computer, ns As String, cls As String, o As Dictionary(Of String, Object), method As String, a As ManagementBaseObject) As ManagementBaseObject
            Parameters(cls, method)
            Dim out As New ManagementBaseObject, rv As UInteger = 0
            Dim m = method.ToLowerInvariant()
            If o Is Nothing AndAlso {"terminate", "changestartmode", "delete", "win32shutdown", "backupeventlog"}.Contains(m) Then
                Throw New ManagementException(ManagementStatus.InvalidMethod, "Invalid method ")
            End If
            Select Case m
                Case "terminate", "delete"
                    c.Instances(ns, cls).Remove(o)
                Case "create"
                    ' Any command line succeeds here, whether or not the program exists, whereas
                    ' WMI's Create returns 9 when the path is not found.
                    Dim cmd = CStr(a("CommandLine"))
                    Dim exe = If(cmd.StartsWith(""""), cmd.Substring(1).Split(""""c)(0), cmd.Split(" "c)(0))
                    Dim file = exe.Substring(exe.LastIndexOf("\"c) + 1)
                    If Not file.Contains(".") Then file &= ".exe"
                    Dim list = c.Instances(ns, cls)
                    Dim id = CUInt(list.Select(Function(p) Convert.ToInt64(Computer.Value(p, "ProcessId"))).DefaultIfEmpty(0).Max() + 4)
                    list.Add(New Dictionary(Of String, Object)(Computer.Ci) From {{"Name", file}, {"ProcessId", id}, {"Handle", id.ToString()},
                        {"CommandLine", cmd}, {"ExecutablePath", If(exe.Contains("\"), exe, "C:\Windows\system32\" & file)}})
                    out("ProcessId") = id
                Case "changestartmode"
                    Dim i = Array.FindIndex({"Boot", "System", "Automatic", "Manual", "Disabled"}, Function(s) Computer.Ci.Equals(s, CStr(a("StartMode"))))
                    If i < 0 Then rv = 21 Else o("StartMode") = {"Boot", "System", "Auto", "Manual", "Disabled"}(i)
                Case "win32shutdown"
                    ' Only flags 0 and 4 (log off) are taken here, and all they do is clear the
                    ' logged-on user name. Any other flag throws NotSupported, unlike WMI, where
                    ' the shutdown, reboot and power-off flags act on the computer and return 0.
                    If (CInt(a("Flags")) And Not 4) <> 0 Then Throw New ManagementException(ManagementStatus.NotSupported, "Not supported ")
                    For Each s In c.Instances(ns, "Win32_ComputerSystem")
                        s.Remove("UserName")
                    Next
                Case "backupeventlog"
                    Dim p = Regex.Match(CStr(a("ArchiveFileName")), "^([A-Za-z]):\\(.+)$")
                    Dim f = Path.Combine(c.Folder, p.Groups(1).Value.ToLowerInvariant() & "$", p.Groups(2).Value.Replace("\"c, "/"c))
                    If Not p.Success Then
                        rv = 87
                    ElseIf IO.File.Exists(f) Then
                        rv = 183
                    Else
                        ' Writes a one-line text summary, where WMI writes a real event log backup
                        ' file.
                        IO.File.WriteAllText(f, String.Format("{0} event log of {1}: {2} records" & vbLf, Computer.Value(o, "LogfileName"), c.Name, Computer.Value(o, "NumberOfRecords")))
                    End If
                Case Else
                    Return Registry(c, m, a, out)
            End Select
            c.Save()
            out("ReturnValue") = rv
            Return out
        End Function

        ' StdRegProv over the computer's registry: hDefKey 2147483650 = HKLM (the default), 2147483651 = HKU.
        Private Function Registry(c As Computer, m As String, a As ManagementBaseObject, out As ManagementBaseObject) As ManagementBaseObject
            Dim root = If(a("hDefKey") Is Nothing, 2147483650L, CLng(a("hDefKey")) And &HFFFFFFFFL)
            ' Only HKLM and HKU are mapped. Other hives that StdRegProv supports, such as HKCU,
            ' become a key under "?" here.
            Dim key = If(root = 2147483650L, "HKEY_LOCAL_MACHINE", If(root = 2147483651L, "HKEY_USERS", "?")) & "\" & CStr(a("sSubKeyName")).Trim("\"c)
            Dim name = CStr(a("sValueName")), vals = c.RegKey(key, False), v As Object = Nothing, rv As UInteger = 0
            Select Case m
                Case "enumkey"
                    Dim pre = key & "\"
                    Dim names = c.Registry.Keys.Where(Function(k) k.StartsWith(pre, StringComparison.OrdinalIgnoreCase)).
                        Select(Function(k) k.Substring(pre.Length).Split("\"c)(0)).Distinct(Computer.Ci).ToArray()
                    If names.Length > 0 Then out("sNames") = names Else If vals Is Nothing Then rv = 2
                Case "getstringvalue"
                    If vals Is Nothing OrElse Not vals.TryGetValue(If(name, ""), v) Then
                        rv = If(vals Is Nothing, 2UI, 1UI)
                    ElseIf TypeOf v IsNot String Then
                        rv = 2147749893UI
                    Else
                        out("sValue") = v
                    End If
                Case "setdwordvalue"
                    If vals Is Nothing Then rv = 2 Else vals(If(name, "")) = Convert.ToUInt32(a("uValue"))
                Case "deletevalue"
                    If vals Is Nothing OrElse Not vals.Remove(If(name, "")) Then rv = 2
                    ' Win32_StartupCommand mirrors the Run keys, so the entry goes with the value.
                    If rv = 0 AndAlso c.Has("root\cimv2", "Win32_StartupCommand") Then
                        c.Instances("root\cimv2", "Win32_StartupCommand").RemoveAll(Function(s) Computer.Ci.Equals(CStr(Computer.Value(s, "Name")), name) AndAlso
                            Computer.Ci.Equals(Regex.Replace(CStr(Computer.Value(s, "Location")), "^HKLM\\|^HKU\\", Function(x) If(x.Value.Length = 5, "HKEY_LOCAL_MACHINE\", "HKEY_USERS\")).TrimEnd("\"c), key))
                    End If
            End Select
            If m = "setdwordvalue" OrElse m = "deletevalue" Then c.Save()
            out("ReturnValue") = rv
            Return out
        End Function
    End Module
End Namespace
