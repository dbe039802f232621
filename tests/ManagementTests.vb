''' <summary>
''' Acting on the scanned computer ESTACAO01: asset tab, management tools, machine control, admin
''' password, event log export, favourites and history, scheduled task form, options, custom actions.
''' </summary>
Public Class ManagementTests

    Friend Shared ReadOnly Property Settings As XManager.My.MySettings
        Get
            ' Tests change settings in memory on the program's default instance, so a value set
            ' here, such as RemoteExecuteLocation, is what the form reads next.
            Return XManager.My.MySettings.Default
        End Get
    End Property

    ''' <summary>Finds ESTACAO01 in AD and scans it; the history goes to a folder of this run.</summary>
    Friend Shared Function Scan() As NewMainForm
        Dim f As NewMainForm = XManager.My.MyProject.Forms.NewMainForm
        f.Show()
        Settings.XMLFileFolder = HistoryFolder
        ' The AD lookup sets the form's scanned computer and DN, which TryMachineScan then uses.
        ' Asserting the lookup first makes a failure show up here rather than as an empty scan.
        Assert.True(Non_Form_Routines.CheckADForMachine("ESTACAO01"))
        f.TryMachineScan()
        Return f
    End Function

    ''' <summary>Runs the action once on the first visible form of type T (for modal dialogs).</summary>
    Friend Shared Sub WhenOpen(Of T As Form)(ByVal act As Action(Of T))
        ' The timer must be started before the click that opens the modal dialog, since that click
        ' does not return until the dialog closes. It polls every 100 ms and stops after its first
        ' match.
        Dim tm As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                If f Is Nothing Then Return
                                tm.Dispose()
                                act(f)
                                If f.Visible Then f.Close() ' a dialog left open would hang the test
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>The built program's remote console tool (the test host is not the program's folder).</summary>
    Private Shared Function Rctrlx() As String
        ' BaseDirectory is the test output folder; the tool is expected there under
        ' Ferramentas\RTCRLX\32.
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Ferramentas", "RTCRLX", "32", "rctrlx.exe")
    End Function

    Private Shared Function Wmi(ByVal cls As String) As List(Of Dictionary(Of String, Object))
        ' The returned list is the computer's live instance list for that class in root\cimv2.
        ' Tests that change it call Save afterwards.
        Return StandIn.Computer.Open("ESTACAO01").Instances("root\cimv2", cls)
    End Function

    Private Shared Function Patrimony(ByVal f As NewMainForm) As String()
        ' Rows read as name=value, for example ASSET TAG=PAT-004512. Only rows in the Patrimônio
        ' group are kept.
        Return f.lv_Summary.Items.Cast(Of ListViewItem)().Where(Function(i) i.Group.Header = "Patrimônio").Select(Function(i) i.Text & "=" & i.SubItems(1).Text).ToArray()
    End Function

    <Fact>
    Public Sub AssetTabGeneratesUuidAndWritesTheValuesToTheComputer()
        OnUi(Sub()
                 Dim f As NewMainForm = Scan()
                 f.tabc_MachineInfo.SelectedTab = f.tp_Patrimony
                 Dim old As String = f.g_uuid.Text
                 f.generate_uuid.PerformClick()
                 ' The generated value must be an uppercase GUID in 8-4-4-4-12 form, and it must
                 ' differ from the one shown before.
                 Assert.Matches("^[0-9A-F]{8}(-[0-9A-F]{4}){3}-[0-9A-F]{12}$", f.g_uuid.Text)
                 Assert.NotEqual(old, f.g_uuid.Text)
                 ' Button2 is expected to copy the shown UUID to the clipboard.
                 f.Button2.PerformClick()
                 Assert.Equal(f.g_uuid.Text, Clipboard.GetText())
                 ' Apply writes the UUID typed into its own box, not the generated one.
                 Dim uuid As String = "4C4C4544-0000-1111-2222-333344445555"
                 f.uuid_field.Text = uuid
                 f.assettag_field.Text = "PAT-900001"
                 f.serialnumber_field.Text = "SN-900001"
                 f.apply_assettag.PerformClick()
                 f.apply_serialnumber.PerformClick()
                 f.apply_uuid.PerformClick()
                 ' The rescan rereads the three values from the computer, so the check proves they
                 ' were written there and not only shown.
                 f.TryMachineScan()
                 Assert.Equal({"ASSET TAG=PAT-900001", "Numero de Série=SN-900001", "UUID=" & uuid}, Patrimony(f))
                 ' Put the sample values back for the other tests.
                 f.tabc_MachineInfo.SelectedTab = f.tp_Patrimony
                 f.assettag_field.Text = "PAT-004512"
                 f.serialnumber_field.Text = "7XK2Q1S"
                 f.uuid_field.Text = "4C4C4544-0058-4B10-8032-B7C04F315331"
                 f.apply_assettag.PerformClick()
                 f.apply_serialnumber.PerformClick()
                 f.apply_uuid.PerformClick()
             End Sub)
    End Sub

    <Fact>
    Public Sub ToolsStartOnTheScannedComputer()
        OnUi(Sub()
                 Dim f As NewMainForm = Scan()
                 Settings.RemoteExecuteLocation = Rctrlx()
                 ' One at a time: host programs started together can lose each other's log lines.
                 Dim starts As Action(Of ToolStripItem, String) = Sub(item, line)
                                                                       item.PerformClick()
                                                                       ' WaitFor polls until the started program's command
                                                                       ' line appears in HostCalls. On failure, the calls
                                                                       ' seen so far become the assertion's message.
                                                                       Assert.True(WaitFor(Function() HostCalls().Contains(line)), HostCalls())
                                                                   End Sub
                 starts(f.btn_MMC, "Compmgmt.msc /computer=ESTACAO01")
                 starts(f.btn_GPEdit, "gpedit.msc /gpcomputer:ESTACAO01")
                 starts(f.RemoteConsoleWindowToolStripMenuItem, "rctrlx.exe ESTACAO01 /i /d /s /app cmd.exe")
                 ' The shutdown command names the computer, a Portuguese comment and a delay of
                 ' one second (-t 1).
                 starts(f.ShutdownToolStripMenuItem, "shutdown.exe -s -m \ESTACAO01 -c ""Windows está desligando"" -t 1")
             End Sub)
    End Sub

    <Fact>
    Public Sub RemoteConsoleWithoutTheToolSaysSo()
        OnUi(Sub()
                 Dim f As NewMainForm = Scan()
                 ' The setting points at a file under Network that the test never creates, so the
                 ' program must report the tool as missing.
                 Settings.RemoteExecuteLocation = Path.Combine(Network, "ausente", "rctrlx.exe")
                 f.RemoteConsoleWindowToolStripMenuItem.PerformClick()
                 Assert.Contains("rctrlx.exe não pôde ser encontrado. Por favor, verifique suas configurações.", Messages)
             End Sub)
    End Sub

    <Fact>
    Public Sub LogoffClearsTheUserOnlyWhenConfirmed()
        OnUi(Sub()
                 Dim f As NewMainForm = Scan()
                 ' The queued No answers the logoff confirmation, so UserName stays. The second
                 ' click has no queued answer, and the test expects the logoff to go ahead and
                 ' remove UserName.
                 Answers.Enqueue(DialogResult.No)
                 f.LogoffUserToolStripMenuItem.PerformClick()
                 Assert.Equal("EXEMPLO\joao", Wmi("Win32_ComputerSystem")(0)("UserName"))
                 f.LogoffUserToolStripMenuItem.PerformClick()
                 Assert.False(Wmi("Win32_ComputerSystem")(0).ContainsKey("UserName"))
                 ' The logged-on user is restored and saved, since other tests expect
                 ' EXEMPLO\joao.
                 Wmi("Win32_ComputerSystem")(0)("UserName") = "EXEMPLO\joao"
                 StandIn.Computer.Open("ESTACAO01").Save()
             End Sub)
    End Sub

    <Fact>
    Public Sub AdminPasswordIsSetOnlyWhenBothEntriesMatch()
        OnUi(Sub()
                 Dim f As NewMainForm = Scan()
                 ' The first OK, with mismatched entries, must show a message and keep the dialog.
                 ' The second OK, with matching entries, sets the Administrador password. If the
                 ' dialog is still open afterwards, WhenOpen closes it.
                 WhenOpen(Of ResetLocalAdminPasswordForm)(Sub(d)
                                                              d.tb_AdminPassword1.Text = "Nova#Senha1"
                                                              d.tb_AdminPassword2.Text = "Outra"
                                                              d.btn_OK.PerformClick()
                                                              d.tb_AdminPassword2.Text = "Nova#Senha1"
                                                              d.btn_OK.PerformClick()
                                                          End Sub)
                 f.ChangeAdministratorPasswordToolStripMenuItem.PerformClick()
                 Assert.Contains("As senhas estão vazias ou não conferem.", Messages)
                 Assert.Equal("Nova#Senha1", Wmi("Win32_UserAccount").Single(Function(u) u("Name") = "Administrador")("Password"))
             End Sub)
    End Sub

    <Fact>
    Public Sub EventLogExportBacksUpTheLogAndOpensTheShare()
        OnUi(Sub()
                 Dim f As NewMainForm = Scan()
                 f.SystemToolStripMenuItem.PerformClick()
                 ' The log backup lands in the computer's c$ share under Network. The share is
                 ' then opened with EXPLORER.EXE.
                 Dim backup As String = Path.Combine(Network, "computers", "ESTACAO01", "c$", "System.evt")
                 Assert.StartsWith("System event log of ESTACAO01", File.ReadAllText(backup))
                 Assert.True(WaitFor(Function() HostCalls().Contains("EXPLORER.EXE \ESTACAO01")), HostCalls())
             End Sub)
    End Sub

    <Fact>
    Public Sub FavouritesAndHistoryAreListed()
        OnUi(Sub()
                 Dim f As NewMainForm = Scan()
                 Dim names As Func(Of ListView, String()) = Function(lv) lv.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
                 ' Adding the favourite lists it at once. After both lists are emptied, selecting
                 ' each tab is expected to fill its list again.
                 f.AddToFavouritesToolStripMenuItem1.PerformClick()
                 Assert.Contains("ESTACAO01", names(f.lv_Favourites))
                 f.lv_Favourites.Items.Clear()
                 f.lv_XML.Items.Clear()
                 f.tabc_MainTabControl.SelectedTab = f.tabp_XML
                 Assert.Contains("ESTACAO01", names(f.lv_XML))
                 f.tabc_MainTabControl.SelectedTab = f.tp_favourites
                 Assert.Contains("ESTACAO01", names(f.lv_Favourites))
                 f.lv_Favourites.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "ESTACAO01").Selected = True
                 ' The selected favourite is deleted and disappears from the list.
                 f.tsmi_Delete.PerformClick()
                 Assert.DoesNotContain("ESTACAO01", names(f.lv_Favourites))
             End Sub)
    End Sub

    <Fact>
    Public Sub OptionsOkSavesTheSettingsOnceThePasswordsMatchAndTheVncViewerStarts()
        OnUi(Sub()
                 Dim f As NewMainForm = Scan()
                 Dim s As XManager.My.MySettings = Settings
                 ' Every setting value is copied before the dialog runs, so the cleanup can
                 ' restore the values this run had.
                 Dim before As Dictionary(Of String, Object) = s.PropertyValues.Cast(Of Configuration.SettingsPropertyValue)().ToDictionary(Function(p) p.Name, Function(p) p.PropertyValue)
                 Dim vncTabPlaced As Boolean
                 WhenOpen(Of OptionsForm)(Sub(d)
                                              vncTabPlaced = d.tbctrl_Options.TabPages.Contains(d.tp_opt_VNC)
                                              d.txt_VncViewerLoc.Text = Path.Combine(Network, "bin", "vncviewer.exe")
                                              d.txt_VNCPort.Text = "5999"
                                              d.tb_WMI_ID.Text = "admin"
                                              d.tb_WMI_Password.Text = "segredo"
                                              ' A mismatched confirmation makes the first OK show
                                              ' the WMI message. The second OK, with matching
                                              ' passwords, saves and closes the dialog.
                                              d.tb_WMIPassConfirm.Text = "x"
                                              d.btn_OptionsOK.PerformClick()
                                              d.tb_WMIPassConfirm.Text = "segredo"
                                              d.btn_OptionsOK.PerformClick()
                                          End Sub)
                 f.OptionsToolStripMenuItem.PerformClick()
                 Assert.Contains("WMI Passwords do not match.  Please ensure you have entered them correctly.", Messages)
                 ' Reload rereads the saved settings, so these checks pass only if OK saved them
                 ' rather than only changing memory.
                 s.Reload()
                 Assert.Equal(5999, s.VNCPort)
                 Assert.True(vncTabPlaced)
                 ' The password is not kept as plain text, and WMI gets it back.
                 Assert.NotEqual("segredo", s.WMIPassword)
                 Dim wmi As New WMIWrapper("ESTACAO01")
                 wmi.SetupWMIConnectionOptions()
                 Assert.Equal("segredo", wmi.WMIConnectionOptions.Password)
                 ' The viewer is expected to start with the computer and the saved port in
                 ' host::port form, ESTACAO01::5999.
                 f.mnui_VNC.PerformClick()
                 Assert.True(WaitFor(Function() HostCalls().Contains("vncviewer.exe ESTACAO01::5999")), HostCalls())
                 ' Empty port boxes keep the saved ports, and the other settings are saved.
                 WhenOpen(Of OptionsForm)(Sub(d)
                                              d.txt_VNCPort.Clear()
                                              d.chk_UseProxy.Checked = True
                                              d.tb_ProxyPort.Clear()
                                              d.btn_OptionsOK.PerformClick()
                                          End Sub)
                 f.OptionsToolStripMenuItem.PerformClick()
                 s.Reload()
                 Assert.Equal(5999, s.VNCPort)
                 Assert.True(s.UseProxy)
                 ' Leave no saved settings behind for later runs, and the values this run had.
                 s.Reset()
                 ' Reset followed by these assignments restores the values in memory without
                 ' saving them.
                 For Each p In before
                     s(p.Key) = p.Value
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub CustomActionJoinsTheMenuAndRunsRemotely()
        OnUi(Sub()
                 Dim f As NewMainForm = Scan()
                 Settings.RemoteExecuteLocation = Rctrlx()
                 ' Deleting the actions file makes the manager start from an empty list. Its first
                 ' row is then a placeholder that the change button must not allow editing.
                 File.Delete(f.CustomActionXMLFile)
                 ' Two dialogs are awaited at once. The manager opens from the menu, and its New
                 ' button opens this dialog modally. This dialog's timer fills it and presses OK
                 ' while the manager's action waits inside that click, and then the manager's OK
                 ' returns.
                 WhenOpen(Of New_Custom_Action)(Sub(d)
                                                    d.txt_CAName.Text = "ipconfig"
                                                    d.txt_CACommandLine.Text = "ipconfig.exe"
                                                    d.txt_Arguments.Text = "/all"
                                                    d.radio_Remote.Checked = True
                                                    d.btn_OK.PerformClick()
                                                End Sub)
                 Dim placeholderEditable As Boolean = True
                 WhenOpen(Of ManageCustomActions)(Sub(d)
                                                      d.lv_CAItems.Items(0).Selected = True
                                                      placeholderEditable = d.btn_ChangeCA.Enabled
                                                      d.btn_NewAction.PerformClick()
                                                      d.btn_OK.PerformClick()
                                                  End Sub)
                 f.ManageCustomActionsToolStripMenuItem.PerformClick()
                 Assert.False(placeholderEditable)
                 ' Item 11 of the management menu must be the custom actions item, and its
                 ' drop-down must hold only the new action.
                 Dim menu As ToolStripMenuItem = CType(f.cms_Management.Items(11), ToolStripMenuItem)
                 Assert.Same(f.CustomActionsToolStripMenuItem, menu)
                 Assert.Equal({"ipconfig"}, menu.DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.Text).ToArray())
                 menu.DropDownItems(0).PerformClick()
                 ' A remote action runs through rctrlx with the command line and its arguments
                 ' appended after /app.
                 Assert.True(WaitFor(Function() HostCalls().Contains("rctrlx.exe ESTACAO01 /i /d /s /app ipconfig.exe /all")), HostCalls())
                 ' Deleting every action and pressing OK leaves none.
                 WhenOpen(Of ManageCustomActions)(Sub(d)
                                                      d.lv_CAItems.Items(0).Selected = True
                                                      d.btn_DeleteCA.PerformClick()
                                                      d.btn_OK.PerformClick()
                                                  End Sub)
                 ' With every action deleted, the menu is emptied and the actions file is removed
                 ' rather than left empty.
                 f.ManageCustomActionsToolStripMenuItem.PerformClick()
                 Assert.Empty(menu.DropDownItems)
                 Assert.False(File.Exists(f.CustomActionXMLFile))
             End Sub)
    End Sub

End Class
