Partial Class NewMainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents LinksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XManagerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UtilsrctrlxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TaskSchedulerClassToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tp_GPO As System.Windows.Forms.TabPage
    Friend WithEvents lv_GPO As System.Windows.Forms.ListView
    Friend WithEvents IpTextBox1 As XManager.IPTextBox
    Friend WithEvents txt_SingleMachine As System.Windows.Forms.TextBox
    Friend WithEvents grpb_ScanSingleMachine As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RemoteConsoleWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManageCustomActionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomActionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents tls_Main As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_MMC As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_RemoteDesktop As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_RemoteAssist As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_RegEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_VNC As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_GPEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_CreateScheduledTask As System.Windows.Forms.ToolStripButton
    Friend WithEvents MachineControlDropDownButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents RestartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShutdownToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogoffUserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_Requery As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_Help As System.Windows.Forms.ToolStripButton

    Public Property ComputerBeingScanned() As String
        Get
            Return computername
        End Get
        Set(ByVal value As String)
            computername = value.ToUpper(System.Globalization.CultureInfo.CurrentCulture)
        End Set
    End Property

    Public Property LoggedUserSID() As String
        Get
            Return sid
        End Get
        Set(ByVal value As String)
            sid = value
        End Set
    End Property

    Public Property LoggedUserID() As String
        Get
            Return Loggedonuserid
        End Get
        Set(ByVal value As String)
            Loggedonuserid = value
        End Set
    End Property

    Public Property LoggedUserDomain() As String
        Get
            Return LoggedonuserDomain
        End Get
        Set(ByVal value As String)
            LoggedonuserDomain = value
        End Set
    End Property

    Public Property ComputerBeingScannedLDAPPath() As String
        Get
            Return computerldappath
        End Get
        Set(ByVal value As String)
            computerldappath = value
        End Set
    End Property

    Public Property RootLDAP() As DirectoryServices.DirectoryEntry
        Get
            Return m_RootLDAP
        End Get
        Set(ByVal value As DirectoryServices.DirectoryEntry)
            m_RootLDAP = value
        End Set
    End Property

    Public Property SoftwareInfoRetrieved() As Boolean
        Get
            Return m_blnSoftInfo
        End Get
        Set(ByVal value As Boolean)
            m_blnSoftInfo = value
        End Set
    End Property

    Public Property ProcessesInfoRetrieved() As Boolean
        Get
            Return m_blnProcessesInfo
        End Get
        Set(ByVal value As Boolean)
            m_blnProcessesInfo = value
        End Set
    End Property

    Public Property StartupItemsInfoRetrieved() As Boolean
        Get
            Return m_blnStartupInfo
        End Get
        Set(ByVal value As Boolean)
            m_blnStartupInfo = value
        End Set
    End Property

    Public Property DisksInfoRetrieved() As Boolean
        Get
            Return m_blnDiskInfo
        End Get
        Set(ByVal value As Boolean)
            m_blnDiskInfo = value
        End Set
    End Property

    Public Property UsersAndGroupsInfoRetrieved() As Boolean
        Get
            Return m_UserGroupInfo
        End Get
        Set(ByVal value As Boolean)
            m_UserGroupInfo = value
        End Set
    End Property

    Public Property GPOInfoRetrieved() As Boolean
        Get
            Return m_GPOInfo
        End Get
        Set(ByVal value As Boolean)
            m_GPOInfo = value
        End Set
    End Property

    Public Property FormIsLoading() As Boolean
        Get
            Return m_FormLoading
        End Get
        Set(ByVal value As Boolean)
            m_FormLoading = value
        End Set
    End Property

    Friend WithEvents tp_Patrimony As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents assettag_field As System.Windows.Forms.TextBox
    Friend WithEvents apply_assettag As System.Windows.Forms.Button
    Friend WithEvents serialnumber_field As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents apply_serialnumber As System.Windows.Forms.Button
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents apply_uuid As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents generate_uuid As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents g_uuid As System.Windows.Forms.TextBox
    Friend WithEvents uuid_field As System.Windows.Forms.TextBox
End Class
