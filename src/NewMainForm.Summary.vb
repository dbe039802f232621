' Builds the Summary tab for the machine being scanned. It clears the summary ListView and the
' shared DataSet, creates one group per area, then fills each group from the WW query collections,
' Active Directory, a mapped-drive helper and printer lookups. Each area runs in its own Try
' block, so a failed query is logged through WriteLog and the next area still runs. Some areas
' depend on earlier ones: available RAM is read before the computer rows, and the OS version and
' service pack read in the OS area decide how the CPU area reports cores. When RunLocal is set,
' Active Directory is skipped and mapped drives and printers come from local sources.
Imports TaskScheduler
Imports Microsoft.Win32
Imports System.Management
Imports System.DirectoryServices
Imports System.Net
Imports System.IO
Imports System.Security.Principal
Imports System.DirectoryServices.ActiveDirectory
Imports System.Drawing.Printing


Partial Public Class NewMainForm
    Inherits Form

#Region "Get Class Info"

    'Gets all sections of the system summary
    Private Sub GetSummaryInfo()
        ' Filled only in the remote branch of the mapped-drive area, from the helper's
        ' name-to-path dictionary.
        Dim mappedDrives As Collections.Generic.Dictionary(Of String, String)
        WriteLog("Obtendo informação resumida de processo para " & Me.ComputerBeingScanned)

        lv_Summary.Items.Clear()      'Remove all items from the ListView
        lv_Summary.Groups.Clear()     'Remove all groups from the ListView
        ' Also drops anything left from an earlier scan, so every call rebuilds the summary from
        ' scratch.
        ds_AllData.Tables.Clear()     'Remove all DataTables from the DataSet to deal with different numbers of drives, optical drives, network cards, etc.

        ' Add the columns and groups to the listviews
        ListViewHandler.AddListViewColumns()
        Dim lv As ListView = lv_Summary
        ' Every group is created before any area runs, and each area writes only into its own
        ' group, so one area failing does not affect where later rows go.
        Dim grp_WMIComp As ListViewGroup = ListViewHandler.CreateGroup("Computador", lv)
        Dim grp_ADcomp As ListViewGroup = ListViewHandler.CreateGroup("Diretório Ativo", lv)
        Dim grp_BIOSinfo As ListViewGroup = ListViewHandler.CreateGroup("BIOS", lv)
        Dim grp_AssetTag As ListViewGroup = ListViewHandler.CreateGroup("Patrimônio", lv)
        Dim grp_Sensors As ListViewGroup = ListViewHandler.CreateGroup("Saúde do Equipamento", lv)
        Dim grp_OSinfo As ListViewGroup = ListViewHandler.CreateGroup("Sistema Operacional", lv)
        Dim grp_CPUinfo As ListViewGroup = ListViewHandler.CreateGroup("Processador", lv)
        Dim grp_VGAinfo As ListViewGroup = ListViewHandler.CreateGroup("Gráficos", lv)
        Dim grp_MM As ListViewGroup = ListViewHandler.CreateGroup("Multimídia", lv)
        Dim grp_NICinfo As ListViewGroup = ListViewHandler.CreateGroup("Rede", lv)
        Dim grp_Drives As ListViewGroup = ListViewHandler.CreateGroup("Unidades Locais", lv)
        Dim grp_CDROMS As ListViewGroup = ListViewHandler.CreateGroup("Unidades Ópticas", lv)
        Dim grp_Shares As ListViewGroup = ListViewHandler.CreateGroup("Compartilhamentos", lv)
        Dim grp_Mapped As ListViewGroup = ListViewHandler.CreateGroup("Unidades Mapeadas", lv)
        Dim grp_Printers As ListViewGroup = ListViewHandler.CreateGroup("Impressoras", lv)


        Dim TotalMB_string As String
        Dim numAvailMB As Int64 = 0
        ' Stays empty when no computer record is returned or the role code is outside 0 to 5, and
        ' the Domain Role row then shows a blank value.
        Dim DomainRole As String = String.Empty
        ' Set in the OS area and read again in the CPU area, so the OS area must run first; if it
        ' fails, this stays empty and the CPU area shows its not-available text.
        Dim OSversion As String = String.Empty
        Dim AvailMB_string As String = String.Empty
        ' One loop variable is reused by every WMI loop in the method.
        Dim obj As ManagementObject

        Try
            ' Both paths are always tested because And does not short-circuit. File.Exists returns
            ' False rather than throwing when the admin share cannot be reached, so an unreachable
            ' machine is treated the same as one without the tool.
            If Not File.Exists("\\" & computername & "\c$\Program Files (x86)\Prirator Control\Prirator Control.exe") And Not File.Exists("\\" & computername & "\c$\Program Files\Prirator Control\Prirator Control.exe") Then
                MsgBox("Gerenciamento Remoto indisponível, sistema não possuí Prirator Control instalado.", MsgBoxStyle.Information, "Aviso")
                ' Application.Exit does not stop this method by itself, so the Exit Sub below is
                ' what prevents the rest of the summary from running.
                Application.Exit()
                Exit Sub
            End If

            ' Get RAM
            For Each obj In WW.MemoryInfo
                ' Only the last record's value is kept. This has to run before the computer loop,
                ' which shows AvailMB_string in its Available RAM row.
                numAvailMB = obj("AvailableMBytes")
                AvailMB_string = numAvailMB.ToString + " MB"
            Next

            ' Get Computer Info
            For Each obj In WW.SummaryInfo
                ListViewHandler.AddListViewItem(lv, "ico_Computer", grp_WMIComp, "Nome Computador", New String() {obj("Name")})
                ListViewHandler.AddListViewItem(lv, "ico_Computer", grp_WMIComp, "Fabricante", New String() {obj("Manufacturer")})
                ListViewHandler.AddListViewItem(lv, "ico_Computer", grp_WMIComp, "Modelo", New String() {obj("Model")})
                ListViewHandler.AddListViewItem(lv, "ico_Computer", grp_WMIComp, "Fator de Forma", New String() {obj("Description")})
                ListViewHandler.AddListViewItem(lv, "ico_Computer", grp_WMIComp, "Tipo de Sistema", New String() {obj("SystemType")})
                ' The owner row is skipped when the value is Nothing or empty, so that row appears
                ' only on machines that report an owner.
                If Not String.IsNullOrEmpty(obj("PrimaryOwnerName")) Then
                    ListViewHandler.AddListViewItem(lv, "ico_info", grp_WMIComp, "Proprietário Primário", New String() {obj("PrimaryOwnerName")})
                End If
                Dim numMB As Int64 = obj("TotalPhysicalMemory")
                ' TotalPhysicalMemory is in bytes; dividing twice by 1024 gives MB, e.g.
                ' 8589934592 becomes 8192, shown as "8192 MB".
                Dim formattedMB As String = Math.Round(numMB / 1024 / 1024, 0)
                TotalMB_string = formattedMB & " MB"
                ListViewHandler.AddListViewItem(lv, "ico_ram", grp_WMIComp, "RAM Total", New String() {TotalMB_string})
                ListViewHandler.AddListViewItem(lv, "ico_ram", grp_WMIComp, "Total RAM disponível", New String() {AvailMB_string})
                ListViewHandler.AddListViewItem(lv, "ico_network", grp_WMIComp, "Domínio de Logon", New String() {obj("Domain")})
                ' Only the role name is kept here; the row is added once after the loop, so with
                ' several records the last one wins.
                Select Case CInt(obj("DomainRole"))
                    Case 0
                        DomainRole = "Estação Única"
                    Case 1
                        DomainRole = "Estação Membro"
                    Case 2
                        DomainRole = "Servidor Único"
                    Case 3
                        DomainRole = "Servidor Membro"
                    Case 4
                        DomainRole = "Controlador Backup de Domínio"
                    Case 5
                        DomainRole = "Controlador Primário de Domínio"
                    Case Else
                        DomainRole = String.Empty
                End Select
            Next
            ' Get Computer Domain Role
            ListViewHandler.AddListViewItem(lv, "ico_Computer", grp_WMIComp, "Regra do Domínio", New String() {DomainRole})
        Catch ex As Exception
            WriteLog("** ERRO ao obter Info do Computador ** " & ex.Message)
        End Try

        ' Get Timezone
        Try
            ' The timezone row goes into the Computer group, after the Domain Role row.
            For Each obj In WW.TimeZoneInfo
                ListViewHandler.AddListViewItem(lv, "ico_timezone", grp_WMIComp, "Zona de Tempo", New String() {obj("Caption")})
            Next obj
        Catch ex As Exception
            WriteLog("** ERRO ao obter Info de Zona de Tempo ** " & ex.Message)
        End Try

        ' Get Active Directory Info if the User isn't Running Locally
        If Not My.Application.RunLocal Then
            Dim lastlogon As String = String.Empty
            Dim lastlogon_int64 As Int64 = 0
            ' The property list is kept on the form and passed to the search, so GetProperty can
            ' only return values that are named here.
            Me.ADpropstoload = New String() {"name", "DistinguishedName", "canonicalname", "description", "lastlogontimestamp", "msNPAllowDialin"}
            ' A Base-scope search returns at most the object at the scanned computer's LDAP path,
            ' so this loop normally runs once.
            Me.ADMachineObject = SearchActiveDirectory(Me.ComputerBeingScannedLDAPPath, SearchScope.Base, Me.ADpropstoload)

            ' The loop variable is the form's sresult member, and GetProperty reads that same
            ' member on each call below.
            For Each sresult In Me.ADMachineObject
                Try
                    ' lastlogontimestamp is a Windows file time (100-nanosecond ticks since 1601
                    ' UTC), which FromFileTime turns into local time. If reading or converting it
                    ' fails, the row shows "N/A" and the raw number is logged.
                    lastlogon_int64 = GetProperty(Me.sresult, "lastlogontimestamp")
                    Dim ADlastlogon As DateTime = DateTime.FromFileTime(lastlogon_int64)
                    lastlogon = ADlastlogon.ToShortDateString & " " & ADlastlogon.ToShortTimeString
                Catch ex As Exception
                    lastlogon = "N/A"
                    WriteLog("** ERRO ao obter registro de último logon ** " & ex.Message)
                    WriteLog("** Valor do último logon era " & lastlogon_int64)
                End Try

                Dim isDialinenabled As String = GetProperty(Me.sresult, "msNPAllowDialin")

                ' An empty msNPAllowDialin means the attribute is not set on the object, so the
                ' row shows that remote access policy decides dial-in.
                If String.IsNullOrEmpty(isDialinenabled) Then
                    isDialinenabled = "Configurado pela Diretiva de Acesso Remoto"
                End If

                ListViewHandler.AddListViewItem(lv, "ico_info", grp_ADcomp, "Nome de Distinção", New String() {GetProperty(Me.sresult, "DistinguishedName")})
                ListViewHandler.AddListViewItem(lv, "ico_info", grp_ADcomp, "Nome Canônico", New String() {GetProperty(Me.sresult, "canonicalName")})
                ListViewHandler.AddListViewItem(lv, "ico_info", grp_ADcomp, "Descrição", New String() {GetProperty(Me.sresult, "description")})
                ListViewHandler.AddListViewItem(lv, "ico_date", grp_ADcomp, "Último Logon", New String() {lastlogon})
                ListViewHandler.AddListViewItem(lv, "ico_info", grp_ADcomp, "Dial-In Habilitado", New String() {isDialinenabled})
            Next
        End If

        ' Get BIOS Version
        WriteLog("Obtendo Info da BIOS")
        Try
            For Each obj In WW.BIOSInfo
                ListViewHandler.AddListViewItem(lv, "ico_ram", grp_BIOSinfo, "Tipo de BIOS", New String() {obj("Manufacturer")})
                ListViewHandler.AddListViewItem(lv, "ico_ram", grp_BIOSinfo, "Versão da BIOS", New String() {obj("SMBIOSBIOSVersion")})
                ' ReleaseDate is a WMI datetime string such as "20190515000000.000000+000". If it
                ' cannot be converted, the BIOS area stops after the type and version rows.
                Dim biosDT As DateTime = ManagementDateTimeConverter.ToDateTime(CStr(obj("ReleaseDate")))
                ' Date drops the time part, so the row shows the release day with midnight in the
                ' current culture's format.
                ListViewHandler.AddListViewItem(lv, "ico_date", grp_BIOSinfo, "Data da BIOS", New String() {biosDT.Date.ToString})
            Next
        Catch ex As Exception
            WriteLog("** ERRO ao obter Info da BIOS ** " & ex.Message)
        End Try

        ' Get Asset Tag
        WriteLog("Obtendo Info da BIOS")
        Try
            For Each obj In WW.SMBIOSInfo
                ' The asset tag and the serial number and UUID below share the Patrimônio group,
                ' each from its own query.
                ListViewHandler.AddListViewItem(lv, "ico_info", grp_AssetTag, "ASSET TAG", New String() {obj("SMBIOSAssetTag")})
            Next
        Catch ex As Exception
            WriteLog("** ERRO ao obter Info da BIOS ** " & ex.Message)
        End Try

        ' Get BIOS Serial Number
        WriteLog("Obtendo Info da BIOS")
        Try
            For Each obj In WW.UUIDInfo
                ' identifyingNumber carries the serial; each returned record adds a serial row and
                ' a UUID row.
                ListViewHandler.AddListViewItem(lv, "ico_info", grp_AssetTag, "Numero de Série", New String() {obj("identifyingNumber")})
                ListViewHandler.AddListViewItem(lv, "ico_info", grp_AssetTag, "UUID", New String() {obj("UUID")})
            Next
        Catch ex As Exception
            WriteLog("** ERRO ao obter Info da BIOS ** " & ex.Message)
        End Try

        ' GET HEALTH SENSOR DATA
        WriteLog("Obtendo Info da Sensores")
        Dim cpuTemp As Int64
        Dim critTemp As Int64
        Try
            For Each obj In WW.SensorInfo
                ' The sensor reports temperatures in tenths of a kelvin; subtracting 2732 and
                ' dividing by 10 gives Celsius. For example, 3182 gives 450 / 10 = 45 ºC, and a
                ' trip point of 3732 gives 100 ºC.
                cpuTemp = obj("CurrentTemperature")
                critTemp = obj("CriticalTripPoint")
                ' One current reading and one shutdown threshold are added for each sensor record,
                ' so machines with several thermal zones show several pairs.
                ListViewHandler.AddListViewItem(lv, "ico_temperature", grp_Sensors, _
                                                "Temperatura do CPU", New String() {Math.Floor(cpuTemp - 2732) / 10.0 & " ºC"})
                ListViewHandler.AddListViewItem(lv, "ico_temperature", grp_Sensors, _
                        "Temperatura Máxima (Auto Desligar)", New String() {Math.Floor(critTemp - 2732) / 10.0 & " ºC"})
            Next
        Catch ex As Exception
            WriteLog("** ERRO ao obter Info dos Sensores ** " & ex.Message)
        End Try

        ' GET OS DATA
        WriteLog("Obtendo Info do SO")
        ' Kept outside the loop because the CPU area reads SP_major later; it stays 0 if the OS
        ' area fails.
        Dim SP_major As Integer
        Dim os_description As String
        Dim install_date As DateTime
        Dim lastboot_date As DateTime
        Try
            For Each obj In WW.OSInfo
                install_date = ManagementDateTimeConverter.ToDateTime(CStr(obj("InstallDate")))
                lastboot_date = ManagementDateTimeConverter.ToDateTime(CStr(obj("LastBootUpTime")))
                os_description = obj("Description")
                SP_major = obj("ServicePackMajorVersion")
                OSversion = obj("Version")

                ' Substitutes placeholder text so the Computer Description row is never blank when
                ' the description is Nothing or empty.
                If String.IsNullOrEmpty(os_description) Then
                    os_description = "Nenhuma descrição encontrada"
                End If

                ListViewHandler.AddListViewItem(lv, "ico_OS", grp_OSinfo, _
                        "Nome do SO", New String() {obj("Caption")})
                ListViewHandler.AddListViewItem(lv, "ico_OS", grp_OSinfo, _
                    "Versão do SO", New String() {OSversion})
                ListViewHandler.AddListViewItem(lv, "ico_cog", grp_OSinfo, _
                    "Pacote de Serviço", New String() {"Service Pack " & SP_major.ToString})
                ' The DateTime is converted to text in the current culture when placed in the
                ' string array, including the time of day.
                ListViewHandler.AddListViewItem(lv, "ico_date", grp_OSinfo, _
                    "Data de instalação do SO", New String() {install_date})
                ListViewHandler.AddListViewItem(lv, "ico_OS", grp_OSinfo, _
                    "Descrição do Computador", New String() {os_description})
                ListViewHandler.AddListViewItem(lv, "ico_date", grp_OSinfo, _
                        "Última inicialização", New String() {lastboot_date})
                ListViewHandler.AddListViewItem(lv, "ico_folder", grp_OSinfo, _
                        "Pasta raiz do SO", New String() {obj("WindowsDirectory")})
            Next
        Catch ex As Exception
            WriteLog("** ERRO ao obter Info SO ** " & ex.Message)
        End Try

        ' GET IE VERSION
        Try
            ' Version rows join the OS group, so they appear after the OS rows in the same
            ' section.
            For Each obj In WW.GetIEInfo()
                ListViewHandler.AddListViewItem(lv, "ico_ie", grp_OSinfo, _
                        "Versão IE", New String() {obj("Version")})
            Next obj
        Catch ex As Exception
            WriteLog("** ERRO ao obter versão IE ** " & ex.Message)
        End Try

        'GET CPU DATA
        WriteLog("Obtendo informação da CPU")
        Try
            For Each obj In WW.CPUInfo
                ' DeviceID (for example CPU0) becomes the row label, so each processor socket gets
                ' its own row with its trimmed name.
                ListViewHandler.AddListViewItem(lv, "ico_cpu", grp_CPUinfo, obj("DeviceID"), _
                                    New String() {Trim(obj("Name"))})

                Dim threadingenabled As String
                Dim numcoresenabled As String

                '6-bit
                '   Windows Vista
                '   Windows 7
                '   Windows Server 2008
                '   Windows Server 2008 R2
                '5-bit
                '   Windows XP Professional SP3
                '10-bit
                '   Windows 10 and 11
                If (OSversion.StartsWith("5") AndAlso SP_major = 3) OrElse OSversion.StartsWith("6") OrElse OSversion.StartsWith("10") Then

                    numcoresenabled = obj("NumberOfCores")
                    ' More logical processors than cores means each core runs more than one
                    ' thread; for example 4 cores and 8 logical processors give "True", and 4 and
                    ' 4 give "False".
                    If CInt(obj("NumberOfLogicalProcessors")) > CInt(obj("NumberOfCores")) Then
                        threadingenabled = "True"
                    Else
                        threadingenabled = "False"
                    End If

                Else
                    numcoresenabled = "Informação não disponível nesta versão do Windows"
                    threadingenabled = "Informação não disponível nesta versão do Windows"

                End If
                ListViewHandler.AddListViewItem(lv, "ico_cpu", grp_CPUinfo, "Hyperthreading", New String() {threadingenabled})
                ListViewHandler.AddListViewItem(lv, "ico_cpu", grp_CPUinfo, "# de núcleos", New String() {numcoresenabled})
            Next
        Catch ex As Exception
            WriteLog("** ERRO ao obter Info da CPU ** " & ex.Message)
        End Try

        ' GET VIDEO CARD DATA
        Try
            For Each obj In WW.DisplayInfo
                ' CStr turns a missing Caption or mode into an empty string, so a row still
                ' appears, e.g. "Adapter ()".
                ListViewHandler.AddListViewItem(lv, "ico_display", grp_VGAinfo, "Cont. Vídeo", _
                                            New String() {CStr(obj("Caption")) & " (" & CStr(obj("VideoModeDescription")) & ")"})
            Next
        Catch ex As Exception
            WriteLog("** ERRO ao obter Info de Vídeo ** " & ex.Message)
        End Try

        ' GET SOUND CARD DATA
        Try
            For Each obj In WW.MultimediaInfo
                ListViewHandler.AddListViewItem(lv, "ico_MM", grp_MM, "Cont. Áudio", New String() {obj("Description")})
            Next
        Catch ex As Exception
            WriteLog("** ERRO ao obter Info do dispositivo de Áudio ** " & ex.Message)
        End Try

        ' GET NIC INFO
        WriteLog("Obtendo Info da NIC")
        Try
            Dim ipaddr As String = String.Empty
            Dim gateway() As String
            Dim DNS() As String
            Dim dhcpEnabled As Boolean
            Dim nicicontxt As String
            Dim nicdesc As String
            For Each obj In WW.NetworkInfo
                ' Comparing the text of the value lets a Boolean True map to True; any other
                ' value, including False, maps to False.
                If obj("DHCPEnabled").ToString.Equals("True") Then
                    dhcpEnabled = True
                Else
                    dhcpEnabled = False
                End If

                nicdesc = obj("Caption")
                ' The upper-cased caption picks the icon. Bluetooth is tested first, so a caption
                ' containing both BLUETOOTH and WIRELESS gets the Bluetooth icon.
                With nicdesc.ToUpper(Globalization.CultureInfo.CurrentCulture)
                    Select Case True
                        Case .Contains("BLUETOOTH")
                            nicicontxt = "ico_bluetooth"
                        Case .Contains("WIRELESS"), .Contains("WIFI")
                            nicicontxt = "ico_wifi"
                        Case Else
                            nicicontxt = "ico_nic"
                    End Select
                End With

                Dim NICipaddrs As System.Array = obj("IPAddress")
                ' The whole block of adapter rows is repeated for each address, so an adapter with
                ' an IPv4 and an IPv6 address appears twice, differing only in the IP row.
                For Each ipaddr In NICipaddrs
                    gateway = obj("DefaultIPGateway")
                    DNS = obj("DNSServerSearchOrder")
                    ' Drops the first 11 characters of the caption before showing it as the
                    ' adapter name.
                    ListViewHandler.AddListViewItem(lv, nicicontxt, grp_NICinfo, "Cont. de Rede", New String() {nicdesc.Substring(11)})
                    ListViewHandler.AddListViewItem(lv, "ico_info", grp_NICinfo, "Endereço MAC", New String() {obj("MACAddress")})
                    ListViewHandler.AddListViewItem(lv, "ico_info", grp_NICinfo, "DHCP habilitado", New String() {dhcpEnabled.ToString})
                    ListViewHandler.AddListViewItem(lv, "ico_info", grp_NICinfo, "Endereço IP", New String() {ipaddr})
                    ' Only the first gateway and the first DNS server are shown. An adapter with
                    ' none configured shows an empty value.
                    ListViewHandler.AddListViewItem(lv, "ico_info", grp_NICinfo, "Gateway padrão", New String() {If(gateway Is Nothing, String.Empty, gateway(0))})
                    ListViewHandler.AddListViewItem(lv, "ico_info", grp_NICinfo, "Servidor DNS", New String() {If(DNS Is Nothing, String.Empty, DNS(0))})
                    ListViewHandler.AddListViewItem(lv, "ico_info", grp_NICinfo, "Servidor WINS", New String() {obj("WINSPrimaryServer")})
                    If dhcpEnabled Then
                        ' The DHCP server row is added only for adapters with DHCP enabled, so
                        ' static adapters have one row fewer.
                        ListViewHandler.AddListViewItem(lv, "ico_info", grp_NICinfo, "Servidor DHCP", New String() {obj("DHCPServer")})
                    End If
                Next
            Next
        Catch ex As Exception
            WriteLog("** ERRO ao obter Info da NIC ** " & ex.Message)
        End Try

        WriteLog("Obtendo Info de Armazenagem")
        Try
            Dim FileSystem_str As String = String.Empty
            'Get Hard Drive Data 
            Dim TotalFree As Int64
            ' Both totals start at 0 each call because they are declared inside this Try, and they
            ' add up every drive the query returns.
            Dim TotalSize As Int64
            Dim FreeMB As Double
            For Each obj In WW.LocalDrivesInfo
                ' A missing FreeSpace or Size becomes 0 when assigned to Int64, so such a drive
                ' adds nothing to the totals.
                Dim FreeSpace As Int64 = obj("FreeSpace")
                Dim BytesTotal As Int64 = obj("Size")
                FileSystem_str = String.Empty
                ' The file system is appended only when reported, giving labels such as "C:
                ' (NTFS)" or just "D:".
                If Not obj("FileSystem") Is Nothing Then FileSystem_str = " (" & CStr(obj("FileSystem")) & ")"
                FreeMB = FreeSpace / 1024 / 1024
                ' Size is shown in whole MB (1048576 bytes each), and free space with one optional
                ' decimal; for example 256060514304 bytes gives 244198 MB. The "#.#" format prints
                ' a zero value as an empty number.
                ListViewHandler.AddListViewItem(lv, "ico_HDD", grp_Drives, CStr(obj("DeviceID")) & FileSystem_str, New String() {Int(BytesTotal / 1048576) & " MB (" & FreeMB.ToString("#.#") & " MB livres)"})
                TotalSize = TotalSize + BytesTotal
                TotalFree = TotalFree + FreeSpace
            Next
            ' Totals are shown in GB (1073741824 bytes each) with the same "#.#" format, e.g.
            ' 512110190592 bytes gives 476.9 GB.
            ListViewHandler.AddListViewItem(lv, "ico_HDD", grp_Drives, "Tamanho Total", New String() {((TotalSize) / 1073741824).ToString("#.#") & " GB (" & (TotalFree / 1073741824).ToString("#.#") & " GB livres)"})
        Catch ex As Exception
            WriteLog("** ERRO ao obter Info de Armazenagem ** " & ex.Message)
        End Try

        ' GET CDROM DATA
        WriteLog("Obtendo Info do CD-ROM")
        Try
            For Each obj In WW.CDRomInfo
                ' The drive ID becomes the row label and the caption its value.
                ListViewHandler.AddListViewItem(lv, "ico_CD", grp_CDROMS, CStr(obj("ID")), New String() {obj("Caption")})
            Next
        Catch ex As Exception
            WriteLog("** ERRO ao obter Info do CD-ROM ** " & ex.Message)
        End Try


        ' ENUMERATE SHARE INFO
        Try
            Dim SortedShares As New SortedList(Of String, String)
            For Each obj In WW.SharesInfo
                ' SortedList orders shares by name before any row is added. A duplicate name
                ' throws, so the catch then runs and no share rows are shown.
                SortedShares.Add(obj("Name"), obj("Path"))
            Next obj
            For Each kvp As KeyValuePair(Of String, String) In SortedShares
                ListViewHandler.AddListViewItem(lv, "ico_share", grp_Shares, kvp.Key, New String() {kvp.Value})
            Next
        Catch ex As Exception
            WriteLog("** ERRO ao obter Info de Compartilhamento ** " & ex.Message)
        End Try

        ' GET MAPPED DRIVE INFO
        WriteLog("Obtendo Info das unidades mapeadas")

        ' QUERY LOCAL REGISTRY
        If My.Application.RunLocal Then
            ' In local mode the mapped drives come from a WMI collection and each row carries the
            ' name and provider in its label, with no value columns.
            For Each obj In WW.MappedDrives_LocalMode
                ListViewHandler.AddListViewItem(Me.lv_Summary, "ico_mapped", grp_Mapped, CStr(obj("Name")) & " " & CStr(obj("ProviderName")), New String() {})
            Next

        Else
            ' QUERY REMOTE REGISTRY 
            Try
                ' The Using block disposes the helper once its dictionary has been read, even if
                ' reading fails.
                Using currentMappedDrivesAndLI As New MappedDrivesAndLoggedOnUser(WW)
                    mappedDrives = currentMappedDrivesAndLI.GetMappedDrives

                    ' An empty dictionary gives a single placeholder row, so the group is never
                    ' left without rows.
                    If mappedDrives.Keys.Count = 0 Then
                        ListViewHandler.AddListViewItem(Me.lv_Summary, "ico_info", grp_Mapped, "Nenhuma unidade mapeada", _
                                New String() {""})
                    Else
                        For Each keyPair In mappedDrives
                            ' Keys are drive letters without a colon; one is appended, so "Z"
                            ' shows as "Z:" with the remote path as the value.
                            ListViewHandler.AddListViewItem(Me.lv_Summary, "ico_mapped", grp_Mapped, keyPair.Key & ":", New String() {keyPair.Value})
                        Next
                    End If
                End Using

            Catch ex As Exception
                WriteLog("** ERRO ao obter Info de unidades mapeadas ** " & ex.Message)
            End Try

        End If

        WriteLog("Obtendo Info da Impressora")
        If My.Application.RunLocal Then
            Dim strPrinter As String
            ' In local mode the printers installed on this machine are listed through
            ' PrinterSettings rather than through WMI.
            For Each strPrinter In PrinterSettings.InstalledPrinters
                ListViewHandler.AddListViewItem(Me.lv_Summary, "ico_localPrinter", grp_Printers, strPrinter, New String() {""})
            Next strPrinter
        Else

            Try
                For Each obj In WW.PrinterInfo
                    ' Each printer's caption becomes a row label with an empty value.
                    ListViewHandler.AddListViewItem(Me.lv_Summary, "ico_localPrinter", grp_Printers, obj.Item("Caption"), New String() {""})
                Next obj
            Catch ex As Exception
                WriteLog("** ERRO ao obter Info de Impressoras locais ** " & ex.Message)
                ' On failure a warning row replaces the local printer list, while the network
                ' printer lookup below still runs.
                ListViewHandler.AddListViewItem(Me.lv_Summary, "ico_warning", grp_Printers, "Incapaz de restaurar impressoras conectadas localmente.  Cheque se o serviço de Spooler de impressão está sendo executado.", New String() {""})
            End Try

            Try
                ' A Nothing result adds no rows; only an exception adds the warning row.
                Dim networkPrinters As List(Of String) = PrinterInfo.GetPrinterInfo
                If networkPrinters IsNot Nothing Then
                    For Each netprinter In networkPrinters
                        ListViewHandler.AddListViewItem(Me.lv_Summary, "ico_netPrinter", grp_Printers, netprinter, New String() {""})
                    Next
                End If

            Catch ex As Exception
                WriteLog("** ERRO ao obter Info de Impressoras de Rede ** " & ex.Message)
                ListViewHandler.AddListViewItem(Me.lv_Summary, "ico_warning", grp_Printers, "Incapaz de recuperar impressoras de rede.", New String() {""})
            End Try
        End If

        ' Columns are sized after every area has added its rows, so widths fit the longest label
        ' and value.
        ListViewHandler.AutoSizeColumns(Me.lv_Summary)
        Call ListViewHandler.ExportLV2XML(Me.lv_Summary, True, "")

        WriteLog("Obtenção de informação resumida de processo completa para " & ComputerBeingScanned)
        'Move away from the control box to the Summary listview box
        With Me
            .Text = "Prirator Control - " & .ComputerBeingScanned
            ' Runs after the summary is complete and before the tab check, so the title already
            ' names the scanned computer while GetOtherData runs.
            GetOtherData()

            ' The XML files are loaded only when the second tab is the one selected.
            If .tabc_MainTabControl.SelectedIndex = 1 Then
                Call ListViewHandler.GetXMLFiles()
            End If

            .lv_Summary.Focus()
        End With
    End Sub


#End Region


End Class
