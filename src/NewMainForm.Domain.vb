Imports System.DirectoryServices

Partial Public Class NewMainForm
    Inherits System.Windows.Forms.Form

#Region " Variables "

#End Region

#Region " Form Constructors "

    Private Sub NewMainform_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        FormIsLoading = True 'This is used to let the singleaction() sub know if it should ask the user whether or not to update the particular GUI element only if the form has been fully loaded (i.e. a user need not be asked since it's loading the elements in the first place)
        Text = "Prirator Control" 'Application informative tile
        Icon = My.Resources.XManager
        'This object will be used to determine whether or not to present the user with a connection error when the form loads, depending on whether or not the app was set to run in local mode.
        RootLDAP = New DirectoryEntry("LDAP://RootDSE")
        Visible = False

        ' An unlicensed copy continues only if IsEnabled. A licensed copy continues only if its
        ' serial verifies. Otherwise the form closes and the licence form is shown. Load ends the
        ' form only once the message loop runs: Mono's loop shows the main form after Load and
        ' fails on a form that Load already closed.
        Dim LicencaCheck As LicencaLibery = New LicencaLibery
        If Not LicencaCheck.IsLicenciado Then
            If Not LicencaCheck.IsEnabled Then
                AddHandler Shown, Sub() Close()
                Licenca.Show()
                Licenca.Focus()
                Exit Sub
            End If
        Else
            If Not LicencaCheck.VerificarSerial Then
                AddHandler Shown, Sub() Close()
                Licenca.Show()
                Licenca.Focus()
                Exit Sub
            End If
        End If

        If Not My.Application.RunLocal Then
            'First let's figure out if the machine is connected to a network - if not, we'll
            'work in "offline" mode.
            If My.Computer.Network.IsAvailable Then
                'Test for the root LDAP link in the LDAP server

                Try
                    Dim ADDomain As String = String.Empty
                    ' This read is a probe: if no domain can be reached, it throws and the Catch
                    ' switches to local mode.
                    ADDomain = RootLDAP.Properties("rootDomainNamingContext").Value.ToString
                    My.Application.RunLocal = False

                Catch ex As Exception
                    ' RunLocal becomes True only when the exception has a message. That True value
                    ' makes the code below close the application.
                    If Not ex.Message = Nothing Then
                        'For now we won't check whether the error messages indicates what exactly is going on - we can do that afterwards
                        'but in this version we'll just assume that the error is due to the machine not being able to be connected to a domain in a network
                        TopMost = True
                        MessageBox.Show(Me, "O Prirator Control precisa que o sistema esteja conectado a um domínio, por favor contacte o seu administrador." &
                                        "O Prirator Control será encerrado!",
                                        "Erro de conexão ao dominio",
                                        MessageBoxButtons.OK,
                                        MessageBoxIcon.Exclamation)

                        My.Application.RunLocal = True
                        TopMost = False
                    End If
                End Try

            Else
                'Carry on, say that we are running locally
                My.Application.RunLocal = True
            End If
        End If

        ' Local mode is not supported. The form closes and the process is also killed by its image
        ' name.
        If My.Application.RunLocal Then
            'We cant use WMI to get information via LPC by specifying the PC name as localhost
            'So we'll exit
            AddHandler Shown, Sub() Close()
            Shell("taskkill /F /IM ""Prirator Control.exe""")
        Else
            'Network connection detected and is able to target the networks AD
            MenuItemControl("disable")
            Dim cbo_Item As ComboBoxItem
            ' Index 0 is always this placeholder with an empty tag. The selection handler ignores
            ' index 0.
            cbo_Item = New ComboBoxItem("Selecione um domínio", String.Empty)
            cmb_Domainlist.Items.Add(cbo_Item)
            IpTextBox1.Text = String.Empty
            ' For example, "CN=Configuration,DC=corp,DC=local" becomes "CN=Partitions,
            ' CN=Configuration,DC=corp,DC=local".
            Dim ConfigurationNamingContextLDAPPath As String = "CN=Partitions, " & RootLDAP.Properties("ConfigurationNamingContext").Value.ToString
            'The Following reads the list of Domains configured in the AD Server, located using the Configuration naming context box path obtained above.
            ADpropstoload = New String(1) {"dnsroot", "ncname"}
            'We have to locate each domain by finding the cross references under the Partitions configuration naming context on the AD Server. Partitions reprents all the domains in the AD Tree.
            searchResults = Non_Form_Routines.SearchActiveDirectory(ConfigurationNamingContextLDAPPath, "(&(objectcategory=crossRef)(systemFlags=3))", SearchScope.Subtree, "dnsroot", SortDirection.Ascending, ADpropstoload)
            Dim sresult As SearchResult
            For Each sresult In searchResults 'This loop adds all the domains in the AD to the Domain list  'We now save this "combobox.item" into a combobox. 
                ' The upper-cased dnsRoot is shown. The tag keeps ncName, the domain's
                ' distinguished name, which BuildTreeView later uses as the search path.
                cbo_Item = New ComboBoxItem(Non_Form_Routines.GetProperty(sresult, "dnsRoot").ToUpper(System.Globalization.CultureInfo.CurrentCulture), Non_Form_Routines.GetProperty(sresult, "ncName"))
                cmb_Domainlist.Items.Add(cbo_Item)
            Next
            cmb_Domainlist.SelectedIndex = 0
            Select Case My.Application.HostType
                Case "IP"
                    ' A host given as an IP must resolve through DNS before the AD lookup. If
                    ' either step fails, the sub ends here, before the form is made visible.
                    If ConnectionHandler.DoDnsResolution(ComputerBeingScanned) AndAlso Non_Form_Routines.CheckADForMachine(ComputerBeingScanned) Then
                        'We found the machine at the selected domain, proceed with a machine scan
                        TryMachineScan()
                    Else
                        Exit Sub
                    End If
                Case "NAME"
                    If Non_Form_Routines.CheckADForMachine(ComputerBeingScanned) Then
                        TryMachineScan()
                    End If
            End Select
            ' In silent mode the application exits once the scan is done, when the message loop
            ' starts (see the licence check above).
            If My.Application.RunSilent Then
                AddHandler Shown, Sub() Application.Exit()
            Else
                StartPosition = FormStartPosition.CenterScreen
                Activate()
                Me.Visible = True
            End If
        End If
    End Sub

    Private Sub NewMainform_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.HandleCreated
        With My.Settings
            ' The default paths are built from the startup folder and are applied only while
            ' AppConfigured is False. They are set before Load, whose /name and /ip scans need them.
            If Not .AppConfigured Then
                .XMLFileFolder = Application.StartupPath & "\XML"
                .RemoteExecuteLocation = Application.StartupPath & "\Ferramentas\RTCRLX\32\rctrlx.exe"
                .WMIQBLoc = Application.StartupPath & "\Ferramentas\WMIQB\WMI Query Builder.exe"
            End If
        End With
    End Sub


    ''' <summary>
    ''' With AfterDomainSelect False, results are added under tv_OUList.SelectedNode, so a node must
    ''' already be selected. The search is OneLevel, so each call loads only the direct children of
    ''' DomainLDAPPath, and deeper levels load when a node is clicked.
    ''' </summary>
    Private Sub BuildTreeView(ByVal DomainLDAPPath As String, ByVal AfterDomainSelect As Boolean)
        ADpropstoload = New String() {"name", "objectclass", "objectcategory", "DistinguishedName", "userAccountControl"} 'First we load the list of properties that we wish to load during an AD search 
        'This will help with the treeview objects, allowing us to query and list all UO's defined in the AD, list all computers in the OU, query the actual computer for its status and settings.
        searchResults = Non_Form_Routines.SearchActiveDirectory(DomainLDAPPath, "(|(objectclass=organizationalUnit)(objectclass=container)(objectcategory=computer))", SearchScope.OneLevel, "name", SortDirection.Ascending, ADpropstoload) 'The search filter shows all computers and UO's
        Non_Form_Routines.WriteLog("Lista montada: Total de UOs encontrados = " & searchResults.Count.ToString)
        'The following code compiles a list of UO's in the domain and then lists them in the treeview
        Dim OUNode As New TreeNode
        ' The dictionary is cleared on every call, so it holds only the computers of the level
        ' loaded last. Add throws if a name repeats within one load.
        LdapPathDictionary.Clear()
        ' The loop variable is the form's public sresult field, not a local, so after the loop
        ' that field holds the last search result.
        For Each sresult In searchResults
            With tv_OUList
                ' Entries with an empty name get no node, but they are still counted in the status
                ' text below.
                If Not String.IsNullOrEmpty(Non_Form_Routines.GetProperty(sresult, "name")) Then
                    If AfterDomainSelect Then
                        'Add Top node(s)
                        OUNode = .Nodes.Add(Non_Form_Routines.GetProperty(sresult, "name"))
                    Else
                        'Add all other subsequent nodes to this top node here
                        OUNode = .SelectedNode.Nodes.Add(Non_Form_Routines.GetProperty(sresult, "name"))
                    End If
                    With OUNode
                        If sresult.GetDirectoryEntry().SchemaClassName = "computer" Then
                            ' Reads index 0 directly, so a computer object without
                            ' userAccountControl makes this line throw.
                            If Non_Form_Routines.IsAccountActive(CInt(sresult.Properties("userAccountCOntrol")(0))) Then
                                .ImageKey = "ico_computer"
                                .SelectedImageKey = "ico_computer"
                                .ForeColor = Color.Black
                            Else
                                .ImageKey = "ico_computerdisabled"
                                .SelectedImageKey = "ico_computerdisabled"
                                .ForeColor = Color.Gray
                            End If
                            .Tag = "computer"
                            LdapPathDictionary.Add(Non_Form_Routines.GetProperty(sresult, "name"), Non_Form_Routines.GetProperty(sresult, "DistinguishedName"))
                        Else
                            ' Both organizationalUnit and container objects end up tagged "ou".
                            ' Only SelectedImageKey is set, so the unselected image stays the
                            ' tree's default.
                            .SelectedImageKey = "ico_ou"
                            .Tag = "ou"
                        End If
                        ' The node Name holds the distinguished name. A later click on an OU
                        ' passes it back as the LDAP path, and a click on a computer stores it as
                        ' ComputerBeingScannedLDAPPath.
                        .Name = Non_Form_Routines.GetProperty(sresult, "DistinguishedName")
                    End With
                End If
            End With
        Next
        UpdateStatusStripLabel(searchResults.Count.ToString & " registros encontrados")
    End Sub

    Private Sub cmb_Domainlist_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_Domainlist.SelectionChangeCommitted
        If cmb_Domainlist.SelectedIndex = 0 Then
            'skip to the next item (Shortcircuit IF)
        Else
            'An actual domain was picked from the list
            With Me
                .tv_OUList.Nodes.Clear()
                'Let's just work with the actual LDAP path instead of copying all the data which we will use over again when querying the AD server. WE already have all the info we need
                BuildTreeView(DirectCast(Me.cmb_Domainlist.SelectedItem, ComboBoxItem).Tag.ToString, True)
                .tabc_MainTabControl.SelectedIndex = 0
            End With
        End If
    End Sub

#End Region

#Region " Tool Strip Actions "

    Private Sub tv_OUList_NodeMouseClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tv_OUList.NodeMouseClick
        'Only Non_Form_Routines.WriteLog the name of the node if it was actually clicked and not selected by the routine that
        'Verifies if the computer still exists in the node
        Using WaitCursor As New CursorKeeper(Windows.Forms.Cursors.WaitCursor)
            ' NodeMouseClick fires before the tree changes its selection, and a right-click does
            ' not select at all. BuildTreeView relies on SelectedNode being the clicked OU, so it
            ' is set here first.
            tv_OUList.SelectedNode = e.Node
            Non_Form_Routines.WriteLog(e.Node.Text & " foi selecionado. Nome do nó=" & e.Node.Name & " Rótulo do nó=" & e.Node.Tag.ToString)
        End Using
        'calls properties of the node
        With e.Node
            Select Case .Tag.ToString
                Case "ou"
                    'When the right mouse button was pressed on an OU
                    If e.Button = Windows.Forms.MouseButtons.Right Then
                        ADPanel_ContextMenuStrip.Show(tv_OUList, e.Location) 'Show ou's context menu
                    Else
                        'left mouse button was pressed
                        'Here we send the name of the OU, so we can identify which OU's nodes to search
                        'Only retreive and add new data if there are no child nodes of the selected OU.
                        If .Nodes.Count = 0 Then
                            Non_Form_Routines.WriteLog("Enumerando nós filho para " & .Text & "(" & .Name & ", " & .Tag.ToString & ")")
                            'Show that we are searching the server
                            Using cursor As New CursorKeeper(Windows.Forms.Cursors.WaitCursor)
                                'Creates the trewview branches (Nodes) capable of showing the site structure in a treeview.
                                BuildTreeView(.Name, False)
                                .Expand()
                            End Using
                        Else
                            Non_Form_Routines.WriteLog(.Name & " já tem " & .Nodes.Count & " nós filho")
                        End If
                    End If
                Case "computer"
                    ' ComputerBeingScanned changes on either button, but the LDAP path changes
                    ' only on a left-click.
                    ComputerBeingScanned = .Text
                    If e.Button = Windows.Forms.MouseButtons.Right Then
                        'Show that menu item
                        mnui_Reboot.Enabled = True
                        cms_Management.Show(tv_OUList, e.Location)
                    Else
                        ComputerBeingScannedLDAPPath = tv_OUList.SelectedNode.Name
                        'The follwing function tests the viability of a connection and checks if we have authorisation to access the target computer
                        TryMachineScan()
                    End If
            End Select
        End With
    End Sub

    ''' <summary>
    ''' The retrieved flags are reset so that each tab queries the newly chosen computer instead of
    ''' reusing the previous one.
    ''' </summary>
    Sub TryMachineScan()
        ServicesInfoRetrieved = False
        ProcessesInfoRetrieved = False
        bln_UpdatesInfo = False
        bln_EnvInfo = False
        SoftwareInfoRetrieved = False
        UsersAndGroupsInfoRetrieved = False
        bln_CodecInfo = False
        DisksInfoRetrieved = False
        StartupItemsInfoRetrieved = False
        Using WaitCursor As New CursorKeeper(Windows.Forms.Cursors.WaitCursor)
            With Me
                ' If the ping fails, saved data is shown and the menus are disabled. If the ping
                ' works but the WMI connection fails, nothing on the form changes.
                If ConnectionHandler.PingMachine(.ComputerBeingScanned) Then
                    'we can ping, make a WMI Connection to the target computer
                    .WW = New WMIWrapper(.ComputerBeingScanned)
                    .WW.SetupWMIConnectionOptions()
                    If .WW.TryWMIConnection() Then
                        .lbl_PreviousDataFound.ResetText()
                        .GetSummaryInfo()
                        .tabc_MachineInfo.SelectTab(0)
                        .tabc_MachineInfo.Enabled = True
                        MenuItemControl("enable")
                        .UpdateStatusStripLabel("Pronto")
                    End If
                Else
                    .GetPreviousData(.ComputerBeingScanned)
                    MenuItemControl("disable")
                End If
            End With
        End Using
        ' The cursor is reset explicitly after CursorKeeper has been disposed.
        Cursor = Cursors.Default
        lv_Summary.Select() 'Return focus to the summary and show the summary info
    End Sub

    ''' <summary>
    ''' Only "disable" (in any case) turns items off. Any other string enables everything, including
    ''' the whole main toolbar.
    ''' </summary>
    Private Sub MenuItemControl(ByVal command As String)
        If command.ToLower(System.Globalization.CultureInfo.CurrentCulture).Equals("disable") Then
            For Each item As ToolStripItem In cms_Management.Items
                item.Enabled = False
            Next
            ' For Each casts each entry to ToolStripMenuItem, so these three menus must contain no
            ' separators or other item types.
            For Each item As ToolStripMenuItem In Services_ContextMenu.Items
                item.Enabled = False
            Next
            For Each item As ToolStripMenuItem In Processes_ContextMenu.Items
                item.Enabled = False
            Next
            For Each item As ToolStripMenuItem In cms_Reporting.Items
                item.Enabled = False
            Next

            With Me
                .Software_ContextMenuStrip.Enabled = False
                .ManagementToolStripMenuItem.Enabled = False
                .ReportingToolStripMenuItem.Enabled = False
            End With

            For Each item As ToolStripItem In tls_Main.Items
                If item.Name Is "btn_Help" Then
                    item.Enabled = True
                Else
                    item.Enabled = False
                End If
            Next
        Else
            For Each item As ToolStripMenuItem In Services_ContextMenu.Items
                item.Enabled = True
            Next
            For Each item As ToolStripItem In cms_Management.Items
                item.Enabled = True
            Next
            For Each item As ToolStripMenuItem In Processes_ContextMenu.Items
                item.Enabled = True
            Next
            For Each item As ToolStripMenuItem In cms_Reporting.Items
                item.Enabled = True
            Next

            With Me
                .Software_ContextMenuStrip.Enabled = True
                .ManagementToolStripMenuItem.Enabled = True
                .ReportingToolStripMenuItem.Enabled = True
            End With

            ' When enabling, every toolbar item is turned on, with no special case for btn_Help.
            For Each item As ToolStripItem In tls_Main.Items
                item.Enabled = True
            Next
        End If
    End Sub

#End Region

End Class
