''' <summary>
''' Menu items, buttons and tabs of the main form, each joined to the routine that does its job on
''' the scanned computer (ComputerBeingScanned) or the selected row.
''' </summary>
Partial Public Class NewMainForm

#Region " Machine control "

    Private Sub Reboot_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RebootToolStripMenuItem.Click, RestartToolStripMenuItem.Click
        MachineControl("reboot")
    End Sub

    Private Sub Shutdown_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ShutdownToolStripMenuItem.Click, ShutdownToolStripMenuItem1.Click
        MachineControl("shutdown")
    End Sub

    Private Sub Logoff_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LogoffUserToolStripMenuItem.Click, LogoffUserToolStripMenuItem1.Click
        MachineControl("logoff")
    End Sub

    Private Sub GPEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_GPEdit.Click, LaunchGPEditToolStripMenuItem.Click
        ' StartGPEdit gets the scanned computer's name in its /gpcomputer argument, so the editor
        ' is aimed at the machine most recently set in ComputerBeingScanned by a tree click, a
        ' search or DNS resolution.
        StartGPEdit("/gpcomputer:" & ComputerBeingScanned)
    End Sub

    Private Sub RemoteConsoleWindowToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RemoteConsoleWindowToolStripMenuItem.Click
        ' A console is opened through RunRemoteCommand, the same routine that runs custom actions
        ' whose target is not Local.
        RunRemoteCommand("cmd.exe")
    End Sub

    Private Sub ScheduledTask_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_CreateScheduledTask.Click, mnui_SchTasks.Click
        ' ShowDialog does not dispose the form when it closes, so it is disposed here once the
        ' modal dialog returns.
        Dim frm As New ScheduledTasksForm
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub btn_Requery_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Requery.Click
        ' The current ComputerBeingScanned is scanned again: TryMachineScan clears every retrieved
        ' flag, so each tab queries the computer afresh.
        TryMachineScan()
    End Sub

    Private Sub ChangeAdministratorPasswordToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ChangeAdministratorPasswordToolStripMenuItem.Click
        ChangeLocalAdminPassword()
    End Sub

    Private Sub ExportEventLog_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AllToolStripMenuItem.Click, ApplicationToolStripMenuItem.Click, SystemToolStripMenuItem.Click, SecurityToolStripMenuItem.Click
        ' The clicked item, compared by reference, picks the log name, and the Else branch covers
        ' SecurityToolStripMenuItem.
        If sender Is AllToolStripMenuItem Then
            ExportEventLogs("All")
        ElseIf sender Is ApplicationToolStripMenuItem Then
            ExportEventLogs("Application")
        ElseIf sender Is SystemToolStripMenuItem Then
            ExportEventLogs("System")
        Else
            ExportEventLogs("Security")
        End If
    End Sub

    Private Sub ADLocalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ADLocalToolStripMenuItem.Click
        ' "FROM AD" and "TO AD" choose which way SyncComputerDescription copies the description.
        SyncComputerDescription("FROM AD")
    End Sub

    Private Sub LocalADToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LocalADToolStripMenuItem.Click
        SyncComputerDescription("TO AD")
    End Sub

#End Region

#Region " Favourites and history "

    Private Sub AddToFavouritesToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AddToFavouritesToolStripMenuItem1.Click
        AddToFavourites()
    End Sub

    Private Sub tmsi_Delete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmi_Delete.Click
        ' The first selected row's text is the favourite's name, so the handler expects a row to
        ' be selected when the menu is used.
        DeleteFavourite(lv_Favourites.SelectedItems(0).Text)
    End Sub

    Private Sub lv_Favourites_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lv_Favourites.DoubleClick
        ScanFavourite(lv_Favourites.SelectedItems(0).Text)
    End Sub

    Private Sub tabc_MainTabControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tabc_MainTabControl.SelectedIndexChanged
        ' Both lists are reloaded each time their tab is selected, so they reflect files changed
        ' since the last visit.
        If tabc_MainTabControl.SelectedTab Is tabp_XML Then
            GetXMLFiles()
        ElseIf tabc_MainTabControl.SelectedTab Is tp_favourites Then
            GetFavourites()
        End If
    End Sub

