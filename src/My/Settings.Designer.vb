Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "11.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region

        ' Mono writes a setting still at its default as an empty value, which the next start would
        ' read in place of the default, so each setting is given its own value before any save.
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each value As Global.System.Configuration.SettingsPropertyValue In PropertyValues
                value.PropertyValue = value.PropertyValue
            Next
        End Sub
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NewProjectForm() As Global.System.Drawing.Point
            Get
                Return CType(Me("NewProjectForm"),Global.System.Drawing.Point)
            End Get
            Set
                Me("NewProjectForm") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ChosenProfiles() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("ChosenProfiles"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("ChosenProfiles") = value
            End Set
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SoftwareName() As String
            Get
                Return CType(Me("SoftwareName"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SoftwareVersion() As String
            Get
                Return CType(Me("SoftwareVersion"),String)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WorkBookProperties() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("WorkBookProperties"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("WorkBookProperties") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("X:\Credential Manager\XEmailSignature\Xemailsignature.exe")>  _
        Public Property Xemailsignature() As String
            Get
                Return CType(Me("Xemailsignature"),String)
            End Get
            Set
                Me("Xemailsignature") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("X:\Credential Manager\XAdminTools\admintools.exe")>  _
        Public Property XadminTools() As String
            Get
                Return CType(Me("XadminTools"),String)
            End Get
            Set
                Me("XadminTools") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("X:\Credential Manager\ISTCheck\istcheck_win.exe")>  _
        Public Property Istcheck() As String
            Get
                Return CType(Me("Istcheck"),String)
            End Get
            Set
                Me("Istcheck") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("X:\Credential Manager\PCManager\PCManager.exe")>  _
        Public Property PCManager() As String
            Get
                Return CType(Me("PCManager"),String)
            End Get
            Set
                Me("PCManager") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("X:\Credential Manager\INIContents\inicontents.exe")>  _
        Public Property INIContents() As String
            Get
                Return CType(Me("INIContents"),String)
            End Get
            Set
                Me("INIContents") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("X:\Credential Manager\XNetMeter\XNetMeter.exe")>  _
        Public Property XNetMeter() As String
            Get
                Return CType(Me("XNetMeter"),String)
            End Get
            Set
                Me("XNetMeter") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("X:\Credential Manager\XNotepad\notepad.exe")>  _
        Public Property XNotepad() As String
            Get
                Return CType(Me("XNotepad"),String)
            End Get
            Set
                Me("XNotepad") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WMIUsingAlternateCredentials() As Boolean
            Get
                Return CType(Me("WMIUsingAlternateCredentials"),Boolean)
            End Get
            Set
                Me("WMIUsingAlternateCredentials") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WMILocalAccount() As Boolean
            Get
                Return CType(Me("WMILocalAccount"),Boolean)
            End Get
            Set
                Me("WMILocalAccount") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("WMI_PASSWORD_PLACEHOLDER")>  _
        Public Property WMIPassword() As String
            Get
                Return CType(Me("WMIPassword"),String)
            End Get
            Set
                Me("WMIPassword") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WMIUserID() As String
            Get
                Return CType(Me("WMIUserID"),String)
            End Get
            Set
                Me("WMIUserID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("PCMVERS_PASSWORD_PLACEHOLDER")>  _
        Public Property PcmversPassword() As String
            Get
                Return CType(Me("PcmversPassword"),String)
            End Get
            Set
                Me("PcmversPassword") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("PCMVERS_USERNAME_PLACEHOLDER")>  _
        Public Property PcmversUsername() As String
            Get
                Return CType(Me("PcmversUsername"),String)
            End Get
            Set
                Me("PcmversUsername") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AgentHardwareReportLabel() As Global.System.Collections.Specialized.StringDictionary
            Get
                Return CType(Me("AgentHardwareReportLabel"),Global.System.Collections.Specialized.StringDictionary)
            End Get
            Set
                Me("AgentHardwareReportLabel") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LicenseKey() As String
            Get
                Return CType(Me("LicenseKey"),String)
            End Get
            Set
                Me("LicenseKey") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property AppConfigured() As Boolean
            Get
                Return CType(Me("AppConfigured"),Boolean)
            End Get
            Set
                Me("AppConfigured") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property AutoUpdateCheck() As Boolean
            Get
                Return CType(Me("AutoUpdateCheck"),Boolean)
            End Get
            Set
                Me("AutoUpdateCheck") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property DHCPServer() As String
            Get
                Return CType(Me("DHCPServer"),String)
            End Get
            Set
                Me("DHCPServer") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DisplaySplash() As Boolean
            Get
                Return CType(Me("DisplaySplash"),Boolean)
            End Get
            Set
                Me("DisplaySplash") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LogFileFolder() As String
            Get
                Return CType(Me("LogFileFolder"),String)
            End Get
            Set
                Me("LogFileFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("PriratorControl.log")>  _
        Public Property LogFileName() As String
            Get
                Return CType(Me("LogFileName"),String)
            End Get
            Set
                Me("LogFileName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MachineNamePrefix() As String
            Get
                Return CType(Me("MachineNamePrefix"),String)
            End Get
            Set
                Me("MachineNamePrefix") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Proxy() As String
            Get
                Return CType(Me("Proxy"),String)
            End Get
            Set
                Me("Proxy") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ProxyID() As String
            Get
                Return CType(Me("ProxyID"),String)
            End Get
            Set
                Me("ProxyID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ProxyPassword() As String
            Get
                Return CType(Me("ProxyPassword"),String)
            End Get
            Set
                Me("ProxyPassword") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("8080")>  _
        Public Property ProxyPort() As Integer
            Get
                Return CType(Me("ProxyPort"),Integer)
            End Get
            Set
                Me("ProxyPort") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property RemoteExecuteLocation() As String
            Get
                Return CType(Me("RemoteExecuteLocation"),String)
            End Get
            Set
                Me("RemoteExecuteLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ScanAll() As Boolean
            Get
                Return CType(Me("ScanAll"),Boolean)
            End Get
            Set
                Me("ScanAll") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ScanCodecs() As Boolean
            Get
                Return CType(Me("ScanCodecs"),Boolean)
            End Get
            Set
                Me("ScanCodecs") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ScanDisks() As Boolean
            Get
                Return CType(Me("ScanDisks"),Boolean)
            End Get
            Set
                Me("ScanDisks") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ScanEnv() As Boolean
            Get
                Return CType(Me("ScanEnv"),Boolean)
            End Get
            Set
                Me("ScanEnv") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ScanGPOs() As Boolean
            Get
                Return CType(Me("ScanGPOs"),Boolean)
            End Get
            Set
                Me("ScanGPOs") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ScanProcesses() As Boolean
            Get
                Return CType(Me("ScanProcesses"),Boolean)
            End Get
            Set
                Me("ScanProcesses") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ScanServices() As Boolean
            Get
                Return CType(Me("ScanServices"),Boolean)
            End Get
            Set
                Me("ScanServices") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ScanSoftware() As Boolean
            Get
                Return CType(Me("ScanSoftware"),Boolean)
            End Get
            Set
                Me("ScanSoftware") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ScanStartup() As Boolean
            Get
                Return CType(Me("ScanStartup"),Boolean)
            End Get
            Set
                Me("ScanStartup") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ScanUpdates() As Boolean
            Get
                Return CType(Me("ScanUpdates"),Boolean)
            End Get
            Set
                Me("ScanUpdates") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ScanUsers() As Boolean
            Get
                Return CType(Me("ScanUsers"),Boolean)
            End Get
            Set
                Me("ScanUsers") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property UseProxy() As Boolean
            Get
                Return CType(Me("UseProxy"),Boolean)
            End Get
            Set
                Me("UseProxy") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property VNCEXELocation() As String
            Get
                Return CType(Me("VNCEXELocation"),String)
            End Get
            Set
                Me("VNCEXELocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5900")>  _
        Public Property VNCPort() As Integer
            Get
                Return CType(Me("VNCPort"),Integer)
            End Get
            Set
                Me("VNCPort") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("UltraVNC")>  _
        Public Property VNCVersion() As String
            Get
                Return CType(Me("VNCVersion"),String)
            End Get
            Set
                Me("VNCVersion") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property WMIQBLoc() As String
            Get
                Return CType(Me("WMIQBLoc"),String)
            End Get
            Set
                Me("WMIQBLoc") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property XMLFileFolder() As String
            Get
                Return CType(Me("XMLFileFolder"),String)
            End Get
            Set
                Me("XMLFileFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:8731/XManagerLicenseVerify.asmx")>  _
        Public ReadOnly Property XManager_Verify_License_XManager_LanvaTra_XManagerLicenseVerify() As String
            Get
                Return CType(Me("XManager_Verify_License_XManager_LanvaTra_XManagerLicenseVerify"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:8731/XManagerLicenseVerify.asmx")>  _
        Public ReadOnly Property XManager_verify_license_XManager_LanvaTra_LanvaTra() As String
            Get
                Return CType(Me("XManager_verify_license_XManager_LanvaTra_LanvaTra"),String)
            End Get
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.XManager.My.MySettings
            Get
                Return Global.XManager.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
