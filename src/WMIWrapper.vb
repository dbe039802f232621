' Runs WMI queries against one named computer and hands back raw result collections or DataSets.
' SetupWMIConnectionOptions must run first: it builds the shared connection options and the
' root\cimv2 scope that TryWMIConnection connects and that RunQuery uses by default. The read-only
' properties and most Get functions each run a fresh query through RunQuery. Some functions build
' their own scope for another namespace but reuse the same options. The Sub handlers with
' DoWorkEventArgs fit BackgroundWorker.DoWork: each fills a one-table DataSet and returns it
' through e.Result.
Imports System.IO
Imports System.Management
Imports System.Globalization
Imports System.Management.ManagementObjectCollection
Public NotInheritable Class WMIWrapper

    ''' <summary>
    ''' A single searcher is shared by both RunQuery overloads, and each call overwrites its Scope
    ''' and Query before Get, so its settings hold only until the next call.
    ''' </summary>
    Private WMISearcher As ManagementObjectSearcher = New ManagementObjectSearcher

    ' Declare WMIScope variables at class scope
    Public WMIScope As ManagementScope
    ''' <summary>
    ''' These options are built in SetupWMIConnectionOptions and are reused for the extra scopes in
    ''' SensorInfo, GetIEInfo and GetGPOS, so they too must exist before those calls.
    ''' </summary>
    Public WMIConnectionOptions As ConnectionOptions
    Private m_computername As String

    ''' <summary>
    ''' The setter stores the name upper-cased in the current culture, so "pc01" becomes "PC01".
    ''' Every scope path and the local-machine check use this stored form, and assigning Nothing
    ''' throws because ToUpper is called on it.
    ''' </summary>
    Public Property computername() As String
        Get
            Return m_computername
        End Get
        Set(ByVal value As String)
            m_computername = value.ToUpper(CultureInfo.CurrentCulture)
        End Set
    End Property

    ''' <summary>
    ''' Only the name is stored here; no options, scope or connection exist yet.
    ''' </summary>
    Public Sub New(ByVal c As String)
        computername = c
    End Sub

    ''' <summary>
    ''' Each property here queries again on every access, through WMIScope (\\NAME\root\cimv2), and
    ''' returns a new collection.
    ''' </summary>
    Public ReadOnly Property SummaryInfo() As ManagementObjectCollection
        Get
            Return RunQuery("select * from Win32_ComputerSystem")
        End Get
    End Property

    Public ReadOnly Property TimeZoneInfo() As ManagementObjectCollection
        Get
            Return RunQuery("select * from Win32_Timezone")
        End Get
    End Property

    Public ReadOnly Property MemoryInfo() As ManagementObjectCollection
        Get
            Return RunQuery("select * from  Win32_PerfFormattedData_PerfOS_Memory")
        End Get
    End Property

    Public ReadOnly Property BIOSInfo() As ManagementObjectCollection
        Get
            Return RunQuery("select * from Win32_BIOS")
        End Get
    End Property

    Public ReadOnly Property SMBIOSInfo() As ManagementObjectCollection
        Get
            Return RunQuery("select * from Win32_SystemEnclosure")
        End Get
    End Property

    Public ReadOnly Property UUIDInfo() As ManagementObjectCollection
        Get
            Return RunQuery("select * from Win32_ComputerSystemProduct")
        End Get
    End Property

    ''' <summary>
    ''' Temperature data lives in root\WMI rather than root\cimv2, so this property builds its own
    ''' scope with the shared options instead of using WMIScope.
    ''' </summary>
    Public ReadOnly Property SensorInfo() As ManagementObjectCollection
        Get
            'Temperature Sensors
            Dim scope As New ManagementScope(("\\" & computername & "\root\WMI"), WMIConnectionOptions)
            Return RunQuery("select * from MSAcpi_ThermalZoneTemperature", scope)
        End Get
    End Property

    Public ReadOnly Property OSInfo() As ManagementObjectCollection
        Get
            Return RunQuery("select * from Win32_OperatingSystem")
        End Get
    End Property

    Public ReadOnly Property CPUInfo() As ManagementObjectCollection
        Get
            Return RunQuery("select * from Win32_Processor")
        End Get
    End Property

    Public ReadOnly Property DisplayInfo() As ManagementObjectCollection
        Get
            ' Only controllers whose Availability property equals 3 are returned.
            Return RunQuery("select * from Win32_VideoController Where Availability=3")
        End Get
    End Property

    Public ReadOnly Property MultimediaInfo() As ManagementObjectCollection
        Get
            Return RunQuery("select * from Win32_SoundDevice")
        End Get
    End Property

    Public ReadOnly Property NetworkInfo() As ManagementObjectCollection
        Get
            ' Adapter configurations without IP enabled are filtered out.
            Return RunQuery("select * from Win32_NetworkAdapterConfiguration where IPEnabled=TRUE")
        End Get
    End Property

    Public ReadOnly Property LocalDrivesInfo() As ManagementObjectCollection
        Get
            ' The same class is split by DriveType: 3 here and 4 in MappedDrives_LocalMode.
            Return RunQuery("select * from Win32_LogicalDisk Where DriveType = 3")
        End Get
    End Property

    Public ReadOnly Property CDRomInfo() As ManagementObjectCollection
        Get
            Return RunQuery("select * from Win32_CDROMDrive")
        End Get
    End Property

    Public ReadOnly Property SharesInfo() As ManagementObjectCollection
        Get
            Return RunQuery("select * from Win32_Share")
        End Get
    End Property

    Public ReadOnly Property PrinterInfo() As ManagementObjectCollection
        Get
            Return RunQuery("select * from Win32_Printer")
        End Get
    End Property

    Public ReadOnly Property MappedDrives_LocalMode() As ManagementObjectCollection
        Get
            Return RunQuery("select * from Win32_LogicalDisk Where DriveType = 4")
        End Get
    End Property

    ''' <summary>
    ''' This queries RSOP_GPO through the root\cimv2 scope, unlike GetGPOS, which targets the rsop
    ''' namespaces.
    ''' </summary>
    Public ReadOnly Property RSOPInfo() As ManagementObjectCollection
        Get
            Return RunQuery("Select * from RSOP_GPO")
        End Get
    End Property

    ''' <summary>
    ''' Credentials are decided first and the local-machine check runs afterwards, so for the local
    ''' computer it overrides any alternate user and password. WMI does not accept explicit
    ''' credentials on local connections.
    ''' </summary>
    Public Sub SetupWMIConnectionOptions()
        WriteLog("Checking WMI for " & computername)
        WMIConnectionOptions = New ConnectionOptions
        With WMIConnectionOptions
            .EnablePrivileges = True
            ' The version checked is the machine running this code, not the target. With 5.0,
            ' Packet authentication is set. AndAlso binds tighter than OrElse, so the next test
            ' reads (5.1) or (major 6 and up). Any other version, such as 5.2, matches neither
            ' branch and keeps the default silently.
            If Environment.OSVersion.Version.Major = 5 AndAlso Environment.OSVersion.Version.Minor = 0 Then
                'Running on win2000; only Connect Authentication allowed
                WriteLog("Host machine running Windows 2000. Connect Packet mode being used")
                .Authentication = AuthenticationLevel.Packet
            ElseIf Environment.OSVersion.Version.Major = 5 AndAlso Environment.OSVersion.Version.Minor = 1 OrElse _
                   Environment.OSVersion.Version.Major >= 6 Then
                WriteLog("Host machine running XP or higher. Default Authentication mode being used")
            End If
            If My.Settings.WMIUsingAlternateCredentials = True Then
                ' For a local account the user is qualified with the target name. For example,
                ' computer PC01 and user admin give "PC01\admin".
                If My.Settings.WMILocalAccount = True Then
                    .Username = computername & "\" & My.Settings.WMIUserID
                Else
                    .Username = My.Settings.WMIUserID
                End If
                ' The stored setting is passed through UnprotectPassword before use, so only its
                ' unprotected form reaches the options.
                .Password = UnprotectPassword(My.Settings.WMIPassword)
                WriteLog("Using alternate credentials for WMI")
            Else
                ' Without alternate credentials, the connection impersonates the current user and
                ' clears any user and password left from an earlier call.
                .Impersonation = ImpersonationLevel.Impersonate
                .Username = Nothing
                .Password = Nothing
                WriteLog("Using current user's credentials for WMI")
            End If
        End With

        If computername = My.Computer.Name Then
            With WMIConnectionOptions
                .Impersonation = ImpersonationLevel.Impersonate
                .Username = Nothing
                .Password = Nothing
            End With
        Else
            ' The status message is shown only for remote targets.
            NewMainForm.UpdateStatusStripLabel("Tentando conexão WMI em " & computername & ". Por favor, espere...")
        End If

        ' Create ManagementScope and bind connection options
        WMIScope = New ManagementScope(("\\" & computername & "\root\cimv2"), WMIConnectionOptions)
    End Sub

    ''' <summary>
    ''' The function value starts as False and becomes True only when the scope reports connected
    ''' after the attempt. Both catch blocks report the error and fall through to that check, so a
    ''' failure returns False.
    ''' </summary>
    Public Function TryWMIConnection() As Boolean
        ' Test connection to root class
        ' Return True if successful

        TryWMIConnection = False
        Try
            WMIScope.Connect()
        Catch ex As ManagementException When ex.ErrorCode = ManagementStatus.AccessDenied
            ' Handles access denied errors
            Dim userName As String = String.Empty
            ' The name shown is the configured WMI user if one is set, otherwise the current
            ' Windows user.
            If My.Settings.WMIUserID = String.Empty Then
                userName = My.User.Name.ToUpper(CultureInfo.CurrentCulture)
            Else
                userName = My.Settings.WMIUserID.ToUpper(CultureInfo.CurrentCulture)
            End If
            MessageBox.Show(userName & " has insufficient rights on " & computername, "Access Denied", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            WriteLog("WMI error: Access denied")

        Catch ex As Exception
            WriteLog("WMI Connection Problem: " & ex.Message)
            MessageBox.Show("WMI Connection Problem: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            NewMainForm.UpdateStatusStripLabel("WMI Connection Error!")
            NewMainForm.Cursor = Cursors.Default
        End Try

        ' Success is judged by IsConnected rather than by the absence of an exception.
        If WMIScope.IsConnected Then
            WriteLog("Conexão WMI está OK para " & computername)
            NewMainForm.UpdateStatusStripLabel("Conexão WMI está OK para " & computername)
            Return True
        End If
    End Function

    ''' <summary>
    ''' With ReturnImmediately set, Get returns before all results arrive, and the objects are
    ''' fetched as the collection is enumerated. Enumeration errors therefore surface in the
    ''' caller's loop, not here.
    ''' </summary>
    Public Function RunQuery(ByVal QueryText As String) As ManagementObjectCollection
        WMISearcher.Scope = WMIScope
        WMISearcher.Query = New SelectQuery(QueryText)
        WMISearcher.Options.ReturnImmediately = True
        Return WMISearcher.Get
    End Function

    ''' <summary>
    ''' This overload replaces the searcher's Scope with the given one. The next RunQuery(QueryText)
    ''' call sets it back to WMIScope.
    ''' </summary>
    Public Function RunQuery(ByVal QueryText As String, ByVal AlternateScope As ManagementScope) As ManagementObjectCollection
        WMISearcher.Scope = AlternateScope
        WMISearcher.Query = New SelectQuery(QueryText)
        WMISearcher.Options.ReturnImmediately = True
        Return WMISearcher.Get
    End Function

    ''' <summary>
    ''' Backslashes are doubled before apostrophes are escaped; the reverse order would double the
    ''' backslash just added. For example, O'Brien becomes O\'Brien and C:\x becomes C:\\x. Nothing
    ''' is returned unchanged.
    ''' </summary>
    Private Shared Function EscapeWql(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("\", "\\").Replace("'", "\'")
    End Function

    Public Function GetIEInfo() As ManagementObjectCollection
        ' Internet Explorer data is read from its own namespace under root\cimv2, using the shared
        ' options.
        Dim scope As New ManagementScope(("\\" & computername & "\root\cimv2\Applications\MicrosoftIE"), WMIConnectionOptions)
        Return RunQuery("select * from MicrosoftIE_Summary", scope)
    End Function

    Public Function GetGPOS(ByVal GPOType As String) As ManagementObjectCollection
        Dim rsopNamespace As String = String.Empty
        ' Only "computer" and "user" select a namespace. Any other value leaves it empty, so the
        ' scope path is just \\NAME.
        Select Case GPOType
            Case "computer"
                rsopNamespace = "\root\rsop\computer"
            Case "user"
                ' User RSoP namespaces are named after the logged-on user's SID with dashes turned
                ' into underscores, so S-1-5 becomes S_1_5.
                rsopNamespace = "\root\rsop\user\" & NewMainForm.LoggedUserSID.Replace("-", "_")
        End Select

        Dim scope As New ManagementScope("\\" & computername & rsopNamespace, WMIConnectionOptions)
        Return RunQuery("select * from RSOP_GPO", scope)
    End Function

    Public Function GetStartupItems() As ManagementObjectCollection
        Dim startupUser As String = EscapeWql(NewMainForm.LoggedUserDomain) & "\\" & EscapeWql(NewMainForm.LoggedUserID)
        Return RunQuery("Select * from Win32_StartupCommand Where User = 'All Users' Or User ='" & startupUser & "'")
    End Function

    Public Function GetEventLogs(ByVal log As String) As ManagementObjectCollection
        ' "All" returns every event log file; any other text becomes an escaped LogFileName
        ' filter.
        If log = "All" Then
            Return RunQuery("select * from Win32_NTEventLogFile")
        Else
            Return RunQuery("select * from Win32_NTEventLogFile where LogFileName ='" & EscapeWql(log) & "'")
        End If
    End Function

    ''' <summary>
    ''' The handler runs on the worker thread and uses the shared searcher. An exception here ends
    ''' the handler, and BackgroundWorker reports it through RunWorkerCompleted instead of e.Result.
    ''' Columns.Add(name) creates String columns, so each property value is stored as text.
    ''' </summary>
    Public Sub GetServices(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Using ds As New DataSet("Services")
            Dim dt As DataTable
            Dim dr As DataRow
            Dim MObj As ManagementBaseObject
            dt = New DataTable("tbl_Services")
            ds.Tables.Add(dt)
            With dt
                .Columns.Add("Name")
                .Columns.Add("DisplayName")
                .Columns.Add("State")
                .Columns.Add("StartMode")
                .Columns.Add("StartName")
                .Columns.Add("PathName")
                .Columns.Add("Description")
            End With
            For Each MObj In RunQuery("select * from Win32_Service")
                dr = dt.NewRow
                With dr
                    .Item("Name") = MObj.Item("Name")
                    .Item("DisplayName") = MObj.Item("DisplayName")
                    .Item("State") = MObj.Item("State")
                    .Item("StartMode") = MObj.Item("StartMode")
                    .Item("StartName") = MObj.Item("StartName")
                    .Item("PathName") = MObj.Item("PathName")
                    .Item("Description") = MObj.Item("Description")
                End With
                dt.Rows.Add(dr)
            Next
            e.Result = ds
        End Using
    End Sub

    Public Sub GetProcesses(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Using ds As New DataSet("Processes")
            Dim dt As DataTable
            Dim dr As DataRow
            Dim MObj As ManagementBaseObject
            dt = New DataTable("tbl_Processes")
            ds.Tables.Add(dt)
            With dt.Columns
                .Add("Name")
                .Add("ExecutablePath")
                .Add("ID")
                .Add("WorkingSetSize")
                .Add("PageFileUsage")
            End With
            ' Processes whose ExecutablePath is null are excluded.
            For Each MObj In RunQuery("select * from Win32_Process Where ExecutablePath <> Null")
                dr = dt.NewRow
                With dr
                    .Item("Name") = MObj.Item("Name")
                    .Item("ExecutablePath") = MObj.Item("ExecutablePath")
                    .Item("ID") = MObj.Item("ProcessID")
                    ' The byte counts are divided by 1024 with floating-point /, so 1536 bytes is
                    ' stored as the text of 1.5 (KB).
                    .Item("WorkingSetSize") = CLng(MObj.Item("WorkingSetSize")) / 1024
                    .Item("PageFileUsage") = CLng(MObj.Item("PageFileUsage")) / 1024
                End With
                dt.Rows.Add(dr)
            Next
            e.Result = ds
        End Using
    End Sub

    Public Sub GetUpdates(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Using ds As New DataSet("Updates")
            Dim dt As DataTable
            Dim dr As DataRow
            Dim MObj As ManagementBaseObject
            dt = New DataTable("tbl_Updates")
            ds.Tables.Add(dt)
            With dt.Columns
                .Add("Description")
                .Add("FixComments")
                .Add("InstalledOn")
            End With
            ' Entries whose HotFixID is 'File 1' are skipped.
            For Each MObj In RunQuery("select * from Win32_QuickFixEngineering Where HotFixID <> 'File 1'")
                dr = dt.NewRow
                With dr
                    ' CStr of a missing property gives Nothing, which IsNullOrEmpty treats like
                    ' "", so absent values show "N/A".
                    If String.IsNullOrEmpty(CStr(MObj.Item("Description"))) Then
                        .Item("Description") = "N/A"
                    Else
                        .Item("Description") = CStr(MObj.Item("Description"))
                    End If
                    If String.IsNullOrEmpty(CStr(MObj.Item("InstalledOn"))) Then
                        .Item("InstalledOn") = "N/A"
                    Else
                        Dim InstalledOn As String = CStr(MObj.Item("InstalledOn"))
                        Dim ConversionOK As Boolean
                        Dim ReturnValue As DateTime
                        Try
                            ' The text is read month-first in the en-US culture and rewritten
                            ' day-first. Because "/" in a custom format is the current culture's
                            ' date separator, the output separator can differ. Text that fails to
                            ' parse is kept as it came.
                            ReturnValue = DateTime.Parse(InstalledOn, CultureInfo.GetCultureInfo("en-us"))
                            ConversionOK = True
                        Catch ex As Exception
                            ConversionOK = False
                        End Try
                        If ConversionOK = False Then
                            .Item("InstalledOn") = InstalledOn
                        Else
                            .Item("InstalledOn") = ReturnValue.ToString("dd/MM/yyyy")
                        End If
                    End If
                    ' FixComments gets no "N/A" substitute, unlike the two columns above.
                    .Item("FixComments") = CStr(MObj.Item("FixComments"))
                End With
                dt.Rows.Add(dr)
            Next
            e.Result = ds
        End Using
    End Sub

    Public Sub GetEnvironmentVars(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Using ds As New DataSet("EnvironmentVars")
            Dim dt As DataTable
            Dim dr As DataRow
            Dim MObj As ManagementBaseObject
            dt = New DataTable("tbl_EnvironmentVars")
            ds.Tables.Add(dt)
            With dt.Columns
                .Add("Name")
                .Add("VariableValue")
                .Add("UserName")
                .Add("SystemVariable")
            End With
            For Each MObj In RunQuery("select * from Win32_Environment")
                dr = dt.NewRow
                With dr
                    .Item("Name") = MObj.Item("Name")
                    .Item("VariableValue") = MObj.Item("VariableValue")
                    .Item("UserName") = MObj.Item("UserName")
                    .Item("SystemVariable") = MObj.Item("SystemVariable")
                End With
                dt.Rows.Add(dr)
            Next
            e.Result = ds
        End Using
    End Sub

    Public Sub GetCodecs(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Using ds As New DataSet("Codecs")
            Dim dt As DataTable
            Dim dr As DataRow
            Dim MObj As ManagementBaseObject
            dt = New DataTable("tbl_Codecs")
            ds.Tables.Add(dt)
            With dt.Columns
                .Add("Path")
                .Add("Version")
                .Add("Description")
                .Add("Group")
                .Add("InstallDate")
            End With
            For Each MObj In RunQuery("select * from Win32_CodecFile")
                dr = dt.NewRow
                With dr
                    ' FileName and Extension are joined with a dot, so "codec" and "dll" give
                    ' "codec.dll". A null part concatenates as empty text, leaving only the dot.
                    .Item("Path") = CStr(MObj.Item("FileName")) & "." & CStr(MObj.Item("Extension"))
                    .Item("Version") = MObj.Item("Version")
                    .Item("Description") = MObj.Item("Description")
                    .Item("Group") = MObj.Item("Group")
                    ' InstallDate is a DMTF string (yyyymmddHHMMSS.mmmmmmsUUU) converted to
                    ' local time and then formatted with the current culture. An empty one
                    ' leaves the cell empty; a malformed string makes the conversion throw,
                    ' which ends the whole handler.
                    If Not String.IsNullOrEmpty(CStr(MObj.Item("InstallDate"))) Then .Item("InstallDate") = CStr(System.Management.ManagementDateTimeConverter.ToDateTime(CStr(MObj.Item("InstallDate"))))
                End With
                dt.Rows.Add(dr)
            Next
            e.Result = ds
        End Using
    End Sub
End Class

''' <summary>
''' Labels the kind of data in a list-view column; the four values run consecutively from 0.
''' </summary>
Public Enum ListViewColumnDataType
    [String] = 0
    [Integer] = 1
    [Date] = 2
    DateTime = 3
End Enum
