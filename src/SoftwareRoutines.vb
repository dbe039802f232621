' Reads the installed-software list of the computer being scanned from the Uninstall registry key
' through WMI's StdRegProv class, fills the software list view, then autosizes and exports it.
' GetSoftwareInfo creates and scopes the shared ManagementClass, which ReturnRegistryStringValue
' reuses for every value it reads, so GetSoftwareInfo must run first. The two uninstall methods
' act on the first selected row. They read the uninstall command from column 4 and the quiet
' command from column 5, as GetSoftwareInfo stored them. They launch the command through an
' external executable or through CreateRemoteProcess.
Imports System.Globalization
Imports System.DirectoryServices
Imports System.IO
Imports System.Management

Friend NotInheritable Class SoftwareRoutines
    ''' <summary>
    ''' Shared between GetSoftwareInfo and ReturnRegistryStringValue; holds the StdRegProv class
    ''' bound to the remote scope.
    ''' </summary>
    Public Shared objManagementClass As ManagementClass
    ''' <summary>
    ''' Scratch object reused by every EnumKey and GetStringValue call, so it holds only the latest
    ''' call's parameters or result.
    ''' </summary>
    Public Shared objManagementBaseObject As ManagementBaseObject

    Private Sub New()
    End Sub

    Public Shared Sub GetSoftwareInfo()
        Const regpath As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\"
        ' StdRegProv lives in root\default, reached on the scanned computer with the form's
        ' connection options.
        Dim registryScope As New ManagementScope("\\" & NewMainForm.ComputerBeingScanned & "\root\default", NewMainForm.WW.WMIConnectionOptions)
        Dim subkeys As String() = Nothing
        Dim keyname As String = String.Empty
        Dim softname As String = String.Empty
        Dim version As String = String.Empty
        Dim company As String = String.Empty
        Dim installdir As String = String.Empty
        Dim uninstallstring As String = String.Empty
        Dim quietuninstall As String = String.Empty
        ' Old rows are cleared first, so a failed registry read leaves an empty list rather than
        ' stale entries.
        NewMainForm.lv_Software.Items.Clear()
        NewMainForm.lv_Software.Update()

        'https://msdn.microsoft.com/en-us/library/windows/desktop/aa390389(v=vs.85).aspx
        Try
            objManagementClass = New ManagementClass("stdRegProv")
            objManagementClass.Scope = registryScope
            objManagementBaseObject = objManagementClass.GetMethodParameters("EnumKey")
            ' The Hex round trip passes the root handle as the positive Long 2147483650; the bare
            ' literal would be the negative Integer -2147483646.
            objManagementBaseObject.SetPropertyValue("hDefKey", CLng("&H" & Hex(&H80000002)))
            objManagementBaseObject.SetPropertyValue("sSubKeyName", regpath)
            ' EnumKey returns the subkey names in sNames. On any failure the Catch logs the error
            ' and subkeys stays Nothing, so no rows are added, but the empty list is still sized
            ' and exported.
            subkeys = CType(objManagementClass.InvokeMethod("EnumKey", objManagementBaseObject, Nothing).Properties("sNames").Value, String())
        Catch ex As Exception
            WriteLog("Erro ao acessar o registro remoto.  " & ex.Message)
        End Try

        If subkeys IsNot Nothing Then
            For Each keyname In subkeys
                ' Skips subkeys whose names begin with uppercase "KB"; the test is case-sensitive.
                If Not keyname.StartsWith("KB") Then
                    softname = ReturnRegistryStringValue(regpath & keyname, "DisplayName")
                    ' Only subkeys with a non-empty DisplayName become rows; a missing value comes
                    ' back from ReturnRegistryStringValue as an empty string.
                    If softname <> String.Empty Then
                        version = ReturnRegistryStringValue(regpath & keyname, "DisplayVersion")
                        ' Empty fields are shown as "N/A", and Uninstall_Software tests the
                        ' uninstall column for that text.
                        If version = "" Then
                            version = "N/A"
                        End If

                        company = ReturnRegistryStringValue(regpath & keyname, "Publisher")
                        If company = "" Then
                            company = "N/A"
                        End If

                        installdir = ReturnRegistryStringValue(regpath & keyname, "InstallLocation")
                        If installdir = "" Then
                            installdir = "N/A"
                        End If

                        uninstallstring = ReturnRegistryStringValue(regpath & keyname, "UninstallString")
                        If uninstallstring = "" Then
                            uninstallstring = "N/A"
                        End If

                        quietuninstall = ReturnRegistryStringValue(regpath & keyname, "QuietUninstallString")
                        ' MSI uninstall strings override any stored quiet string: "MsiExec.exe
                        ' /X{1234}" yields "MsiExec.exe /X{1234} /qn /norestart". An empty
                        ' uninstall string has already become "N/A", so it falls through to the
                        ' stored quiet value or "N/A".
                        If uninstallstring.ToLower.StartsWith("msiexec") Then
                            quietuninstall = uninstallstring & " /qn /norestart"
                        ElseIf quietuninstall = "" Then
                            quietuninstall = "N/A"
                        End If

                        ' The argument order fixes the columns the uninstall methods read: the
                        ' uninstall string lands in subitem 4 and the quiet string in subitem 5.
                        AddListViewItem(NewMainForm.lv_Software, "ico_soft", softname, version, company, installdir, uninstallstring, quietuninstall)

                    End If
                End If
            Next
        End If

        AutoSizeColumns(NewMainForm.lv_Software)
        ExportLV2XML(NewMainForm.lv_Software, False, "Software")

    End Sub

    Public Shared Sub Uninstall_Software(ByVal softname As String)
        ' Checks that the configured remote-execution program exists on this machine before the
        ' selection is read.
        If Not File.Exists(My.Settings.RemoteExecuteLocation) Then
            MessageBox.Show("rctrlx.exe não encontrado.  Por favor, cheque suas configurações.", "Arquivo não encontrado", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Takes the first selected row, so a row must be selected before calling; "N/A" here means
        ' GetSoftwareInfo found no UninstallString.
        Dim cmdtolaunch As String = NewMainForm.lv_Software.SelectedItems(0).SubItems(4).Text
        If cmdtolaunch = "N/A" Then
            MessageBox.Show("Este aplicativo não pode ser desinstalado remotamente", "Não pode desinstalar", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If cmdtolaunch.ToLower(CultureInfo.CurrentCulture).StartsWith("msiexec") AndAlso cmdtolaunch.Contains("{") Then
            ' Keeps everything from the first "{", e.g. "MsiExec.exe /I{1234}" becomes "msiexec /x
            ' {1234}". A command without "{" is run as it is.
            cmdtolaunch = "msiexec /x " & cmdtolaunch.Substring(cmdtolaunch.IndexOf("{"))
        End If

        WriteLog("Desinstalando " & softname & " de " & NewMainForm.ComputerBeingScanned)
        WriteLog("String de desinstalação = " & cmdtolaunch)
        ' Starts the program without waiting for it to exit; End Using releases only the local
        ' Process object, not the launched program.
        Using p As New Process
            With p.StartInfo
                .CreateNoWindow = True
                .FileName = My.Settings.RemoteExecuteLocation
                ' The target computer name comes first, then fixed switches, then the uninstall
                ' command as the trailing arguments.
                .Arguments = NewMainForm.ComputerBeingScanned & " /i /d /s /app " & cmdtolaunch
                .UseShellExecute = False
                .WindowStyle = ProcessWindowStyle.Hidden
                .RedirectStandardOutput = True
                .RedirectStandardInput = True
            End With
            p.Start()
        End Using
    End Sub

    Public Shared Sub Uninstall_Silent(ByVal name As String)
        Dim quietuninstall As String
        ' Reads the same two columns GetSoftwareInfo filled: 4 holds the uninstall string and 5
        ' the quiet string.
        Dim uninstall As String = NewMainForm.lv_Software.SelectedItems(0).SubItems(4).Text
        quietuninstall = NewMainForm.lv_Software.SelectedItems(0).SubItems(5).Text

        ' MSI products are rebuilt from the product code, so "MsiExec.exe /I{1234}" becomes
        ' "msiexec /x {1234} /qn". Any other command is replaced by the column-5 quiet string as
        ' it stands.
        If uninstall.ToLower(CultureInfo.CurrentCulture).StartsWith("msiexec") Then
            uninstall = "msiexec /x " & uninstall.Substring(uninstall.IndexOf("{")) & " /qn"
        Else
            uninstall = quietuninstall
        End If

        WriteLog("Desinstalando silenciosamente " & name & " de " & NewMainForm.ComputerBeingScanned)
        WriteLog("String de desinstalação = " & uninstall)
        CreateRemoteProcess(uninstall)
    End Sub

    ''' <summary>
    ''' Reads one string value under the same registry root through the shared objManagementClass,
    ''' which GetSoftwareInfo must already have created and scoped.
    ''' </summary>
    Private Shared Function ReturnRegistryStringValue(ByVal keypath As String, ByVal keyname As String) As String
        Dim output As String = String.Empty
        Try
            objManagementBaseObject = objManagementClass.GetMethodParameters("GetStringValue")
            objManagementBaseObject.SetPropertyValue("hDefKey", CLng("&H" & Hex(&H80000002)))
            objManagementBaseObject.SetPropertyValue("sSubKeyName", keypath)
            objManagementBaseObject.SetPropertyValue("sValueName", keyname)
            objManagementBaseObject = objManagementClass.InvokeMethod("GetStringValue", objManagementBaseObject, Nothing)
            ' A missing value leaves sValue as Nothing, so ToString throws; the empty Catch turns
            ' that, and any WMI error, into an empty result.
            output = objManagementBaseObject("sValue").ToString
        Catch ex As Exception
        End Try

        Return output
    End Function

End Class