#End Region

#Region " Lists "

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteToolStripMenuItem.Click
        ' The service is named by its row's first column text. The list is reloaded after the
        ' change so the row shows the service's new state.
        ServicesHandler.DeleteService(ComputerBeingScanned, lv_Services.SelectedItems(0).Text)
        Non_Form_Routines.GetServices()
    End Sub

    Private Sub StartMode_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AutomaticToolStripMenuItem.Click, ManualToolStripMenuItem.Click, DisabledToolStripMenuItem.Click
        ' The sender picks the start mode, and the Else branch is DisabledToolStripMenuItem. All
        ' three pass the same computer and service name.
        If sender Is AutomaticToolStripMenuItem Then
            ServicesHandler.Change_Service_StartMode("Automatic", ComputerBeingScanned, lv_Services.SelectedItems(0).Text)
        ElseIf sender Is ManualToolStripMenuItem Then
            ServicesHandler.Change_Service_StartMode("Manual", ComputerBeingScanned, lv_Services.SelectedItems(0).Text)
        Else
            ServicesHandler.Change_Service_StartMode("Disabled", ComputerBeingScanned, lv_Services.SelectedItems(0).Text)
        End If
        Non_Form_Routines.GetServices()
    End Sub

    Private Sub KillProcessToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles KillProcessToolStripMenuItem.Click
        ' The process is identified by the text of the selected row, and the list is reloaded
        ' afterwards so the killed process drops out.
        KillProcess(lv_Processes.SelectedItems(0).Text)
        Non_Form_Routines.GetProcesses()
    End Sub

    Private Sub Uninstall_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Uninstall.Click
        SoftwareRoutines.Uninstall_Software(lv_Software.SelectedItems(0).Text)
    End Sub

    Private Sub SilentUninstall_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SilentUninstall.Click
        SoftwareRoutines.Uninstall_Silent(lv_Software.SelectedItems(0).Text)
    End Sub

    Private Sub DeleteToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteToolStripMenuItem1.Click
        ' The list is reloaded after the deletion so it matches the computer again.
        DeleteStartupItem()
        GetStartupItems()
    End Sub

    Private Sub WebSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GoogleServiceToolStripMenuItem.Click, GoogleProcessToolStripMenuItem.Click, GoogleThisEntryToolStripMenuItem.Click
        ' The sender picks the list. The Else branch is GoogleThisEntryToolStripMenuItem, which
        ' searches for the selected startup item.
        If sender Is GoogleServiceToolStripMenuItem Then
            SearchGoogle(lv_Services.SelectedItems(0).Text)
        ElseIf sender Is GoogleProcessToolStripMenuItem Then
            SearchGoogle(lv_Processes.SelectedItems(0).Text)
        Else
            SearchGoogle(lv_Startup.SelectedItems(0).Text)
        End If
    End Sub

    Private Sub List_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles lv_Summary.ColumnClick, lv_Services.ColumnClick, lv_Processes.ColumnClick, lv_Updates.ColumnClick, lv_Software.ColumnClick, lv_Disks.ColumnClick, lv_Env.ColumnClick, lv_UsersGroups.ColumnClick, lv_Codecs.ColumnClick, lv_Startup.ColumnClick
        ' One handler serves ten lists. The sender is cast back to its ListView, so the same
        ' routine sorts whichever list's header was clicked.
        SortListView(CType(sender, ListView), e)
    End Sub

    Private Sub lv_Summary_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lv_Summary.DoubleClick
        OpenExplorer(lv_Summary)
    End Sub

#End Region

#Region " Reports, help and links "

    Private Sub mnui_HTMLReport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnui_HTMLReport.Click
        GenerateReport("html", ComputerBeingScanned)
    End Sub

    Private Sub RTFReportToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RTFReportToolStripMenuItem.Click
        GenerateReport("rtf", ComputerBeingScanned)
    End Sub

    Private Sub ExcelReportToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExcelReportToolStripMenuItem.Click
        GenerateExcelReport()
    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        CheckForNewVersion()
    End Sub

    Private Sub XManagerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles XManagerToolStripMenuItem.Click
        ' Process.Start with an address opens it in the system's default handler.
        Process.Start("http://www.updates.example")
    End Sub

    Private Sub Link_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UtilsrctrlxToolStripMenuItem.Click, TaskSchedulerClassToolStripMenuItem.Click
        ' The item's own caption is the search term, so both menu items share this handler.
        SearchGoogle(CType(sender, ToolStripItem).Text)
    End Sub

