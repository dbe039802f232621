Imports XManager.CustomActionFrame

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class NewMainForm
    Inherits System.Windows.Forms.Form

    ReadOnly AppVersion As String = "Prirator Control v" & Application.ProductVersion
    ' Flag if we have retrieved Services-info for selected server
    Private ServicesInfoRetrieved As Boolean
    'Flag if we already have updates info
    Private bln_UpdatesInfo As Boolean

    ''' <summary>
    ''' Boolean fields start False until assigned.
    ''' </summary>
    Private bln_EnvInfo As Boolean
    Private bln_CodecInfo As Boolean
    ''' <summary>
    ''' Nothing until assigned, not an empty string.
    ''' </summary>
    Private m_DHCPServer As String

    'Flag to keep from resizing things while form is loading
    Private m_FormLoading As Boolean
    'Whether or not we already retrieved info for this computer
    Private m_blnDiskInfo As Boolean
    ''' <summary>
    ''' Like m_blnDiskInfo, these Booleans start False for each new form instance.
    ''' </summary>
    Private m_blnStartupInfo As Boolean
    Private m_blnProcessesInfo As Boolean
    Private m_blnSoftInfo As Boolean
    Private m_UserGroupInfo As Boolean
    Private m_GPOInfo As Boolean


    'Various things used throughout the program, for easy access - Active Directory related things.
    Private computername As String
    ''' <summary>
    ''' These three Strings start as Nothing, so check them for Nothing rather than only for an
    ''' empty string.
    ''' </summary>
    Private sid As String
    Private Loggedonuserid As String
    Private LoggedonuserDomain As String

    ''' <summary>
    ''' DirectoryEntry is IDisposable as well. It is Nothing until assigned.
    ''' </summary>
    Private m_RootLDAP As DirectoryServices.DirectoryEntry
    Private computerldappath As String ' Full LDAP path to the computer.
    ''' <summary>
    ''' SearchResultCollection holds unmanaged directory resources and is IDisposable. Whoever
    ''' replaces this reference is responsible for disposing the previous collection.
    ''' </summary>
    Private searchResults As DirectoryServices.SearchResultCollection
    ''' <summary>
    ''' Nothing until an array is assigned, so indexing or taking Length before that throws.
    ''' </summary>
    Private ADpropstoload() As String
    ''' <summary>
    ''' Resolved once per form instance from the current Windows user's roaming profile, so each
    ''' user who runs the tool gets their own custom actions file. Nothing here creates the folder.
    ''' </summary>
    Private AppDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)

    'List of ldap path assoicated with each machine listed in the tabp_Menu. Key will be machine name, value the ldap path
    Public LdapPathDictionary As New Dictionary(Of String, String)

    'Various output from WMI - Used by all Subroutines and Functions here and there.
    Public WW As WMIWrapper
    ''' <summary>
    ''' Also an IDisposable SearchResultCollection. It is Public, so code outside this form can read
    ''' or replace it.
    ''' </summary>
    Public ADMachineObject As DirectoryServices.SearchResultCollection
    ''' <summary>
    ''' Public, so code outside this form can read or replace it.
    ''' </summary>
    Public sresult As DirectoryServices.SearchResult
    Public CustomActionXMLFile As String = AppDataPath & "\Prirator Control\CustomActions.XML"

    ''' <summary>
    ''' Field initializers such as AppDataPath and CustomActionXMLFile have already run before this
    ''' body. Every WithEvents control below stays Nothing until InitializeComponent returns, so
    ''' nothing may touch them before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base form release its handle and controls even if disposing the
        ' designer components throws.
        Try
            ' components stays Nothing when the designer created no non-control components. The
            ' check also skips this step on a finalizer pass, where disposing is False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

End Class
