Imports Microsoft.Office.Interop
Imports System.Text
Imports System.IO
Imports System.Xml.Xsl
Imports System.Xml.XPath
Imports System.Security.Cryptography
Imports System.ServiceProcess
Imports System.Web.Services.Protocols
Imports System.DirectoryServices.ActiveDirectory
Imports System.Xml
Imports System.Diagnostics
Imports System.Text.RegularExpressions
Imports System.DirectoryServices
Imports System.Net.DNS
Imports System.Net
Imports System.Web
Imports System.Management
Imports System.Runtime.InteropServices

Partial Public NotInheritable Class Non_Form_Routines


    Private Sub New()
    End Sub
    ''' <summary>
    ''' StdRegProv takes the root key as a number in hDefKey. "80000002" is parsed as hex into
    ''' 2147483650, the HKEY_LOCAL_MACHINE value, and "80000003" into 2147483651 for HKEY_USERS.
    ''' </summary>
    Private Shared hklm As String = "80000002"
    Private Shared hku As String = "80000003"

#Region "Help"

    ''' <summary>
    ''' Shows the Help for the Application
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub ShowHelp()
        Help.ShowHelp(NewMainForm, NewMainForm.HelpProvider1.HelpNamespace)
    End Sub

#End Region


#Region "Remote Machine Power Controls"

    ''' <summary>
    ''' Logs Off, Reboots or Shutdown a Remote Machine
    ''' </summary>
    ''' <param name="command">Reboot, Shutdown or Logoff</param>
    ''' <remarks></remarks>
    Public Shared Sub MachineControl(ByVal command As String)
        Try

            Dim action As String = String.Empty

            Dim win32OS As ManagementClass _
              = New ManagementClass("Win32_OperatingSystem")

            Dim inParams As ManagementBaseObject = _
                win32OS.GetMethodParameters("Win32Shutdown")

            Dim outParams As ManagementBaseObject = Nothing

            Select Case command
                ' Reboot and shutdown go through shutdown.exe and return before the confirmation
                ' below, because those routines prompt for themselves. Command matching is
                ' case-sensitive, so only lowercase strings match.
                Case "reboot" ' Reboot is a special case, it needs a different WMI call so redirect
                    RebootMachine(True)
                    Exit Sub
                Case "shutdown" ' So is Shutdown
                    ShutdownMachine(True)
                    Exit Sub
                Case "logoff"
                    action = "Tem certeza de que quer desconectar o usuário remoto?"
                    ' 4 is the forced log off value of the Win32Shutdown Flags parameter.
                    inParams("Flags") = "4"
            End Select

            If ConfirmAction(action) = System.Windows.Forms.DialogResult.Yes Then
                WriteLog("Fazendo remoto" & command)
                Dim objWMIService As Management.ManagementObject
                For Each objWMIService In NewMainForm.WW.OSInfo
                    outParams = objWMIService.InvokeMethod("Win32Shutdown", inParams, Nothing)
                Next
            End If
        Catch ex As Exception
            ' Every failure in this block, including during WMI setup, is reported with this one
            ' message.
            ShowError("Nenhum usuário está conectado.")
        End Try

    End Sub


    ''' <summary>
    ''' Reboots a Computer
    ''' </summary>
    ''' <param name="confirm">Whether we should confirm with the user or not</param>
    ''' <remarks></remarks>
    Public Shared Sub RebootMachine(ByVal confirm As Boolean)
        Using proc As New Process
            With proc.StartInfo
                .CreateNoWindow = True
                .FileName = "shutdown.exe"
                ' -r restarts and -m names the remote machine; -c sets the message shown there,
                ' and -t 1 waits one second.
                .Arguments = String.Format("-r -m \\{0} -c ""Windows está desligando"" -t 1", NewMainForm.ComputerBeingScanned)
                .UseShellExecute = False
                .WindowStyle = ProcessWindowStyle.Hidden
                .RedirectStandardOutput = True
                .RedirectStandardInput = True
            End With
            If confirm Then
                If ConfirmAction("Tem certeza de que quer reiniciar " & NewMainForm.ComputerBeingScanned & "?") _
                    = System.Windows.Forms.DialogResult.Yes Then
                    WriteLog("Reiniciando a máquina")
                    proc.Start()
                Else
                    proc.Dispose()
                End If
            Else
                ' With confirm False there is no prompt and no log entry.
                proc.Start()
            End If

        End Using
    End Sub

    ''' <summary>
    ''' Shuts Down a Computer
    ''' </summary>
    ''' <param name="confirm"></param>
    ''' <remarks></remarks>
    Public Shared Sub ShutdownMachine(ByVal confirm As Boolean)
        Using proc As New Process
            With proc.StartInfo
                .CreateNoWindow = True
                .FileName = "shutdown.exe"
                ' Same as the restart command, except -s powers off.
                .Arguments = String.Format("-s -m \\{0} -c ""Windows está desligando"" -t 1", NewMainForm.ComputerBeingScanned)
                .UseShellExecute = False
                .WindowStyle = ProcessWindowStyle.Hidden
                .RedirectStandardOutput = True
                .RedirectStandardInput = True
            End With
            If confirm Then
                If ConfirmAction("Tem certeza de que quer desligar " & NewMainForm.ComputerBeingScanned & "?") _
                    = System.Windows.Forms.DialogResult.Yes Then
                    WriteLog("Desligando a máquina")
                    proc.Start()
                Else
                    proc.Dispose()
                End If
            Else
                proc.Start()
            End If
        End Using
    End Sub

#End Region


#Region "WMI STDREGPROV"

    Public Shared Function ConnectToRemoteRegistry(ByVal target As String) As Management.ManagementClass

        'Create a ManagementScope object
        Dim regScope As New Management.ManagementScope("\\" & target & "\root\default") ' NamespacePath in this case "root\default"

        'Create ManagementPath object
        Dim regPath As New Management.ManagementPath("StdRegProv")

        'Connect to the remote computer
        regScope.Connect()


        'Bind to the StdRegProv class
        Return New Management.ManagementClass(regScope, regPath, Nothing)


    End Function

#End Region

#Region "Confirmation"

    ''' <summary>
    ''' Confirmation for Dangerous Actions
    ''' </summary>
    ''' <param name="msg"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ConfirmAction(ByVal msg As String) As System.Windows.Forms.DialogResult
        Return MessageBox.Show(msg, "Confirma ação", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
    End Function

#End Region

#Region "Launch Apps"

    ''' <summary>
    ''' Starts the Computer Management Console
    ''' </summary>
    ''' <param name="target"></param>
    ''' <remarks></remarks>
    Public Shared Sub StartMMC(ByVal target As String)
        WriteLog("Iniciando MMC")
        Try
            Process.Start("Compmgmt.msc", "/computer=" & target)
        Catch ex As Exception
            ShowError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Started the GPEdit console and points to the required GPO
    ''' </summary>
    ''' <param name="command"></param>
    ''' <remarks></remarks>
    Public Shared Sub StartGPEdit(ByVal command As String)
        WriteLog("Iniciando Editor de Diretivas")
        Try
            Process.Start("gpedit.msc", command)
            WriteLog("GPEDIT: " & command)
        Catch ex As Exception
            ShowError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Enables the Remote Desktop option if it is disabled
    ''' </summary>
    ''' <param name="target"></param>
    ''' <remarks></remarks>
    Public Shared Sub StartRemoteDesktop(ByVal target As String)
        WriteLog("Iniciando Desktop Remoto")

        Dim strKeyPath As String = "SYSTEM\CurrentControlSet\Control\Terminal Server\"

        Dim check As Integer = 0


        Dim regKey As Microsoft.Win32.RegistryKey = Nothing
        Dim objWMIReg As New Management.ManagementClass
        regKey = Microsoft.Win32.RegistryKey.OpenRemoteBaseKey( _
                                        Microsoft.Win32.RegistryHive.LocalMachine, target).OpenSubKey(strKeyPath, False)
        Try
            ' If the value is absent, GetValue returns Nothing, which converts to 0. If the key is
            ' absent, the error is shown and check stays 0, so the code goes on to launch mstsc.
            check = CType(regKey.GetValue("fDenyTSConnections"), Integer)
        Catch ex As Exception
            ShowError(ex.Message)
        End Try

        ' A fDenyTSConnections value of 1 means remote desktop connections are refused. After the
        ' value is cleared, mstsc is not started; a second call reads 0 and connects.
        If check = 1 Then
            If ConfirmAction("Desktop Remoto parece estar desabilitado na máquina remota.  Quer habilitar?") = System.Windows.Forms.DialogResult.Yes Then
                'We need to change the registry keys
                Try
                    'Obtain in-parameters for the method
                    objWMIReg = ConnectToRemoteRegistry(NewMainForm.ComputerBeingScanned)
                    Dim mboMain As Management.ManagementBaseObject
                    mboMain = objWMIReg.GetMethodParameters("SetDWordValue")

                    'Populate the in-parameters	
                    mboMain("hDefKey") = UInt32.Parse(hklm, Globalization.NumberStyles.HexNumber)
                    mboMain("sSubKeyName") = strKeyPath
                    mboMain("sValueName") = "fDenyTSConnections"
                    ' 0 allows remote desktop connections.
                    mboMain("uValue") = 0

                    'Execute the method
                    Dim mboMainOB As Management.ManagementBaseObject
                    mboMainOB = objWMIReg.InvokeMethod("SetDWordValue", mboMain, Nothing)

                Catch ex As Exception
                    ShowError(ex.Message)
                End Try


            End If
        Else
            Process.Start("mstsc.exe", "/v:" & NewMainForm.ComputerBeingScanned)
        End If 'Check = 1

    End Sub


    ''' <summary>
    ''' Deletes a Startup Item
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub DeleteStartupItem()


        If ConfirmAction("Tem certeza de que quer apagar esta entrada?") = DialogResult.Yes Then
            Dim objWMIReg As Management.ManagementClass
            Dim objSubKey As String
            Dim objValue As String
            Dim objLocation As String
            Dim mboMain As Management.ManagementBaseObject
            Dim mboMainOB As Management.ManagementBaseObject
            Dim RegistryMainKey As UInt32

            ' A row must be selected in lv_Startup. Column 0 holds the value name, column 1 the
            ' subkey or startup file name, and column 2 the location.
            Dim lvwItem As ListViewItem = NewMainForm.lv_Startup.SelectedItems(0)
            objValue = lvwItem.Text
            objSubKey = lvwItem.SubItems(1).Text
            ' The location is upper-cased so "Startup" and "hklm\..." match the cases below.
            objLocation = lvwItem.SubItems(2).Text.ToUpper(System.Globalization.CultureInfo.CurrentCulture)

            objWMIReg = New Management.ManagementClass

            Select Case objLocation

                Case "STARTUP" ' We need to delete the file in the users startup folder

                    Try
                        ' For startup-folder entries, column 1 is the file name inside the
                        ' logged-on user's Startup folder, reached through the c$ admin share.
                        My.Computer.FileSystem.DeleteFile("\\" & NewMainForm.ComputerBeingScanned & "\c$\Documents and Settings\" & _
                                                          NewMainForm.LoggedUserID & "\Start Menu\Programs\Startup\" & objSubKey)
                    Catch ex As Exception
                        ShowError(ex.Message)
                    End Try

                Case Else ' Do a Registry Delete

                    ' The location's first four characters pick the root key. "HKLM\SOFTWARE\..."
                    ' yields "HKLM" and "HKU\S-1-5-..." yields "HKU\", which is why the second
                    ' case includes the backslash. Any other prefix leaves RegistryMainKey at
                    ' zero, and a location shorter than four characters throws here.
                    Dim strHK As String = objLocation.Substring(0, 4) ' Get just the Hkey
                    ' Everything after the first backslash is the subkey: "HKLM\SOFTWARE\X\RUN"
                    ' gives "SOFTWARE\X\RUN". The text was upper-cased above, and registry key
                    ' names ignore case.
                    Dim strPath As String = objLocation.Substring(objLocation.IndexOf("\") + 1) ' Get the part of the Key

                    Select Case strHK
                        Case "HKLM"
                            RegistryMainKey = UInt32.Parse(hklm, Globalization.NumberStyles.HexNumber)
                        Case "HKU\"
                            RegistryMainKey = UInt32.Parse(hku, Globalization.NumberStyles.HexNumber)

                    End Select

                    objWMIReg = ConnectToRemoteRegistry(NewMainForm.ComputerBeingScanned)

                    mboMain = objWMIReg.GetMethodParameters("DeleteValue")
                    mboMain("hDefKey") = RegistryMainKey
                    mboMain("sSubKeyName") = strPath
                    mboMain("sValueName") = objValue

                    Try

                        Using New CursorKeeper(Cursors.WaitCursor)
                            mboMainOB = objWMIReg.InvokeMethod("DeleteValue", mboMain, Nothing)
                        End Using

                    Catch ex As Exception
                        ShowError(ex.Message)
                    End Try

            End Select


        End If


    End Sub


    ''' <summary>
    ''' Starts Remote Assistance
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub StartRemoteAssistance(ByVal target As String)
        WriteLog("Iniciando Assistência Remota")
        Using proc As New Process
            With proc.StartInfo
                .CreateNoWindow = True
                ' This checks the local machine's OS version, not the target's. Major version 5 or
                ' lower launches the Help Center page; later versions use msra /offerRA.
                If Environment.OSVersion.Version.Major <= 5 Then
                    .FileName = "cmd.exe"
                    .Arguments = " /c start hcp://CN=Microsoft%20Corporation,L=Redmond,S=Washington,C=US/Remote%20Assistance/Escalation/unsolicited/unsolicitedrcui.htm"
                Else
                    .FileName = "msra.exe"
                    .Arguments = String.Format("/offerRA {0}", target)
                End If
                ' UseShellExecute True requires both redirect flags to be False, or Start throws.
                .UseShellExecute = True
                .WindowStyle = ProcessWindowStyle.Hidden
                .RedirectStandardOutput = False
                .RedirectStandardInput = False
            End With
            proc.Start()
        End Using

    End Sub

    ''' <summary>
    ''' Starts the Microsoft Registery Editor (flaky)
    ''' </summary>
    ''' <param name="target"></param>
    ''' <remarks></remarks>
    Public Shared Sub StartRegedit(ByVal target As String)
        WriteLog("Iniciando Editor de Registro")
        ' From KB 241426 - https://support.microsoft.com/kb/241426
        Using proc As New System.Diagnostics.Process
            With proc.StartInfo
                .CreateNoWindow = True
                .FileName = "C:\Windows\regedit.exe"
                .UseShellExecute = False
                .WindowStyle = ProcessWindowStyle.Normal
                .RedirectStandardOutput = True
                .RedirectStandardInput = True
            End With
            proc.Start()
            ' WaitForInputIdle waits until regedit's message loop is idle, so the keystrokes are
            ' not lost before its window exists.
            proc.WaitForInputIdle()

            ' Now we start sending some keystrokes to the Regsitry Editor

            SendKeys.Send("%a") ' ALT + A
            ' SendKeys types into whichever window has focus. Anything that takes focus during
            ' these 500 ms pauses receives the remaining keys.
            System.Threading.Thread.Sleep(500)
            SendKeys.Send("o")
            System.Threading.Thread.Sleep(500)
            ' The target text is read as SendKeys syntax, where + ^ % ~ ( ) { } [ ] have special
            ' meaning.
            SendKeys.Send(target)
            System.Threading.Thread.Sleep(500)
            SendKeys.Send("{Enter}")

        End Using
    End Sub

    ''' <summary>
    ''' Start the relevant VNC Viewer
    ''' </summary>
    ''' <param name="target"></param>
    ''' <remarks></remarks>
    Public Shared Sub StartVNCViewer(ByVal target As String)

        ' File.Exists is False for an empty or missing setting, so the message below shows.
        If IO.File.Exists(My.Settings.VNCEXELocation) Then
            Try
                WriteLog("Iniciando " & My.Settings.VNCVersion.ToUpper)
                ' The setting is upper-cased so its case does not matter.
                Select Case My.Settings.VNCVersion.ToUpper
                    ' As per usage notes here : http://www.uvnc.com/features/file_transfer.html
                    Case "ULTRAVNC", "TIGHTVNC"
                        ' In VNC viewers, a double colon introduces a TCP port and a single colon
                        ' a display number, so VNCPort is read differently by the two forms.
                        Process.Start(My.Settings.VNCEXELocation, target & "::" & My.Settings.VNCPort)
                    Case "REALVNC" ' As per usage notes here : http://www.uvnc.com/features/file_transfer.html
                        Process.Start(My.Settings.VNCEXELocation, target & ":" & My.Settings.VNCPort)
                    Case Else ' Unsupported VNC, attampt anyway
                        ' As per usage notes here : http://www.uvnc.com/features/file_transfer.html
                        Process.Start(My.Settings.VNCEXELocation, target & ":" & My.Settings.VNCPort)
                End Select
            Catch ex As Exception
                ShowError(ex.Message)
            End Try
        Else
            MessageBox.Show("Não pôde achar " & My.Settings.VNCEXELocation & "!  Por favor, verifique as configurações.", "Arquivo não encontrado", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

    End Sub

#End Region

#Region "Kill Process"

    ''' <summary>
    ''' Kills nominated process
    ''' </summary>
    ''' <param name="name"></param>
    ''' <remarks></remarks>
    Public Shared Sub KillProcess(ByVal name As String)

        ' The name is compared ignoring case, as WMI lists it as "csrss.exe".
        If name.Equals("CSRSS.EXE", StringComparison.OrdinalIgnoreCase) Then
            MessageBox.Show("CSRSS.EXE é um processo crítico de sistema e não pode ser morto", "Não pode matar", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If ConfirmAction("Tem certeza de que quer matar " & name) = Windows.Forms.DialogResult.Yes Then
            ' The process is chosen by the PID in column 2 of the selected lv_Processes row. The
            ' name is used only for the CSRSS check and the prompt.
            WriteLog("Tentando matar o processo " & NewMainForm.lv_Processes.SelectedItems(0).SubItems(2).Text)
            Dim process As Management.ManagementObject
            For Each process In NewMainForm.WW.RunQuery("select * from Win32_Process where ProcessId=" & _
                                     NewMainForm.lv_Processes.SelectedItems(0).SubItems(2).Text)
                Try
                    process.InvokeMethod("Terminate", Nothing)
                Catch ex As Exception
                    ShowError(ex.Message)
                End Try
            Next
        End If

    End Sub

#End Region

#Region "Misc Routines"
    ''' <summary>
    ''' Checks for a new version of this tool
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub CheckForNewVersion()
        Using New CursorKeeper(Cursors.WaitCursor)
            Dim VPath As String = Path.GetTempPath() & "v.txt"
            ' The old file is removed first so a failed download cannot leave a stale v.txt for
            ' the check below.
            If File.Exists(VPath) Then File.Delete(VPath)
            Try
                Dim w As New WebClient
                If My.Settings.UseProxy Then
                    Dim proxy As New WebProxy(My.Settings.Proxy, My.Settings.ProxyPort)
                    proxy.Credentials = New NetworkCredential(My.Settings.ProxyID, UnprotectPassword(My.Settings.ProxyPassword))
                    w.Proxy = proxy
                End If
                w.DownloadFile("http://www.updates.example", VPath)
            Catch ex As Exception
                ShowError("Atualização automática não pode se conectar ao servidor Web.  Veja as configurações do proxy")
            End Try

            If File.Exists(VPath) Then
                Dim tr As New StreamReader(VPath)
                Dim VersionNumber As String = tr.ReadToEnd()
                tr.Close()
                If Not VersionNumber.Equals(Application.ProductVersion) Then
                    If ConfirmAction("Você parece ter uma versão desatualizada do aplicativo. Quer Atualizar?") = _
                       Windows.Forms.DialogResult.Yes Then
                        Process.Start("http://www.updates.example")
                        Application.Exit()
                    End If
                End If
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Encrypts a password for the user's settings file with the user's data protection key, so
    ''' the file does not hold it as plain text. An empty password stays empty.
    ''' </summary>
    Public Shared Function ProtectPassword(ByVal password As String) As String
        If String.IsNullOrEmpty(password) Then Return password
        Return Convert.ToBase64String(ProtectedData.Protect(Encoding.UTF8.GetBytes(password), Nothing, DataProtectionScope.CurrentUser))
    End Function

    ''' <summary>
    ''' Reads back a password that ProtectPassword stored. A password that an earlier version saved
    ''' as plain text is returned as it is.
    ''' </summary>
    Public Shared Function UnprotectPassword(ByVal stored As String) As String
        If String.IsNullOrEmpty(stored) Then Return stored
        Try
            Return Encoding.UTF8.GetString(ProtectedData.Unprotect(Convert.FromBase64String(stored), Nothing, DataProtectionScope.CurrentUser))
        Catch ex As FormatException
            Return stored
        Catch ex As CryptographicException
            Return stored
        End Try
    End Function

#End Region

#Region "GetInfo"

    ''' <summary>
    ''' Retrieves Software Information
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub GetSoftware()
        WriteLog("Obtendo Aplicativos")
        SoftwareRoutines.GetSoftwareInfo()
        NewMainForm.SoftwareInfoRetrieved = True
    End Sub


    ''' <summary>
    ''' Retrieves Users and Group Information
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub GetUsersAndGroups()
        WriteLog("Obtendo Usuários e Grupos")
        UsersAndGroupsInfo.GetUsersAndGroups()
        NewMainForm.UsersAndGroupsInfoRetrieved = True
    End Sub
#End Region

    Public Shared Sub RunWMIQueryBuilder()

        ' The location is asked for once and saved to settings; declining either prompt leaves
        ' without launching anything.
        If String.IsNullOrEmpty(My.Settings.WMIQBLoc) Then
            If ConfirmAction("Local do Construtor de Consultas WMI não especificado.  Quer definir o local?") _
              = Windows.Forms.DialogResult.Yes Then
                Dim f As New OpenFileDialog
                If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    My.Settings.WMIQBLoc = f.FileName
                    My.Settings.Save()
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If
        If IO.File.Exists(My.Settings.WMIQBLoc) Then
            ' The tool's own path is quoted so it survives spaces.
            Process.Start(My.Settings.WMIQBLoc, Chr(34) & Application.ExecutablePath & Chr(34))
        Else
            MessageBox.Show("Não pôde achar o Construtor de Consulta WMI no local especificado (" & My.Settings.WMIQBLoc & ").  Por favor, cheque suas configurações.", "Arquivo não encontrado", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub


#Region "AD Functions"
    ''' <summary>
    ''' Returns a string containing the value of a directory entry
    ''' </summary>
    ''' <param name="srSearchResult">(SearchRequest)</param>
    ''' <param name="strPropertyName">The Directory entry that we want to be returne(String)</param>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Shared Function GetProperty(ByVal srSearchResult As SearchResult, _
                      ByVal strPropertyName As String) As String
        If srSearchResult.Properties.Contains(strPropertyName) Then
            ' Only the first value of a multi-valued property is returned; a missing property
            ' gives an empty string.
            Return srSearchResult.Properties(strPropertyName)(0).ToString
        Else
            Return String.Empty
        End If
    End Function

#End Region

#Region "Logging"

    ''' <summary>
    ''' Writes Log Information to File
    ''' </summary>
    ''' <param name="Message">What we want to write</param>
    ''' <remarks></remarks>
    Public Shared Sub WriteLog(ByVal Message As String)
        Dim logFolder As New DirectoryInfo(My.Settings.LogFileFolder)

        If Not logFolder.Exists Then
            logFolder.Create()
        End If

        Try
            ' The log is opened in append mode. Any write failure shows an error dialog on every
            ' call.
            Using objfile As New StreamWriter(My.Settings.LogFileFolder & "\" & My.Settings.LogFileName, True)
                ' The timestamp has a two-digit day, an abbreviated month name in the current
                ' culture, a four-digit year and 24-hour time.
                objfile.WriteLine(Format(Now, "dd MMM yyyy HH:mm:ss") & " - " & Message)
                objfile.Flush()
            End Using
        Catch ex As Exception
            ShowError(ex.Message)
        End Try


    End Sub


#End Region


#Region "Reports"
    ''' <summary>
    ''' Generates a Report
    ''' </summary>
    ''' <param name="typeofreport"></param>
    ''' <remarks></remarks>
    Public Shared Sub GenerateReport(ByVal typeofreport As String, ByVal comp As String)
        ' The folder is inside the format string, so a folder path containing { or } makes
        ' String.Format throw. If the XML file is missing, the method does nothing.
        Dim xmlfile As String = String.Format(My.Settings.XMLFileFolder & "\comp_{0}.xml", comp)

        ' Trust the local machine plz
        Dim XSLTS As New XsltSettings
        XSLTS.EnableDocumentFunction = True
        XSLTS = XsltSettings.TrustedXslt

        If File.Exists(xmlfile) Then

            Dim transform As New Xsl.XslCompiledTransform

            Using SFD As New System.Windows.Forms.SaveFileDialog
                With SFD
                    .AddExtension = True
                    ' Only lowercase "html" or "rtf" match; any other value shows no dialog.
                    Select Case typeofreport
                        Case "html"
                            .DefaultExt = "html"
                            .Title = "Salvando Relatório HTML"
                            .Filter = "HTML files (*.htm)|*.htm"

                            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                                Try
                                    ' The HTML stylesheet is read from the Relatorio subfolder,
                                    ' and the RTF one directly from the program's folder.
                                    transform.Load(AppDomain.CurrentDomain.BaseDirectory & "\Relatorio\XML-HTML.xslt")
                                    transform.Transform(xmlfile, .FileName)
                                    Process.Start(.FileName)
                                Catch ex As Exception
                                    ShowError(ex.Message)
                                End Try
                            End If

                        Case "rtf"
                            .DefaultExt = "rtf"
                            .Title = "Salvando Relatório RTF"
                            .Filter = "RTF files (*.rtf)|*.rtf"

                            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                                Try
                                    transform.Load(AppDomain.CurrentDomain.BaseDirectory & "\XML-RTF.xslt")
                                    transform.Transform(xmlfile, .FileName)
                                    Process.Start(.FileName)
                                Catch ex As Exception
                                    ShowError(ex.Message)
                                End Try

                            End If
                    End Select
                End With
            End Using
        End If

    End Sub
#End Region


#Region "Create WMI Object (Works on Server 2003)"
    ''' <summary>
    ''' (not used yet)
    ''' </summary>
    ''' <param name="command"></param>
    ''' <remarks></remarks>
    Public Shared Sub CreateRemoteProcess(ByVal command As String)
        Dim objConnection As New ManagementClass("Win32_Process")

        ' Set scope to the target machine
        With objConnection
            ' The process is created on the target through its root\cimv2 namespace, not locally.
            .Scope = New ManagementScope("\\" & NewMainForm.ComputerBeingScanned & _
                            "\root\cimv2")

            ' Call the Create method of Win32_Process with the given command line
            Dim inParams As ManagementBaseObject = _
                .GetMethodParameters("Create")
            inParams("CommandLine") = command
            Dim outParams As ManagementBaseObject = .InvokeMethod("Create", inParams, Nothing)
        End With
    End Sub
#End Region

#Region "Account Activity"
    ''' <summary>
    ''' Performs a bitwise AND between the value of userAccountControl and userAccountDisable.
    ''' If this is nonzero, the userAccountControl attribute specifies a disabled account.
    ''' (Good write up on the flags at http://www.selfadsi.org/user-attributes/userAccountControl.htm)
    ''' </summary>
    ''' <param name="userAccountControl"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function IsAccountActive(ByVal userAccountControl As Integer) As Boolean
        ' 2 is the ACCOUNTDISABLE bit. For example, 514 (512 + 2) gives False and 512 gives True.
        Const userAccountDisable As Integer = 2
        If (userAccountControl And userAccountDisable) > 0 Then
            Return False
        Else
            Return True
        End If
    End Function

#End Region

#Region "Exports"

    ''' <summary>
    ''' Checks the AD for the Machine
    ''' </summary>
    ''' <param name="target">Name of Computer</param>
    ''' <returns>Boolean to signal true or false</returns>
    ''' <remarks></remarks>
    Public Shared Function CheckADForMachine(ByVal target As String, Optional ByVal searchRoot As String = Nothing) As Boolean
        Dim found As Boolean = False

        WriteLog("Procurando no AD por " & target)
        NewMainForm.UpdateStatusStripLabel("Procurando no AD pela máquina, por favor, espere........")

        Dim srSearchResult As SearchResultCollection
        ' Without a search root this is the domain's naming context, such as "DC=corp,DC=example",
        ' so the search covers the whole domain.
        Dim strRoot As String = If(searchRoot, NewMainForm.RootLDAP.Properties("DefaultNamingContext").Value.ToString)
        ' The escaping makes * ( ) \ in a name match literally instead of being read as filter
        ' syntax.
        srSearchResult = SearchActiveDirectory(strRoot, _
                                                     "(&(objectClass=computer)(name=" & EscapeLdapFilterValue(target) & "))", _
                                                     DirectoryServices.SearchScope.Subtree)

        'Show message if computer not found
        If srSearchResult.Count = 0 Then
            MessageBox.Show(target & " não foi encontrado no AD", _
                            "Máquina não encontrada", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation, _
                            MessageBoxDefaultButton.Button1, _
                            MessageBoxOptions.ServiceNotification)
            NewMainForm.UpdateStatusStripLabel("Pronto")
            WriteLog("Máquina não encontrada no AD")
        Else
            found = True

            NewMainForm.ComputerBeingScanned = target
            Dim seResult As SearchResult
            ' When there are several matches, ComputerBeingScannedLDAPPath ends up as the last
            ' result's DN, while the dictionary keeps whichever DN was added first for that name.
            For Each seResult In srSearchResult
                NewMainForm.ComputerBeingScannedLDAPPath = GetProperty(seResult, "DistinguishedName")
                ' The check is needed because Dictionary.Add throws on a duplicate key, and the
                ' same computer can be looked up more than once.
                If Not NewMainForm.LdapPathDictionary.ContainsKey(target) Then
                    NewMainForm.LdapPathDictionary.Add(target, NewMainForm.ComputerBeingScannedLDAPPath)
                End If
            Next

            WriteLog(NewMainForm.ComputerBeingScanned & " foi encontrada no AD")
        End If
        srSearchResult.Dispose()

        Return found

    End Function

    ''' <summary>
    ''' Exports Results to Excel
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub GenerateExcelReport()
        ' Excel is shown to the user and left open; no workbook is saved or closed here.
        Dim XL As New Excel.Application
        Dim wb As Excel._Workbook
        With XL
            .Visible = True
            ' Turning alerts off stops Excel from prompting during the sheet operations.
            .DisplayAlerts = False
            wb = .Workbooks.Add
        End With

        ' Worksheets.Add without a Before or After argument inserts the new sheet in front of the
        ' active one, and each new sheet is then selected. The tabs therefore end up in reverse
        ' order, with lv_GPO first and lv_Summary last.
        ExportListViewToExcel(NewMainForm.lv_Summary, wb, XL)

        ExportListViewToExcel(NewMainForm.lv_Services, wb, XL)

        ExportListViewToExcel(NewMainForm.lv_Processes, wb, XL)

        ExportListViewToExcel(NewMainForm.lv_Updates, wb, XL)

        ExportListViewToExcel(NewMainForm.lv_Env, wb, XL)

        ExportListViewToExcel(NewMainForm.lv_Software, wb, XL)

        ExportListViewToExcel(NewMainForm.lv_UsersGroups, wb, XL)

        ExportListViewToExcel(NewMainForm.lv_Codecs, wb, XL)

        ExportListViewToExcel(NewMainForm.lv_Disks, wb, XL)

        ExportListViewToExcel(NewMainForm.lv_Startup, wb, XL)

        ExportListViewToExcel(NewMainForm.lv_GPO, wb, XL)

    End Sub

    ''' <summary>
    ''' Generic Function for exporting View to Excel
    ''' </summary>
    ''' <param name="MyListView"></param>
    ''' <param name="wb"></param>
    ''' <param name="XL"></param>
    ''' <remarks></remarks>
    Public Shared Sub ExportListViewToExcel(ByVal MyListView As ListView, ByVal wb As Excel._Workbook,
                                            ByVal XL As Excel.Application)

        ' Empty views produce no sheet.
        If MyListView.Items.Count = 0 Then
            Exit Sub ' No need to process
        End If

        Dim myexcelsheet As Excel.Worksheet = wb.Worksheets.Add
        ' XL.Range and XL.Cells below address the active sheet, so this sheet must be selected
        ' before any cell is written.
        myexcelsheet.Select()
        ' The sheet takes the control's name. Excel rejects names longer than 31 characters and
        ' duplicates within a workbook.
        myexcelsheet.Name = MyListView.Name

        ' Add Columns
        For i As Integer = 0 To MyListView.Columns.Count - 1
            ' Columns are capped at 255, indexes 0 to 254.
            If i > 254 Then
                ShowError("Muitas colunas adicionadas")
                Exit For
            End If
            'set column index variable for Excel column addressing
            'we can use the i variable, but that's 0 based unlike Excel
            Dim sIndex As Short = CType(i, Short)

            'set column letter variable for Excel column addressing
            'start with the first letter
            Dim sLetter As String = ChrW(97 + sIndex)

            'if the col count is greater than 26 (ie. A-Z), then we
            'have to use a double letter for Excel column addressing.
            'This bit of code takes care of this.
            Dim iCount As Integer = 0
            While sIndex > 25
                sIndex -= 26
                iCount += 1
            End While
            'The first letter is a higher value than 'a'
            If iCount > 0 Then
                sLetter = ChrW(96 + iCount) & ChrW(97 + sIndex)
            End If

            'get the needed range
            Dim rg As Excel.Range = XL.Range(sLetter & "1")

            'set the range value to the column text
            rg.Value = MyListView.Columns(i).Text

            'Set the header to Bold
            rg.Font.Bold = True

            'set the interior color
            Dim interior As Excel.Interior = rg.Interior
            ' 15 is grey in the default palette, Pattern 1 is a solid fill, and -4105 is Excel's
            ' automatic colour.
            interior.ColorIndex = 15
            interior.Pattern = 1
            interior.PatternColorIndex = -4105

        Next

        ' Row 1 holds the headers, so item 0 goes in row 2. The counter is a Short, so a view with
        ' more than 32766 items overflows.
        For i As Short = 2 To MyListView.Items.Count + 1
            Dim item As ListViewItem = MyListView.Items(i - 2)

            For j As Integer = 0 To item.SubItems.Count - 1

                If j > 254 Then
                    ShowError("Muitas colunas adicionadas")
                    Exit For
                End If
                'set column index variable for Excel column addressing
                'we can use the j variable, but that's 0 based unlike Excel
                Dim sIndex As Short = CType(j, Short)

                'set column letter variable for Excel column addresing
                'start with the first letter
                Dim sLetter As String = ChrW(97 + sIndex)

                'if the col count is greater than 26 (ie. A-Z), then we
                'have to use a double letter for Excel column addressing.
                'This bit of code takes care of this.
                Dim iCount As Integer = 0
                While sIndex > 25
                    sIndex -= 26
                    iCount += 1
                End While
                'first letter is higher than a
                If iCount > 0 Then
                    sLetter = ChrW(96 + iCount) & ChrW(97 + sIndex)
                End If

                'get the needed range
                Dim rg As Excel.Range = XL.Range(sLetter & i)

                'set the range value to the item subitem text
                rg.Value = item.SubItems(j).Text

            Next
        Next

        ' The AutoFit applies to the active sheet, which is the one just filled.
        XL.Cells.Select()
        XL.Cells.EntireColumn.AutoFit()

    End Sub

#End Region

#Region "Display Error"
    ''' <summary>
    ''' Convenience method to Display Error Messages
    ''' </summary>
    ''' <param name="msg">Error Message</param>
    ''' <remarks></remarks>
    Public Shared Sub ShowError(ByVal msg As String)
        MessageBox.Show(msg, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

#End Region

#Region "Google Support"

    ''' <summary>
    ''' Search Google
    ''' </summary>
    ''' <param name="searchstring"></param>
    ''' <remarks></remarks>
    Public Shared Sub SearchGoogle(ByVal searchstring As String)
        Process.Start("http://www.google.com/search?hl=en&q=" & searchstring & "&btnG=Google+Search&meta=")
    End Sub
#End Region

#Region "GetSoftware"

    Public Shared Sub GetOtherData()
        With My.Settings
            If .ScanServices Then GetServices()
            If .ScanProcesses Then GetProcesses()
            If .ScanUpdates Then GetUpdates()
            If .ScanEnv Then GetEnvironmentVariables()
            If .ScanCodecs Then GetCodecs()
            If .ScanSoftware Then GetSoftware()
            If .ScanUsers Then GetUsersAndGroups()
            ' Disk, startup and GPO details are gathered by routines on the main form itself.
            If .ScanDisks Then NewMainForm.GetDiskDetails()
            If .ScanStartup Then NewMainForm.GetStartupItems()
            If .ScanGPOs Then NewMainForm.GetGPOInfo()
        End With
    End Sub
#End Region

#Region "Add to Favourites"
    ''' <summary>
    ''' Add the AD PATH to the App Key for this computer
    ''' and then show it in the Favourites Listview
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub AddToFavourites()

        Dim regkey As Microsoft.Win32.RegistryKey = Nothing


        With Microsoft.Win32.Registry.CurrentUser

            Try

                ' The same key string appears in DeleteFavourite and ScanFavourite, and all three
                ' must stay identical. OpenSubKey returns Nothing when the key is missing, which
                ' leads to the create below.
                regkey = .OpenSubKey("Software\\Prirator Control\\Favourites", True)

            Catch ex As Exception
                ShowError(ex.Message)
            End Try
            If regkey Is Nothing Then
                regkey = .CreateSubKey("Software\\Prirator Control\\Favourites")
            End If
            Try

                ' Each value name is a computer name and its data is that computer's LDAP path.
                regkey.SetValue(NewMainForm.ComputerBeingScanned, NewMainForm.ComputerBeingScannedLDAPPath)

                regkey.Close()
            Catch ex As Exception
                ShowError(ex.Message)
            End Try
            ListViewHandler.GetFavourites()
        End With


    End Sub
#End Region

#Region "Delete Favourites"
    ''' <summary>
    ''' Self Explanatory really
    ''' </summary>
    ''' <param name="fav"></param>
    ''' <remarks></remarks>
    Public Shared Sub DeleteFavourite(ByVal fav As String)
        ' Both the key and the value must exist; otherwise this call or DeleteValue throws.
        Dim regkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\\Prirator Control\\Favourites", True)
        regkey.DeleteValue(fav)
        regkey.Close()
        ListViewHandler.GetFavourites()
    End Sub

#End Region

#Region "Scan Favourite"


    ''' <summary>
    ''' Just gets the needed details and calls the main scan routine
    ''' </summary>
    ''' <param name="target"></param>
    ''' <remarks></remarks>
    Public Shared Sub ScanFavourite(ByVal target As String)
        NewMainForm.ComputerBeingScanned = target
        ' Get the LdapPath for the Scan
        Dim regkey As Microsoft.Win32.RegistryKey = Nothing
        With Microsoft.Win32.Registry.CurrentUser
            regkey = .OpenSubKey("Software\\Prirator Control\\Favourites", True)
            ' A favourite with no stored value makes ToString throw.
            NewMainForm.ComputerBeingScannedLDAPPath = regkey.GetValue(NewMainForm.ComputerBeingScanned).ToString
            If Not NewMainForm.LdapPathDictionary.ContainsKey(NewMainForm.ComputerBeingScanned) Then
                NewMainForm.LdapPathDictionary.Add(NewMainForm.ComputerBeingScanned, NewMainForm.ComputerBeingScannedLDAPPath)
            End If

            regkey.Close()


        End With

        ' The LDAP path must be set before the scan starts.
        NewMainForm.TryMachineScan()

    End Sub
#End Region

#Region "Open Explorer"

    Public Shared Sub OpenExplorer(ByVal lv As ListView)

        ' Only rows in the summary's share and mapped drive groups open; a selection is
        ' required.
        Select Case lv.SelectedItems(0).Group.Header
            Case "Compartilhamentos"
                Try
                    ' For shares, the row text is the share name on the target. For mapped drives,
                    ' column 1 already holds the full path.
                    Process.Start("EXPLORER.EXE", " \\" & NewMainForm.ComputerBeingScanned & "\" & lv.SelectedItems(0).Text)
                Catch ex As Exception
                    ShowError("Erro ao abrir caminho")
                End Try
            Case "Unidades Mapeadas"
                Try
                    Process.Start("EXPLORER.EXE", lv.SelectedItems(0).SubItems(1).Text)
                Catch ex As Exception
                    ShowError("Erro ao abrir caminho")
                End Try
        End Select
    End Sub
#End Region

#Region "Change Password"
    Public Shared Sub ChangeLocalAdminPassword()
        Dim NewPasswordForm As New ResetLocalAdminPasswordForm
        Dim NewPassword As String = String.Empty

        With NewPasswordForm
            .tb_AdminPassword1.Focus()
            .Text = "Entre com a senha"
            .StartPosition = FormStartPosition.CenterScreen
            .ShowDialog(NewMainForm)
            If .DialogResult = Windows.Forms.DialogResult.OK Then

                ' Only the second box's text is used as the new password.
                NewPassword = .tb_AdminPassword2.Text
                .Close()
                Using New CursorKeeper(Cursors.WaitCursor)
                    Try

                        Dim objItem As Management.ManagementObject
                        Dim objNewUser As DirectoryServices.DirectoryEntry

                        For Each objItem In NewMainForm.WW.RunQuery _
                            ("Select * From Win32_UserAccount Where Domain = '" & EscapeWqlValue(NewMainForm.ComputerBeingScanned) & "'")

                            ' The built-in Administrator account always has a SID ending in RID
                            ' 500, so it is found even if it has been renamed.
                            If objItem.Item("SID").ToString.StartsWith("S-1-5-") _
                                And objItem.Item("SID").ToString.EndsWith("-500") Then

                                objNewUser = New DirectoryServices.DirectoryEntry("WinNT://" & NewMainForm.ComputerBeingScanned _
                                    & "/" & objItem("Name").ToString & ",user")

                                Using objNewUser
                                    objNewUser.Invoke("SetPassword", New Object() {NewPassword})
                                    objNewUser.CommitChanges()

                                    MessageBox.Show("Reiniciando a Senha", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End Using

                            End If
                        Next

                    Catch ex As Exception
                        ShowError(ex.Message)
                    End Try 'Try block
                End Using
            End If 'DialogResult
        End With 'Reset Form

    End Sub

#End Region

#Region "Active Directory"
    ''' <summary>
    ''' Perform an AD Search with Specific Starting Path
    ''' This override also sets Sorting Values
    ''' </summary>
    ''' <param name="path">Sets the path for the search.  For Global Catalog search use GC://server_FQDN/search_DN.</param>
    ''' <param name="filter">Sets the search filter for the search.</param>
    ''' <param name="searchscope">(SearchScope)</param>
    ''' <param name="propstoload">(String)</param>
    ''' <returns>SearchResultsCollection: A collection of SearchResult objects representing the search results.</returns>
    ''' <remarks></remarks>
    Public Overloads Shared Function SearchActiveDirectory(ByVal path As String, _
                                    ByVal filter As String, _
                                    ByVal searchscope As SearchScope, _
                                    ByVal sortby As String, _
                                    ByVal sortdirection As SortDirection, _
                                    ByVal ParamArray propstoload As String()) _
                                   As SearchResultCollection

        Using entrypath As New DirectoryEntry("LDAP://" & path)

            Using dsSearcher As New DirectorySearcher(entrypath)
                With dsSearcher
                    For Each strProperty As String In propstoload
                        .PropertiesToLoad.Add(strProperty)
                    Next
                    ' A non-zero PageSize turns on paged searching, so results beyond the server's
                    ' size limit are still returned in pages.
                    .PageSize = 1000
                    .SearchScope = searchscope
                    ' An empty filter leaves the searcher's default, which matches every object.
                    If Not String.IsNullOrEmpty(filter) Then .Filter = filter
                    ' Sorting is requested from the server only when a sort property is given.
                    If Not String.IsNullOrEmpty(sortby) Then
                        .Sort.PropertyName = sortby
                        .Sort.Direction = sortdirection
                    End If
                End With
                Return dsSearcher.FindAll()
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Perform an AD Search with Specific Starting Path
    ''' </summary>
    ''' <param name="path">Sets the path for the search.  For Global Catalog search use GC://server_FQDN/search_DN.</param>
    ''' <param name="filter">Sets the search filter for the search.</param>
    ''' <param name="searchscope">(SearchScope)</param>
    ''' <param name="propstoload"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Shared Function SearchActiveDirectory(ByVal path As String, _
                                                           ByVal filter As String, _
                                                           ByVal searchscope As SearchScope, _
                                                           ByVal ParamArray propstoload As String()) _
                                                           As SearchResultCollection

        Using entrypath As New DirectoryEntry("LDAP://" & path)

            Using dsSearcher As New DirectorySearcher(entrypath)
                With dsSearcher
                    For Each strProperty As String In propstoload
                        .PropertiesToLoad.Add(strProperty)
                    Next
                    .PageSize = 1000
                    .SearchScope = searchscope
                    If Not String.IsNullOrEmpty(filter) Then .Filter = filter
                End With
                Return dsSearcher.FindAll()
            End Using
        End Using

    End Function


    ''' <summary>
    ''' Perform an AD Search with Specific Starting Path (No Properties Specified)
    ''' </summary>
    ''' <param name="path">Sets the path for the search.  For Global Catalog search use GC://server_FQDN/search_DN.</param>
    ''' <param name="filter">Sets the search filter for the search.</param>
    ''' <param name="searchscope">(SearchScope)</param>
    ''' <returns>SearchResultsCollection: A collection of SearchResult objects representing the search results.</returns>
    ''' <remarks></remarks>
    Public Overloads Shared Function SearchActiveDirectory(ByVal path As String, _
                                                           ByVal filter As String, _
                                                           ByVal searchscope As SearchScope) _
                                                           As SearchResultCollection

        Using entrypath As New DirectoryEntry("LDAP://" & path)

            Using dsSearcher As New DirectorySearcher(entrypath)
                With dsSearcher
                    .SearchScope = searchscope
                    .PageSize = 1000
                    If Not String.IsNullOrEmpty(filter) Then .Filter = filter
                End With
                Return dsSearcher.FindAll()
            End Using
        End Using


    End Function

    ''' <summary>
    ''' Perform an AD Search with Specific Starting Path (No Filter Specified)
    ''' </summary>
    ''' <param name="path">Sets the path for the search.  For Global Catalog search use GC://server_FQDN/search_DN.</param>
    ''' <param name="searchscope">(SearchScope)</param>
    ''' <param name="propstoload">(String)</param>
    ''' <returns>SearchResultsCollection: A collection of SearchResult objects representing the search results.</returns>
    ''' <remarks></remarks>
    Public Overloads Shared Function SearchActiveDirectory(ByVal path As String, ByVal searchscope As SearchScope, ByVal ParamArray propstoload As String()) As SearchResultCollection

        Using entrypath As New DirectoryEntry("LDAP://" & path)
            Using dsSearcher As New DirectorySearcher(entrypath)
                With dsSearcher
                    For Each strProperty As String In propstoload
                        .PropertiesToLoad.Add(strProperty)
                    Next
                    .PageSize = 1000
                    .SearchScope = searchscope
                End With
                Return dsSearcher.FindAll()
            End Using

        End Using

    End Function
#End Region

#Region "Sync Description"

    Public Shared Sub SyncComputerDescription(ByVal direction As String)

        ' These reads depend on fixed row positions: item 2 of the Active Directory group and item
        ' 4 of the OS group in lv_Summary. Both run before the prompt, so a missing row throws
        ' even if the user would have declined.
        Dim sADDescription As String = NewMainForm.lv_Summary.Groups("lvg_Diretório Ativo").Items(2).SubItems(1).Text
        Dim sWMIDescription As String = NewMainForm.lv_Summary.Groups("lvg_Sistema Operacional").Items(4).SubItems(1).Text
        If ConfirmAction("Tem certeza de que quer sincronizar as descrições?") = Windows.Forms.DialogResult.Yes Then
            ' The direction is compared upper-cased, so "to ad" and "To AD" both match.
            Select Case direction.ToUpper(System.Globalization.CultureInfo.CurrentCulture)

                Case "TO AD"

                    Dim AD As New DirectoryServices.DirectoryEntry("LDAP://" & NewMainForm.ComputerBeingScannedLDAPPath)
                    ' A DirectoryEntry lists only attributes that have a value. When the computer
                    ' has no AD description, Contains is False and nothing is written.
                    If AD.Properties.Contains("Description") Then
                        Try
                            AD.Properties("Description")(0) = sWMIDescription
                            AD.CommitChanges()
                        Catch ex As Exception
                            ShowError(ex.Message)
                        End Try

                    End If

                Case "FROM AD"
                    Dim managObj As Management.ManagementObject
                    For Each managObj In NewMainForm.WW.OSInfo
                        Try
                            ' Description is a writable property of Win32_OperatingSystem; Put
                            ' sends the change to the target.
                            managObj("Description") = sADDescription
                            managObj.Put()
                        Catch ex As Exception
                            ShowError(ex.Message)
                        End Try

                    Next

            End Select

        End If

    End Sub

#End Region

#Region "Export Eventlogs"
    Public Shared Sub ExportEventLogs(ByVal log As String)
        Dim myOutParam As ManagementBaseObject = Nothing
        Dim myInParam As ManagementBaseObject = Nothing
        Dim obj As Management.ManagementObject
        For Each obj In NewMainForm.WW.GetEventLogs(log)
            myInParam = obj.GetMethodParameters("BackupEventlog")
            ' BackupEventlog writes on the target machine, so C:\ here is the same folder that is
            ' reached below as \\target\c$.
            myInParam("ArchiveFileName") = "C:\" & obj("LogFileName").ToString & ".evt"
            ' An existing archive is deleted first because BackupEventlog will not overwrite a
            ' file that is already there.
            If IO.File.Exists("\\" & NewMainForm.ComputerBeingScanned & "\c$\" & obj("LogFileName").ToString & ".evt") Then
                Try
                    IO.File.Delete("\\" & NewMainForm.ComputerBeingScanned & "\c$\" & obj("LogFileName").ToString & ".evt")
                Catch ex As IO.IOException
                    ShowError(ex.Message)
                End Try
            End If

            Try
                myOutParam = obj.InvokeMethod("BackupEventlog", myInParam, Nothing)
            Catch ex As Management.ManagementException
                ShowError("evtmanagement:" & ex.Message)
            End Try

        Next
        ' This opens the target's c$ share, where the backups were written.
        Process.Start("EXPLORER.EXE", " \\" & NewMainForm.ComputerBeingScanned & "\c$")
    End Sub

#End Region

#Region "Wake on Lan"

    Public Shared Sub TryWakeOnLan(ByVal WakeOnLanTarget As String)

        ' The MAC address comes from the DHCP server's lease records, so a server must be
        ' configured.
        If String.IsNullOrEmpty(My.Settings.DHCPServer) Then
            MessageBox.Show("Por favor, entre um Servidor DHCP nas opções", "Nenhum Servidor DHCP especificado", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            Dim MACaddress As String = GetMACAddress(My.Settings.DHCPServer, WakeOnLanTarget)
            If Not String.IsNullOrEmpty(MACaddress) Then
                Try
                    Dim WOL As New WakeOnLan
                    WOL.macAddress = MACaddress
                    WOL.wakeIt()
                Catch ex As Exception
                    ShowError(ex.Message)
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Gets the MAC Address
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Function GetMACAddress(ByVal DHCPServer As String, ByVal client As String) As String
        Dim clientInfoInput As DHCPClient.DHCP_SEARCH_INFO
        Dim err As Integer
        Dim ptrClientInfo As IntPtr
        Dim clientInfo As DHCPClient.DHCP_CLIENT_INFO

        Dim clientName As String = String.Empty
        Dim strMAC As String

        'Get the client name
        Try
            ' If name resolution fails, clientName stays empty, the DHCP lookup fails, and the
            ' user is asked for a MAC instead.
            clientName = GetHostEntry(client).HostName
        Catch ex As Exception
            'Do nothing
        End Try ' It probably failed because the Host is not a AD Member

        'Construct the DHCP Client Search Data Structure (search by client name)
        clientInfoInput.SearchType = 2
        clientInfoInput.ClientName = clientName

        'Invoke the API call
        err = DHCPClient.DhcpGetClientInfo(My.Settings.DHCPServer, clientInfoInput, ptrClientInfo)
        If err = 0 And Not ptrClientInfo = IntPtr.Zero Then
            'Everything Fine, we can extract the MAC Address
            clientInfo = CType(Marshal.PtrToStructure(ptrClientInfo, GetType(DHCPClient.DHCP_CLIENT_INFO)), DHCPClient.DHCP_CLIENT_INFO)
            'Get  MAC String
            strMAC = String.Format("{0:x2}-{1:x2}-{2:x2}-{3:x2}-{4:x2}-{5:x2}", _
                                    Marshal.ReadByte(clientInfo.ClientHardwareAddress.Data, 0), _
                                    Marshal.ReadByte(clientInfo.ClientHardwareAddress.Data, 1), _
                                    Marshal.ReadByte(clientInfo.ClientHardwareAddress.Data, 2), _
                                    Marshal.ReadByte(clientInfo.ClientHardwareAddress.Data, 3), _
                                    Marshal.ReadByte(clientInfo.ClientHardwareAddress.Data, 4), _
                                    Marshal.ReadByte(clientInfo.ClientHardwareAddress.Data, 5))


        Else
            'Error occured, ask the user
            If ConfirmAction("Incapaz de obter endereço MAC. Quer entrar manualmente com um?") = DialogResult.Yes Then
                strMAC = GetMacAddressFromUser()
            Else
                strMAC = String.Empty
            End If
        End If
        Return strMAC

    End Function

    ''' <summary>
    ''' Just asks the user for a MAC if we cant figure it
    ''' out from the system
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function GetMacAddressFromUser() As String
        Dim answer As String

        answer = InputBox("Por favor, entre com um endereço MAC (separado por pontos)", _
                          "Entre com o Endereço MAC")

        ' The pattern requires six hyphen-separated pairs of uppercase hex digits, such as
        ' 00-1A-2B-3C-4D-5E. Lowercase letters or other separators return an empty string.
        If Not String.IsNullOrEmpty(answer) AndAlso _
           Text.RegularExpressions.Regex.IsMatch(answer, “^[0-9A-F]{2}-[0-9A-F]{2}-[0-9A-F]{2}-[0-9A-F]{2}-[0-9A-F]{2}-[0-9A-F]{2}$”) Then
            Return answer
        Else
            ' An empty result makes TryWakeOnLan skip sending.
            Return String.Empty
        End If

    End Function

#End Region

#Region "Remote Command"

    ''' <summary>
    ''' Runs a command on the remote machine with the remote execution tool
    ''' </summary>
    ''' <param name="commandstring"></param>
    ''' <remarks></remarks>
    Public Shared Sub RunRemoteCommand(ByVal commandstring As String)
        If Not IO.File.Exists(My.Settings.RemoteExecuteLocation) Then
            MessageBox.Show("rctrlx.exe não pôde ser encontrado. Por favor, verifique suas configurações.", "Arquivo não encontrado", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Using proc As New Process
                With proc.StartInfo
                    .CreateNoWindow = True
                    .FileName = My.Settings.RemoteExecuteLocation
                    ' The command text is appended unquoted after /app, so everything from there
                    ' on is passed as given.
                    .Arguments = NewMainForm.ComputerBeingScanned & " /i /d /s /app " & commandstring
                    .UseShellExecute = True
                    .WindowStyle = ProcessWindowStyle.Normal
                    .RedirectStandardOutput = False
                    .RedirectStandardInput = False
                End With
                proc.Start()
            End Using
        End If
    End Sub

#End Region

#Region "WMI Routines"

    Public Shared Function GetRegistryStringValueWMI(ByVal intRegistryHive As Microsoft.Win32.RegistryHive _
                                                         , _
                                                         ByVal strSubKeyName As String _
                                                         , _
                                                         ByVal strValueName As String) _
                                                        As String

        'Retrieving the registry is a similar process as setting the registry but instead requires a few extra steps.
        'First, create the management scope on the remote machine. The scope for the remote registry must
        'be on the root\default namespace. Second, create a management object referencing the
        'StdRegProv object on the remote machine. Third, obtain the input parameters for the 
        'GetStringValue Method. This method is used to obtain the value of a string type of setting in the 
        'Windows registry. The input parameters are hDefKey, sSubKeyName and sValueName. Finally, obtain the 
        'output parameters for the invoke since they will contain the output values of the registry string.
        'In this example the output values are stored in sValue.

        Dim oInParams As Management.ManagementBaseObject, _
            oOutParams As Management.ManagementBaseObject

        'Initialize the string to be returned
        Dim strReturnValue As String = String.Empty

        'Initialize the scope
        Dim regScope As New Management.ManagementScope( _
                                "\\" & NewMainForm.ComputerBeingScanned & _
                                "\root\default", _
                                NewMainForm.WW.WMIConnectionOptions)

        Try
            ' After trimming, an empty subkey returns an empty string without any WMI call.
            strSubKeyName = strSubKeyName.Trim
            strValueName = strValueName.Trim

            If strSubKeyName.Length > 0 Then


                'Create ManagementClass object and set its scope to the RegistryProvider on the remote machine
                Dim classStdRegProv As New Management.ManagementClass("StdRegProv")

                'Associate the defined management scope to the StdRegProv instance
                classStdRegProv.Scope = regScope

                'Create in-parameters object for invoking the GetStringValue() WMI Method
                'and set the values for each parameter in the method. Then invoke the 
                'method to retrieve the registry string value for the entry defined.
                oInParams = classStdRegProv.GetMethodParameters("GetStringValue")

                With oInParams
                    ' Conversion.Hex writes the hive's 32-bit pattern, so
                    ' RegistryHive.LocalMachine becomes "80000002", the same digits as the hklm
                    ' field that the other StdRegProv calls parse.
                    .SetPropertyValue("hDefKey", CLng("&H" & Conversion.Hex(intRegistryHive)))
                    .SetPropertyValue("sSubKeyName", strSubKeyName)
                    .SetPropertyValue("sValueName", strValueName)
                End With

                oOutParams = classStdRegProv.InvokeMethod("GetStringValue", _
                                                        oInParams, _
                                                        Nothing)

                'Check to see if any errors occured
                Dim RegistryOutputValue As UInt32 = oOutParams.Properties("ReturnValue").Value

                ' Only a ReturnValue of 0 reads sValue; any other code leaves the empty string.
                If RegistryOutputValue = 0 Then
                    strReturnValue = oOutParams.Properties("sValue").Value
                End If

                'Release Resources
                oOutParams = Nothing

                classStdRegProv = Nothing

            End If
        Catch ex As Exception 'The catch does not do anything with the error it simply displays
            'the type of error that occured
            Dim strError As String = "Ocorreu uma exceção: " & ex.ToString & vbCrLf

            ' The loop rebinds ex to each inner exception in turn until the chain ends.
            While Not ex.InnerException Is Nothing
                strError &= vbCrLf & "--- Exceção interna ---" & vbCrLf
                strError &= "Exceção interna reportada: " & ex.InnerException.ToString & _
                    vbCrLf 'If there is more information include that also so we can
                ex = ex.InnerException  'diagnose the source of the exception better
            End While

            ShowError(strError)
        End Try

        'Return value of the registry string setting
        Return strReturnValue

    End Function
#End Region

#Region "Query Helpers"

    ''' <summary>
    ''' Escapes a value for use inside an LDAP search filter
    ''' </summary>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function EscapeLdapFilterValue(ByVal value As String) As String
        If String.IsNullOrEmpty(value) Then Return value
        ' The backslash must be replaced first; otherwise the backslashes added by the later
        ' replacements would be escaped again. For example "a*b" becomes "a\2ab" and "x(1)"
        ' becomes "x\281\29".
        Return value.Replace("\", "\5c").Replace("*", "\2a").Replace("(", "\28").Replace(")", "\29").Replace(vbNullChar, "\00")
    End Function

    ''' <summary>
    ''' Escapes a value for use inside a quoted WQL string
    ''' </summary>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function EscapeWqlValue(ByVal value As String) As String
        If String.IsNullOrEmpty(value) Then Return value
        ' Backslash goes first for the same reason: "O'Neil" becomes "O\'Neil" and "a\b" becomes
        ' "a\\b".
        Return value.Replace("\", "\\").Replace("'", "\'")
    End Function

#End Region

End Class
