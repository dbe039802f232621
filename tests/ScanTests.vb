''' <summary>
''' Scanning ESTACAO01: the summary and its history file, the services, processes, updates,
''' software and disks tabs and their actions, the hidden-tab loaders and the column sort.
''' </summary>
Public Class ScanTests
    ' The default instance is per thread: read it on the UI thread only.
    Private Shared ReadOnly Property Form As NewMainForm
        Get
            Return XManager.My.MyProject.Forms.NewMainForm
        End Get
    End Property
    ''' <summary>
    ''' The SID the scan must report for the logged-on user of ESTACAO01.
    ''' </summary>
    Private Const UserSID As String = "S-1-5-21-1004336348-1177238915-682003330-1105"
    ''' <summary>
    ''' The PDF reader's code, found in its uninstall strings and in the commands the uninstall
    ''' actions must build.
    ''' </summary>
    Private Const PdfGuid As String = "{AC76BA86-7AD7-1046-7B44-AB0000000001}"

    ''' <summary>Scans ESTACAO01 as a click on its node does, with history kept under Network.</summary>
    Private Shared Sub Scan()
        ' The program's startup sets the log folder; it does not run here.
        XManager.My.Settings.LogFileFolder = Path.Combine(Network, "log")
        ' Show and DoEvents run only the first time, so the form finishes loading before the first
        ' scan and later scans reuse the shown form.
        If Not Form.Visible Then
            Form.Show()
            Application.DoEvents()
        End If
        XManager.My.Settings.XMLFileFolder = HistoryFolder
        ' The tool is looked up beside the program's assembly, taken from its CodeBase URI, rather
        ' than under the test folder.
        XManager.My.Settings.RemoteExecuteLocation = Path.Combine(Path.GetDirectoryName(New Uri(GetType(NewMainForm).Assembly.CodeBase).LocalPath), "Ferramentas", "RTCRLX", "32", "rctrlx.exe")
        Form.ComputerBeingScanned = "ESTACAO01"
        Form.ComputerBeingScannedLDAPPath = "CN=ESTACAO01,OU=Financeiro,DC=exemplo,DC=local"
        Form.TryMachineScan()
    End Sub

    ''' <summary>Each row as "group|text|subitems…" (no group part when the row has none).</summary>
    Private Shared Function Rows(ByVal lv As ListView) As List(Of String)
        ' Every cell is joined, the item's own text first, so empty cells show as adjacent
        ' separators, as in Update||04/03/2015.
        Return lv.Items.Cast(Of ListViewItem)().Select(Function(i) If(i.Group Is Nothing, "", i.Group.Header & "|") &
            String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToList()
    End Function

    ''' <summary>Selects the machine tab, waits until its list is filled and returns its rows.</summary>
    Private Shared Function OpenTab(ByVal index As Integer, ByVal lv As ListView) As List(Of String)
        ' Clearing first means WaitFor succeeds only once the tab's loader has filled the list
        ' again, even when the list is filled after the selection returns.
        lv.Items.Clear()
        Form.tabc_MachineInfo.SelectedIndex = index
        Assert.True(WaitFor(Function() lv.Items.Count > 0))
        Return Rows(lv)
    End Function

    Private Shared Sub SelectRow(ByVal lv As ListView, ByVal text As String)
        For Each i As ListViewItem In lv.Items
            ' A row is selected only if its text matches, which also drops any earlier selection.
            ' The count check fails on a missing or duplicated name.
            i.Selected = i.Text = text
        Next
        Assert.Equal(1, lv.SelectedItems.Count)
    End Sub

    Private Shared Function Instances(ByVal cls As String) As List(Of Dictionary(Of String, Object))
        Return StandIn.Computer.Open("ESTACAO01").Instances("root\cimv2", cls)
    End Function

    Private Shared Sub AddInstance(ByVal cls As String, ByVal values As Dictionary(Of String, Object))
        ' The copy compares keys ignoring case, as lookups such as s("Name") expect. Save writes
        ' the change so the next scan reads it.
        Instances(cls).Add(New Dictionary(Of String, Object)(values, StringComparer.OrdinalIgnoreCase))
        StandIn.Computer.Open("ESTACAO01").Save()
    End Sub

    <Fact>
    Public Sub ScanFillsSummaryAndWritesHistory()
        OnUi(Sub()
                 Dim history As String = Path.Combine(Network, "xml", "comp_ESTACAO01.xml")
                 ' Removing an old file makes the read below show only what this scan wrote.
                 If File.Exists(history) Then File.Delete(history)
                 Scan()
                 Dim listed = Rows(Form.lv_Summary)
                 ' The expected OS name ends with a space, and printer rows have an empty second
                 ' cell.
                 For Each expected In {"Computador|Nome Computador|ESTACAO01", "BIOS|Versão da BIOS|A11", "Patrimônio|ASSET TAG|PAT-004512",
                                       "Sistema Operacional|Nome do SO|Microsoft Windows 7 Professional ", "Rede|Endereço IP|192.168.10.51",
                                       "Unidades Mapeadas|P:|\\servidor\publico", "Unidades Mapeadas|Z:|\\servidor\dados",
                                       "Impressoras|Impressora Laser Financeiro|", "Impressoras|\\servidor\Laser-2Andar|"}
                     Assert.Contains(expected, listed)
                 Next
                 Assert.Equal("joao", Form.LoggedUserID)
                 Assert.Equal(UserSID, Form.LoggedUserSID)
                 Dim saved As New Data.DataSet
                 saved.ReadXml(history)
                 ' The history file loads as a DataSet whose Unidades Mapeadas table has one row
                 ' per mapped drive, drive letter first.
                 Assert.Equal({"P:", "Z:"}, saved.Tables("Unidades Mapeadas").Rows.Cast(Of Data.DataRow)().Select(Function(r) CStr(r(0))))
             End Sub)
    End Sub

    <Fact>
    Public Sub ServicesTabListsAndStartStopTogglesTheService()
        OnUi(Sub()
                 Scan()
                 Assert.Contains("W32Time|Horário do Windows|Running|Manual|NT AUTHORITY\LocalService|C:\Windows\system32\svchost.exe -k LocalService|Mantém a sincronização de data e hora", OpenTab(1, Form.lv_Services))
                 SelectRow(Form.lv_Services, "W32Time")
                 ' On the running W32Time, Start is expected to stop it; the second click starts
                 ' it again. The row is selected again because the list is refilled after each
                 ' action.
                 Form.StartToolStripMenuItem.PerformClick()
                 Assert.True(WaitFor(Function() Rows(Form.lv_Services).Contains("W32Time|Horário do Windows|Stopped|Manual|NT AUTHORITY\LocalService|C:\Windows\system32\svchost.exe -k LocalService|Mantém a sincronização de data e hora")))
                 SelectRow(Form.lv_Services, "W32Time")
                 Form.StartToolStripMenuItem.PerformClick()
                 Assert.True(WaitFor(Function() Rows(Form.lv_Services).Any(Function(r) r.StartsWith("W32Time|Horário do Windows|Running|"))))
             End Sub)
    End Sub

    <Fact>
    Public Sub ServiceThatCannotStartShowsMessage()
        OnUi(Sub()
                 Scan()
                 OpenTab(1, Form.lv_Services)
                 Dim shown As Integer = Messages.Count
                 SelectRow(Form.lv_Services, "Fax")
                 Form.StartToolStripMenuItem.PerformClick()
                 ' Only messages after the earlier count are checked, so older ones cannot satisfy
                 ' the assertion. Fax must also stay Stopped on the computer.
                 Assert.Contains("Incapaz de iniciar Fax", Messages.Skip(shown))
                 Assert.Equal("Stopped", Instances("Win32_Service").First(Function(s) CStr(s("Name")) = "Fax")("State"))
             End Sub)
    End Sub

    <Fact>
    Public Sub StartModeMenuChangesTheStartMode()
        OnUi(Sub()
                 Scan()
                 OpenTab(1, Form.lv_Services)
                 SelectRow(Form.lv_Services, "W32Time")
                 Form.AutomaticToolStripMenuItem.PerformClick()
                 ' Automatic appears as Auto in the start-mode column.
                 Assert.True(WaitFor(Function() Rows(Form.lv_Services).Any(Function(r) r.StartsWith("W32Time|Horário do Windows|Running|Auto|"))))
                 SelectRow(Form.lv_Services, "W32Time")
                 Form.ManualToolStripMenuItem.PerformClick()
                 Assert.True(WaitFor(Function() Rows(Form.lv_Services).Any(Function(r) r.StartsWith("W32Time|Horário do Windows|Running|Manual|"))))
             End Sub)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheService()
        OnUi(Sub()
                 ' A throwaway service is added before the scan, so deleting it leaves the sample
                 ' services alone.
                 AddInstance("Win32_Service", New Dictionary(Of String, Object) From {{"Name", "Descartavel"}, {"DisplayName", "Serviço descartável"}, {"State", "Stopped"}, {"StartMode", "Manual"}})
                 Scan()
                 OpenTab(1, Form.lv_Services)
                 SelectRow(Form.lv_Services, "Descartavel")
                 Form.DeleteToolStripMenuItem.PerformClick()
                 Assert.True(WaitFor(Function() Not Rows(Form.lv_Services).Any(Function(r) r.StartsWith("Descartavel|"))))
                 Assert.DoesNotContain(Instances("Win32_Service"), Function(s) CStr(s("Name")) = "Descartavel")
             End Sub)
    End Sub

    <Fact>
    Public Sub ProcessesTabListsAndKillTerminatesTheProcess()
        OnUi(Sub()
                 ' WorkingSetSize is 2048 bytes and is expected to be listed as 2, that is 2048 /
                 ' 1024. The process is added before the scan so it gets listed.
                 AddInstance("Win32_Process", New Dictionary(Of String, Object) From {{"Name", "descartavel.exe"}, {"ProcessId", 7001UI}, {"ExecutablePath", "C:\descartavel.exe"}, {"WorkingSetSize", 2048UL}, {"PageFileUsage", 1UI}})
                 Scan()
                 Dim listed = OpenTab(2, Form.lv_Processes)
                 Assert.Contains(listed, Function(r) r.StartsWith("csrss.exe|C:\Windows\system32\csrss.exe|412|4248|"))
                 Assert.Contains(listed, Function(r) r.StartsWith("descartavel.exe|C:\descartavel.exe|7001|2|"))
                 SelectRow(Form.lv_Processes, "descartavel.exe")
                 Form.KillProcessToolStripMenuItem.PerformClick()
                 Assert.True(WaitFor(Function() Not Rows(Form.lv_Processes).Any(Function(r) r.StartsWith("descartavel.exe|"))))
                 Assert.DoesNotContain(Instances("Win32_Process"), Function(p) CStr(p("Name")) = "descartavel.exe")
             End Sub)
    End Sub

    <Fact>
    Public Sub KillRefusesCsrss()
        OnUi(Sub()
                 Scan()
                 OpenTab(2, Form.lv_Processes)
                 Dim shown As Integer = Messages.Count
                 SelectRow(Form.lv_Processes, "csrss.exe")
                 Form.KillProcessToolStripMenuItem.PerformClick()
                 ' The refusal names the process in upper case. csrss.exe stays both on the
                 ' computer and in the refreshed list.
                 Assert.Contains("CSRSS.EXE é um processo crítico de sistema e não pode ser morto", Messages.Skip(shown))
                 Assert.Contains(Instances("Win32_Process"), Function(p) CStr(p("Name")) = "csrss.exe")
                 Assert.True(WaitFor(Function() Rows(Form.lv_Processes).Any(Function(r) r.StartsWith("csrss.exe|"))))
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdatesTabListsHotfixes()
        OnUi(Sub()
                 Scan()
                 Dim listed = OpenTab(3, Form.lv_Updates)
                 Assert.Equal(3, listed.Count)
                 ' Hotfix rows have an empty middle cell, and dates are shown day first, as
                 ' 15/03/2017 shows.
                 Assert.Contains("Update||04/03/2015", listed)
                 Assert.Contains("Security Update||15/03/2017", listed)
             End Sub)
    End Sub

    <Fact>
    Public Sub SoftwareTabListsAndUninstallRunsTheRemoteTool()
        OnUi(Sub()
                 Scan()
                 Dim listed = OpenTab(4, Form.lv_Software)
                 Assert.Equal(3, listed.Count)
                 ' The PDF reader's uninstall string is MsiExec.exe /I with its code, and the last
                 ' column holds the quiet command. An entry without these strings shows N/A.
                 Assert.Contains("Leitor de Documentos PDF 11|11.0.23|Documentos Exemplo S.A.|C:\Program Files (x86)\Leitor PDF\|MsiExec.exe /I" & PdfGuid & "|MsiExec.exe /I" & PdfGuid & " /qn /norestart", listed)
                 Assert.Contains("Prirator Control|N/A|N/A|C:\Program Files\Prirator Control\|N/A|N/A", listed)
                 SelectRow(Form.lv_Software, "Leitor de Documentos PDF 11")
                 Form.Uninstall.PerformClick()
                 ' Uninstall must run the remote tool with msiexec /x and the code taken from the
                 ' MsiExec /I string.
                 Assert.True(WaitFor(Function() HostCalls().Contains("rctrlx.exe ESTACAO01 /i /d /s /app msiexec /x " & PdfGuid)))
             End Sub)
    End Sub

    <Fact>
    Public Sub UninstallRefusesEntryWithoutUninstallString()
        OnUi(Sub()
                 Scan()
                 OpenTab(4, Form.lv_Software)
                 Dim shown As Integer = Messages.Count
                 SelectRow(Form.lv_Software, "Prirator Control")
                 Form.Uninstall.PerformClick()
                 Assert.Contains("Este aplicativo não pode ser desinstalado remotamente", Messages.Skip(shown))
             End Sub)
    End Sub

    <Fact>
    Public Sub SilentUninstallCreatesTheQuietCommandRemotely()
        OnUi(Sub()
                 Scan()
                 OpenTab(4, Form.lv_Software)
                 Dim before As Integer = Instances("Win32_Process").Count
                 SelectRow(Form.lv_Software, "Leitor de Documentos PDF 11")
                 Form.SilentUninstall.PerformClick()
                 SelectRow(Form.lv_Software, "Compactador de Arquivos 19.00")
                 Form.SilentUninstall.PerformClick()
                 ' Each silent uninstall click creates one process on the computer. For the MSI
                 ' entry that is msiexec /x with the code and /qn; for the other entry, its quoted
                 ' uninstaller with /S. Both processes are removed and saved so later counts start
                 ' from the sample list.
                 Assert.Equal({"msiexec /x " & PdfGuid & " /qn", """C:\Program Files\Compactador\Uninstall.exe"" /S"},
                              Instances("Win32_Process").Skip(before).Select(Function(p) CStr(p("CommandLine"))))
                 Instances("Win32_Process").RemoveRange(before, 2)
                 StandIn.Computer.Open("ESTACAO01").Save()
             End Sub)
    End Sub

    <Fact>
    Public Sub DisksTabListsLocalDisks()
        OnUi(Sub()
                 Scan()
                 Dim listed = OpenTab(5, Form.lv_Disks)
                 Assert.Equal(3, listed.Count)
                 ' Free space is bytes divided by 1073741824 (2^30), with one decimal. So
                 ' 312871358464 bytes, about 291.38, shows as 291.4 in the current culture. The
                 ' CD-ROM drive shows 0 GB and an empty free value.
                 Assert.Contains(listed, Function(r) r.StartsWith("C:|Disco fixo local|Sistema|465 GB|" & (312871358464 / 1073741824).ToString("#.#") & " GB|NTFS|"))
                 Assert.Contains(listed, Function(r) r.StartsWith("D:|Disco CD-ROM||0 GB| GB|"))
             End Sub)
    End Sub

    <Fact>
    Public Sub ColumnClickSortsSizesAsNumbersAndTogglesDirection()
        OnUi(Sub()
                 Scan()
                 OpenTab(5, Form.lv_Disks)
                 ' F: adds 1000 GB, which as text would sort before 465 GB. X: adds N/A, which
                 ' must sort after every number.
                 ListViewHandler.AddListViewItem(Form.lv_Disks, "ico_HDD", "F:", "", "", "1000 GB")
                 ListViewHandler.AddListViewItem(Form.lv_Disks, "ico_HDD", "X:", "", "", "N/A")
                 ' Starting from Descending, the first click is expected to sort ascending and the
                 ' second to return to descending.
                 Form.lv_Disks.Sorting = SortOrder.Descending
                 ' ListView offers no public way to raise ColumnClick, so OnColumnClick is invoked
                 ' by reflection; column 3 holds the sizes.
                 Dim click As MethodInfo = GetType(ListView).GetMethod("OnColumnClick", BindingFlags.NonPublic Or BindingFlags.Instance)
                 Dim sizes As Func(Of String()) = Function() Form.lv_Disks.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(3).Text).ToArray()
                 click.Invoke(Form.lv_Disks, {New ColumnClickEventArgs(3)})
                 Assert.Equal({"0 GB", "465 GB", "931 GB", "1000 GB", "N/A"}, sizes())
                 click.Invoke(Form.lv_Disks, {New ColumnClickEventArgs(3)})
                 Assert.Equal({"N/A", "1000 GB", "931 GB", "465 GB", "0 GB"}, sizes())
             End Sub)
    End Sub

    <Fact>
    Public Sub ScanSettingsLoadHiddenTabs()
        OnUi(Sub()
                 Dim s = XManager.My.Settings
                 ' The loaders share the wrapper's one searcher, so the codecs worker runs in a scan of its own.
                 s.ScanUsers = True : s.ScanStartup = True : s.ScanGPOs = True
                 Try
                     Scan()
                     Assert.Contains("Administradores|EXEMPLO\joao", Rows(Form.lv_UsersGroups))
                     Assert.Equal({"IgfxTray", "Atualizador", "Agenda", "Notas"}, Form.lv_Startup.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
                     Dim gpos = Rows(Form.lv_GPO).Select(Function(r) String.Join("|", r.Split("|"c).Take(2))).ToList()
                     Assert.Equal({"Default Domain Policy|Computer", "Estações - Segurança|Computer", "Local Group Policy|Computer", "Usuários - Mapeamentos|User"}, gpos)
                     s.ScanUsers = False : s.ScanStartup = False : s.ScanGPOs = False : s.ScanCodecs = True
                     Form.lv_Codecs.Items.Clear()
                     Scan()
                     Assert.True(WaitFor(Function() Form.lv_Codecs.Items.Count > 0))
                     ' The expected date converts the WMI datetime to local time and turns it into
                     ' text with CStr. This lets it match under the machine's time zone and
                     ' culture.
                     Assert.Contains("msadp32.acm|6.1.7600.16385|Microsoft ADPCM Audio CODEC|Audio|" & CStr(Management.ManagementDateTimeConverter.ToDateTime("20150302143012.000000-180")), Rows(Form.lv_Codecs))
                 Finally
                     s.ScanUsers = False : s.ScanCodecs = False : s.ScanStartup = False : s.ScanGPOs = False
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub WithNobodyLoggedOnEnvironmentLoadsAndUserPartsAreEmpty()
        OnUi(Sub()
                 Dim s = XManager.My.Settings
                 Try
                     Scan()
                     ' Logging off removes the computer's UserName, so the next scan runs with
                     ' nobody logged on.
                     Non_Form_Routines.MachineControl("logoff")
                     s.ScanEnv = True
                     Form.lv_Env.Items.Clear()
                     Scan()
                     Assert.Null(Form.LoggedUserSID)
                     Assert.True(WaitFor(Function() Form.lv_Env.Items.Count > 0))
                     ' GetGPOInfo is called directly, since ScanGPOs is off.
                     Form.GetGPOInfo()
                     Dim env = Rows(Form.lv_Env)
                     Assert.Contains("ComSpec|%SystemRoot%\system32\cmd.exe|<SYSTEM>|System", env)
                     ' Environment rows owned by EXEMPLO\joao are still listed. Meanwhile the
                     ' summary shows no mapped drive, the user's network printer is absent, and
                     ' the GPOs have no User rows.
                     Assert.Contains("TEMP|%USERPROFILE%\AppData\Local\Temp|EXEMPLO\joao|User", env)
                     Assert.Contains("Unidades Mapeadas|Nenhuma unidade mapeada|", Rows(Form.lv_Summary))
                     Assert.DoesNotContain(Rows(Form.lv_Summary), Function(r) r.Contains("Laser-2Andar"))
                     Assert.DoesNotContain(Rows(Form.lv_GPO), Function(r) r.Contains("|User|"))
                 Finally
                     s.ScanEnv = False
                     ' The logged-on user is restored and saved even when an assertion fails.
                     Instances("Win32_ComputerSystem")(0)("UserName") = "EXEMPLO\joao"
                     StandIn.Computer.Open("ESTACAO01").Save()
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' A Windows 10 computer shows its cores, and an adapter with no gateway or DNS server listed
    ''' first leaves the next adapter listed.
    ''' </summary>
    <Fact>
    Public Sub Windows10CoresAndAnAdapterWithoutGatewayAreListed()
        Dim wmi As String = Path.Combine(Network, "computers", "ESTACAO01", "wmi.xml")
        ' The file's bytes are read before any change and written back in Finally, so the edited
        ' version and the extra adapter never reach later tests.
        Dim saved As Byte() = File.ReadAllBytes(wmi)
        OnUi(Sub()
                 Try
                     ' A version starting 10.0 is expected to make the summary show the core
                     ' count, 4 here.
                     Instances("Win32_OperatingSystem")(0)("Version") = "10.0.19045"
                     Instances("Win32_NetworkAdapterConfiguration").Insert(0, New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase) From {
                         {"Index", 9UI}, {"Caption", "[00000009] Rede Interna"}, {"MACAddress", "F8:B1:56:A2:3C:11"}, {"IPEnabled", True}, {"DHCPEnabled", False}, {"IPAddress", {"10.0.0.5"}}})
                     StandIn.Computer.Open("ESTACAO01").Save()
                     Scan()
                     Dim listed = Rows(Form.lv_Summary)
                     Assert.Contains("Processador|# de núcleos|4", listed)
                     Assert.Contains("Rede|Endereço IP|10.0.0.5", listed)
                     Assert.Contains("Rede|Endereço IP|192.168.10.51", listed)
                 Finally
                     File.WriteAllBytes(wmi, saved)
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Tabs 6 to 10 are environment, users and groups, codecs, startup items and GPOs, with the asset
    ''' tab after them; the startup items load when their tab opens, and an entry is deleted.
    ''' </summary>
    <Fact>
    Public Sub MachineInfoTabsLoadWhenOpenedAndAStartupEntryIsDeleted()
        ' Both files are kept as bytes because deleting the startup entry changes the computer's
        ' saved data; Finally writes them back.
        Dim saved = {"wmi.xml", "registry.xml"}.Select(Function(n) Path.Combine(Network, "computers", "ESTACAO01", n)).ToDictionary(Function(p) p, Function(p) File.ReadAllBytes(p))
        OnUi(Sub()
                 Try
                     Scan()
                     ' Skip(6) starts at the seventh tab page.
                     Assert.Equal({Form.tp_Env, Form.tp_UsersGroups, Form.tp_Codecs, Form.tp_Startup, Form.tp_GPO, Form.tp_Patrimony}, Form.tabc_MachineInfo.TabPages.Cast(Of TabPage)().Skip(6))
                     Assert.Equal({"IgfxTray", "Atualizador", "Agenda", "Notas"}, OpenTab(9, Form.lv_Startup).Select(Function(r) r.Split("|"c)(0)))
                     SelectRow(Form.lv_Startup, "Atualizador")
                     ' The deleted row disappears without any wait, and the other entries keep
                     ' their order.
                     Form.DeleteToolStripMenuItem1.PerformClick()
                     Assert.Equal({"IgfxTray", "Agenda", "Notas"}, Form.lv_Startup.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
                 Finally
                     For Each file In saved
                         IO.File.WriteAllBytes(file.Key, file.Value)
                     Next
                 End Try
             End Sub)
    End Sub
End Class