#End Region

#Region " Search "

    Private Sub SearchEntireDomainToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SearchEntireDomainToolStripMenuItem.Click
        ' Nothing as the search root means the whole domain is searched.
        SearchAndScan(Nothing)
    End Sub

    Private Sub SearchToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SearchToolStripMenuItem.Click
        ' BuildTreeView stores each node's distinguished name in its Name, and NodeMouseClick
        ' selects the clicked node before showing the OU menu, so this is the OU that was
        ' right-clicked.
        SearchAndScan(tv_OUList.SelectedNode.Name)
    End Sub

    ''' <summary>
    ''' Asks for a computer's name, finds it under the given OU (the whole domain for Nothing) and
    ''' scans it.
    ''' </summary>
    Private Sub SearchAndScan(ByVal searchRoot As String)
        Dim target As String = InputBox("Nome do computador", "Procurar no AD")
        ' InputBox returns an empty string on Cancel. AndAlso then skips the AD lookup, and
        ' nothing is scanned.
        If Not String.IsNullOrEmpty(target) AndAlso CheckADForMachine(target, searchRoot) Then TryMachineScan()
    End Sub

    Private Sub txt_SingleMachine_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txt_SingleMachine.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' The Enter key is marked handled so the text box does not process it. The scan runs
            ' only if the name is found in AD.
            e.Handled = True
            If CheckADForMachine(txt_SingleMachine.Text) Then TryMachineScan()
        End If
    End Sub

#End Region

#Region " Asset tab "

    Private Sub generate_uuid_Click(ByVal sender As Object, ByVal e As EventArgs) Handles generate_uuid.Click
        ' Guid.ToString gives 32 hex digits in 8-4-4-4-12 groups with hyphens, 36 characters, and
        ' here they are upper-cased.
        g_uuid.Text = Guid.NewGuid().ToString().ToUpperInvariant()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        Clipboard.SetText(g_uuid.Text)
    End Sub

    Private Sub apply_assettag_Click(ByVal sender As Object, ByVal e As EventArgs) Handles apply_assettag.Click
        ' WW is the wrapper built by the last TryMachineScan whose ping succeeded. The asset tag
        ' is written to each object in its SMBIOS collection.
        ApplyAssetProperty(WW.SMBIOSInfo, "SMBIOSAssetTag", assettag_field.Text)
    End Sub

    Private Sub apply_serialnumber_Click(ByVal sender As Object, ByVal e As EventArgs) Handles apply_serialnumber.Click
        ' The serial number and the UUID below go to the same UUIDInfo collection, each under its
        ' own property name.
        ApplyAssetProperty(WW.UUIDInfo, "IdentifyingNumber", serialnumber_field.Text)
    End Sub

    Private Sub apply_uuid_Click(ByVal sender As Object, ByVal e As EventArgs) Handles apply_uuid.Click
        ApplyAssetProperty(WW.UUIDInfo, "UUID", uuid_field.Text)
    End Sub

    ''' <summary>
    ''' Writes the value to the scanned computer the way SyncComputerDescription does: set the
    ''' property, then Put.
    ''' </summary>
    Private Sub ApplyAssetProperty(ByVal objects As Management.ManagementObjectCollection, ByVal name As String, ByVal value As String)
        ' Every object in the collection gets the value. A failure is shown for that object and
        ' the loop goes on with the next one.
        For Each obj As Management.ManagementObject In objects
            Try
                obj(name) = value
                ' Setting the property changes only the local copy, and Put writes it back to the
                ' scanned computer through WMI.
                obj.Put()
            Catch ex As Exception
                ShowError(ex.Message)
            End Try
        Next
    End Sub

#End Region

End Class
