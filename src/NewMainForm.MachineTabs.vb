Imports System.ComponentModel
Imports System.IO
Imports System.Management
Imports System.Globalization
Imports Microsoft.Win32

Partial Public Class NewMainForm
    Inherits Form

    ''' <summary>
    ''' Fills the services tab from the DataSet the worker returns in e.Result. The first table has
    ''' seven columns, and its rows are saved to the history file under "Services".
    ''' </summary>
    Public Sub ServicesWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        ' The flag is set before the result is read, so even a failed load counts as retrieved and
        ' switching tabs does not retry it. A manual refresh such as the Start menu item calls
        ' GetServices directly instead.
        With Me
            '***Atualiza e limpa a listview
            .ServicesInfoRetrieved = True
            .lv_Services.Update()
            .lv_Services.Items.Clear()
            '===
        End With
        Dim SubData As DataSet
        Dim sc_color As Color
        Try
            '***Obtém o dataset retornado
            SubData = CType(e.Result, DataSet)
            '===
            WriteLog("Número total de serviços = " & SubData.Tables(0).Rows.Count.ToString())
            '***Loop pelo datatable que passou pelo datset
            For Each subdtrow As DataRow In SubData.Tables(0).Rows
                ' Column 2 holds the service state. The comparison ignores case, so "Stopped" and
                ' "STOPPED" both turn the row red. Every other state is drawn in black.
                If subdtrow.Item(2).ToString.ToLower(CultureInfo.CurrentCulture).Equals("stopped") Then
                    sc_color = Color.Red
                Else
                    sc_color = Color.Black
                End If
                '***adiciona o item se todas as condições forem satisfeitas
                ListViewHandler.AddListViewItem(lv_Services, "ico_services", sc_color, subdtrow.Item(0).ToString, subdtrow.Item(1).ToString, subdtrow.Item(2).ToString, subdtrow.Item(3).ToString, subdtrow.Item(4).ToString, subdtrow.Item(5).ToString, subdtrow.Item(6).ToString)
                '===
            Next
            '===
            AutoSizeColumns(lv_Services)
            '***Salva os dados da listview no arquivo XML de histórico
            ExportLV2XML(lv_Services, False, "Services")
            '===
        Catch ex As Exception
            ' A missing result, a missing table or a failed export all end here. The list then
            ' stays empty, but the flag above remains True.
            ShowError("Erro ao recuperar serviços: " & ex.Message)
        End Try

        ' This runs after the Try, so the wait cursor is restored whether the data set loaded or
        ' the error was shown.
        Me.Cursor = Cursors.Default
    End Sub

    'Processes Background worker
    Public Sub ProcessesWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        With Me
            '***Atualiza e limpa a listview
            .ProcessesInfoRetrieved = True
            .lv_Processes.Update()
            .lv_Processes.Items.Clear()
            '===
        End With
        '***Obtém o dataset retornado
        Dim SubData As DataSet = CType(e.Result, DataSet)
        '===
        WriteLog("Número total de processos = " & SubData.Tables(0).Rows.Count.ToString())
        Dim processIcon As Icon
        '***Loop pelo datatable que passou pelo dataset
        For Each subdtrow As DataRow In SubData.Tables(0).Rows
            '===
            processIcon = Nothing
            ' Any failure while reading or adding the icon is ignored. processIcon is reset just
            ' above, so a process whose icon cannot be read never inherits the previous process's
            ' icon and gets the stock icon instead.
            Try
                '***Obtém o ícone do processo
                processIcon = NativeMethods.GetIconFromFile(subdtrow.Item(1).ToString)
                '===
                '***Adiciona na lista de imagens
                ImageList1.Images.Add(processIcon)
                '===
            Catch ex As Exception
            End Try
            '***qualquer um dos processos abaixo adicionam o item na listview
            If processIcon Is Nothing Then
                ListViewHandler.AddListViewItem(lv_Processes, "ico_NoProcessIcon", subdtrow.Item(0).ToString, subdtrow.Item(1).ToString, subdtrow.Item(2).ToString, subdtrow.Item(3).ToString, subdtrow.Item(4).ToString)
            Else
                ' The icon was just appended to ImageList1, so the last index points to it. The
                ' image list only grows here and is never cleared, so indexes of earlier rows stay
                ' valid.
                ListViewHandler.AddListViewItem(lv_Processes, ImageList1.Images.Count - 1, subdtrow.Item(0).ToString, subdtrow.Item(1).ToString, subdtrow.Item(2).ToString, subdtrow.Item(3).ToString, subdtrow.Item(4).ToString)
            End If
            '===
        Next
        '===
        '***Autossize nas duas colunas
        AutoSizeColumns(lv_Processes)
        '***Salva os dados da listview no arquivo XML de histórico
        ExportLV2XML(lv_Processes, False, "Processes")
        '===
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Expects a DataSet whose first table has at least three columns per hotfix. There is no Try
    ''' here, so a missing result raises out of the handler and the cursor is not reset.
    ''' </summary>
    Public Sub UpdatesWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        '***Seta como true a busca pelos updates
        With Me
            .bln_UpdatesInfo = True
            .lv_Updates.Update()
            .lv_Updates.Items.Clear()
        End With
        '===
        '***Obtém o dataset retornado
        Dim SubData As DataSet = CType(e.Result, DataSet)
        '===
        WriteLog("Número total de hotfixes = " & SubData.Tables(0).Rows.Count.ToString())
        'Loop pelo datatable que passou pelo dataset
        For Each subdtrow As DataRow In SubData.Tables(0).Rows
            ListViewHandler.AddListViewItem(lv_Updates, "ico_update", subdtrow.Item(0).ToString, subdtrow.Item(1).ToString, subdtrow.Item(2).ToString)
        Next
        '===
        '***Autossize na coluna
        AutoSizeColumns(lv_Updates)
        '***Salva os dados da listview no arquivo XML de histórico
        ExportLV2XML(lv_Updates, False, "Updates")
        '===
        Me.Cursor = Cursors.Default
    End Sub

    Public Sub EnvironmentVarWorkCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        '***Seta como true a busca pelas variáveis de ambientep
        With Me
            .bln_EnvInfo = True
            .lv_Env.Update()
            .lv_Env.Items.Clear()
        End With
        '===
        '***Obtém o dataset retornado
        Dim SubData As DataSet = CType(e.Result, DataSet)
        '***Obtém o datatable
        Dim env_table As DataTable = SubData.Tables("tbl_EnvironmentVars")
        '===
        '***Se a sessão WTS, obtém as vars de ambiente de usuário
        If Not String.IsNullOrEmpty(LoggedUserSID) Then
            '***Cria um string array com os nomes de todas as variáveis
            Dim sa_VarNames() As String = RegistryKey.OpenRemoteBaseKey(RegistryHive.Users, ComputerBeingScanned).OpenSubKey(LoggedUserSID & "\Volatile Environment\", False).GetValueNames()
            '===
            '***Loop Pelo array obtendo os valores das variáveis
            For Each strVarName As String In sa_VarNames
                ' User variables are read from the HKEY_USERS\<SID>\Volatile Environment key on
                ' the scanned computer. They are appended to the worker's table before the listing
                ' loop, with SystemVariable "False" and UserName "N/A", so they list as "User"
                ' rows.
                Dim VarValue As String = RegistryKey.OpenRemoteBaseKey(RegistryHive.Users, ComputerBeingScanned).OpenSubKey(LoggedUserSID & "\Volatile Environment\", False).GetValue(strVarName).ToString

                '***Copia as variáveis de ambiente do usuário no datatable
                Dim dtrow As DataRow
                dtrow = env_table.NewRow
                With dtrow
                    .Item("Name") = strVarName
                    .Item("VariableValue") = VarValue
                    .Item("UserName") = "N/A"
                    .Item("SystemVariable") = "False"
                End With
                env_table.Rows.Add(dtrow)
                '===
            Next
            '===
        End If
        '===
        WriteLog("Número total de variáveis de ambiente = " + SubData.Tables(0).Rows.Count.ToString())
        '***Loop pelo datatable que passou pelo dataset
        For Each subdtrow As DataRow In SubData.Tables(0).Rows
            ' Column 3 is compared against the exact text "True". Any other value, including the
            ' "False" written above or a different casing, is labelled "User".
            If CType(subdtrow(3), String) = "True" Then
                '***adiciona o item se todas as condições forem satisfeitas
                ListViewHandler.AddListViewItem(lv_Env, "ico_env", CType(subdtrow(0), String), CType(subdtrow(1), String), CType(subdtrow(2), String), "System")
                '===
            Else
                '***adiciona o item se todas as condições forem satisfeitas
                ListViewHandler.AddListViewItem(lv_Env, "ico_env", CType(subdtrow(0), String), CType(subdtrow(1), String), CType(subdtrow(2), String), "User")
                '===
            End If
        Next
        '===
        '***Autossize na coluna
        AutoSizeColumns(lv_Env)
        '***Salva os dados da listview no arquivo XML de histórico
        ExportLV2XML(lv_Env, False, "Environment")
        '===
        Me.Cursor = Cursors.Default
    End Sub

    Public Sub CodecWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        With Me
            '***Atualiza e limpa a listview
            .bln_CodecInfo = True
            .lv_Codecs.Update()
            .lv_Codecs.Items.Clear()
            '===
        End With
        '***Obtém o dataset retornado
        Dim SubData As DataSet = CType(e.Result, DataSet)
        'Loop pelo datatable que passou pelo dataset
        WriteLog("Número total de codecs = " + SubData.Tables(0).Rows.Count.ToString())
        '===
        For Each subdtrow As DataRow In SubData.Tables(0).Rows
            ListViewHandler.AddListViewItem(lv_Codecs, "ico_codec", subdtrow.Item(0).ToString, subdtrow.Item(1).ToString, subdtrow.Item(2).ToString, subdtrow.Item(3).ToString, subdtrow.Item(4).ToString)
        Next
        '===
        '***Autossize nas duas colunas
        AutoSizeColumns(lv_Codecs)
        '***Salva os dados da listview no arquivo XML de histórico
        ExportLV2XML(lv_Codecs, False, "Codecs")
        '===
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Queries the scanned computer through WW. It runs on the calling thread and saves the rows
    ''' under "Disks".
    ''' </summary>
    Public Sub GetDiskDetails()
        With Me
            '***Atualiza e limpa a listview
            WriteLog("Obtendo Info detalhada do disco")
            .lv_Disks.Update()
            .lv_Disks.Items.Clear()
            '===
        End With

        Dim disksize As Long
        Dim diskfreespace As Long

        '***Obtém os dados WMI do computador remoto
        Dim results_HDD As System.Management.ManagementObjectCollection = WW.RunQuery("select * from Win32_LogicalDisk Where DriveType <> 4")
        ' DriveType 4 is a network drive in Win32_LogicalDisk, so mapped drives are left out of
        ' this list.
        For Each mo As Management.ManagementObject In results_HDD
            ' Drives with no media report no Size or FreeSpace. CType(Nothing, Long) yields 0 for
            ' these, so such drives list as 0 GB instead of failing.
            disksize = CType(mo("Size"), Long)
            diskfreespace = CType(mo("FreeSpace"), Long)

            ' 1073741824 is 2^30 bytes. Total size is rounded down to whole GB, so 500107862016
            ' bytes shows "465 GB". Free space keeps one decimal in the current culture. With the
            ' "#.#" format, 0 prints as an empty string, giving " GB", and 0.5 prints as ".5 GB".
            ListViewHandler.AddListViewItem(lv_Disks, "ico_HDD", CType(mo("Name"), String), CType(mo("Description"), String), CType(mo("VolumeName"), String), CType(Math.Floor(disksize / 1073741824), String) & " GB", (diskfreespace / 1073741824).ToString("#.#") & " GB", CType(mo("FileSystem"), String), CType(mo("Status"), String), CType(mo("VolumeSerialNumber"), String))
        Next
        '===
        '***Autossize a coluna
        AutoSizeColumns(lv_Disks)
        '***Salva os dados da listview no arquivo XML de histórico
        ExportLV2XML(lv_Disks, False, "Disks")
        '===
        DisksInfoRetrieved = True
    End Sub

    Public Sub GetStartupItems()
        'Recupera os itens de inicialização
        lv_Startup.Items.Clear()
        '===
        '***Obtém os dados WMI do computador remoto
        Dim results As System.Management.ManagementObjectCollection = WW.GetStartupItems()
        '===

        '***Loop pelos objetos retornados
        For Each mo As Management.ManagementObject In results
            ListViewHandler.AddListViewItem(lv_Startup, "ico_soft", CType(mo("Name"), String), CType(mo("Command"), String), CType(mo("Location"), String), CType(mo("User"), String))
        Next
        '===
        StartupItemsInfoRetrieved = True
        '***Autossize a coluna
        AutoSizeColumns(lv_Startup)
        '***Salva os dados da listview no arquivo XML de histórico
        ExportLV2XML(lv_Startup, False, "StartupInfo")
        '===

    End Sub

    Public Sub GetGPOInfo()
        '***Obtém as GPO do computador
        lv_GPO.Items.Clear()
        Dim results As ManagementObjectCollection = WW.GetGPOS("computer")

        '***Loop pelos objetos retornados
        For Each mo As ManagementObject In results
            ' The second column records the scope, "Computer" or "User", because both scopes share
            ' this one list.
            ListViewHandler.AddListViewItem(lv_GPO, "ico_info", CType(mo.Item("Name"), String), "Computer", CType(mo.Item("AccessDenied"), String), CType(mo.Item("ID"), String), CType(mo.Item("FileSystemPath"), String))
        Next
        '===
        '***Obtém as GPO da sessão do usuário
        If Not String.IsNullOrEmpty(LoggedUserSID) Then
            Dim results_user As ManagementObjectCollection = WW.GetGPOS("user")

            '***Loop pelos objetos retornados
            For Each mo As ManagementObject In results_user
                ListViewHandler.AddListViewItem(lv_GPO, "ico_info", CType(mo.Item("Name"), String), "User", CType(mo.Item("AccessDenied"), String), CType(mo.Item("ID"), String), CType(mo.Item("FileSystemPath"), String))
            Next
        End If
        '===
        GPOInfoRetrieved = True
        '***Adiciona tooltip
        For Each itm As ListViewItem In lv_GPO.Items
            ' The tooltip is set after both loops, so it covers computer and user rows alike.
            itm.ToolTipText = "Duplo clique para editar Diretiva"
        Next
        '===
        '***Autossize a coluna
        AutoSizeColumns(lv_GPO)
        '***Salva os dados da listview no arquivo XML de histórico
        ExportLV2XML(lv_GPO, False, "GPOInfo")
        '===
    End Sub

    ''' <summary>
    ''' Restores every tab from the saved history file and marks each tab as retrieved, so no live
    ''' queries follow. When the file does not exist, nothing on the form changes besides the status
    ''' text.
    ''' </summary>
    Private Sub GetPreviousData(ByVal comp As String)
        ' The history file is one file per computer in the configured folder. For example, comp
        ' "PC01" reads <XMLFileFolder>\comp_PC01.xml. The same path is rebuilt below for ReadXml.
        If Not File.Exists(My.Settings.XMLFileFolder & "\" & "comp_" & comp & ".xml") Then
            UpdateStatusStripLabel("Nenhum dado prévio encontrado para " & comp)
            WriteLog("Nenhum dado prévio encontrado para " & comp)
        Else
            '***Limpa todas as listviews
            ListViewHandler.ClearAllListViews()
            '===
            '***Re-adiciona as colunas
            ListViewHandler.AddListViewColumns()
            WriteLog("Dados prévios")
            '===
            '***Habilita o menu
            With Me
                ' The general disable runs first and Reporting is switched on afterwards, so it
                ' stays enabled while the history view is shown.
                .MenuItemControl("disable")
                .ReportingToolStripMenuItem.Enabled = True
                '===
            End With
            '***Habilita os itens no contextmenu de reporting
            For Each itm As ToolStripMenuItem In cms_Reporting.Items
                itm.Enabled = True
            Next
            '***Instancia um novo dataset que será preenchido com os dados do XML
            Dim ReportDataSet As New DataSet
            '===
            '***Define que o arquivo está em locale Invariável
            ReportDataSet.Locale = System.Globalization.CultureInfo.InvariantCulture
            '===
            Dim XMLFilePath As String = My.Settings.XMLFileFolder & "\" & "comp_" & comp & ".xml"
            '***Lê o arquivo XML e copia os dados para o dataset
            ReportDataSet.ReadXml(XMLFilePath)
            '===

            '*****Name, add to listview, load from xml******
            ListViewHandler.ReloadListviewFromXML(lv_Summary, "Computador", True, ReportDataSet)

            ' The summary list is rebuilt section by section from the same data set, in this
            ' order. Each title is passed as the section name to look up, so it has to match the
            ' name used when the summary was saved.
            ListViewHandler.ReloadListviewFromXML(lv_Summary, "BIOS", True, ReportDataSet)

            ListViewHandler.ReloadListviewFromXML(lv_Summary, "Saúde do Equipamento", True, ReportDataSet)

            ListViewHandler.ReloadListviewFromXML(lv_Summary, "Sistema Operacional", True, ReportDataSet)

            ListViewHandler.ReloadListviewFromXML(lv_Summary, "Processador", True, ReportDataSet)

            ListViewHandler.ReloadListviewFromXML(lv_Summary, "Gráficos", True, ReportDataSet)

            ListViewHandler.ReloadListviewFromXML(lv_Summary, "Multimídia", True, ReportDataSet)

            ListViewHandler.ReloadListviewFromXML(lv_Summary, "Rede", True, ReportDataSet)

            ListViewHandler.ReloadListviewFromXML(lv_Summary, "Unidades Locais", True, ReportDataSet)

            ListViewHandler.ReloadListviewFromXML(lv_Summary, "Unidades Ópticas", True, ReportDataSet)

            ListViewHandler.ReloadListviewFromXML(lv_Summary, "Compartilhamentos", True, ReportDataSet)

            ListViewHandler.ReloadListviewFromXML(lv_Summary, "Unidades Mapeadas", True, ReportDataSet)

            ListViewHandler.ReloadListviewFromXML(lv_Summary, "Impressoras", True, ReportDataSet)

            ListViewHandler.AutoSizeColumns(lv_Summary)

            ' These table names must equal the third argument passed to ExportLV2XML in the live
            ' loaders ("Services", "Processes", "Updates", "Environment", "Codecs", "Disks",
            ' "StartupInfo", "GPOInfo"). If one side is renamed, that tab shows the placeholder
            ' instead of its saved rows.
            If Not ReportDataSet.Tables("Services") Is Nothing Then
                ListViewHandler.ReloadListviewFromXML(lv_Services, "Services", False, ReportDataSet)
                '***Habilita a opção no contextmenu
                GoogleServiceToolStripMenuItem.Enabled = True
                '===
            Else
                'Notifica a ausência de dados na listview
                ListViewHandler.AddListViewItem(lv_Services, 18, "Nenhum dado prévio encontrado")
            End If
            '***Seta a info como recuperada
            ServicesInfoRetrieved = True
            '***Autossize na coluna
            ListViewHandler.AutoSizeColumns(lv_Services)
            '===

            If Not ReportDataSet.Tables("Processes") Is Nothing Then
                ListViewHandler.ReloadListviewFromXML(lv_Processes, "Processes", False, ReportDataSet)
                'enable desired option on contextmenu
                GoogleProcessToolStripMenuItem.Enabled = True
            Else
                ' Index 18 is passed as an image index, not as a key, so it depends on the order
                ' of the list view's image list.
                ListViewHandler.AddListViewItem(lv_Processes, 18, "Nenhum dado prévio encontrado")
            End If
            '***Seta a info como recuperada
            ProcessesInfoRetrieved = True
            '***Autossize na coluna
            ListViewHandler.AutoSizeColumns(lv_Processes)
            '===

            If Not ReportDataSet.Tables("Updates") Is Nothing Then
                ListViewHandler.ReloadListviewFromXML(lv_Updates, "Updates", False, ReportDataSet)
            Else
                ListViewHandler.AddListViewItem(lv_Updates, 18, "Nenhum dado prévio encontrado")
            End If
            '***Seta a info como recuperada
            bln_UpdatesInfo = True
            '***Autossize na coluna
            ListViewHandler.AutoSizeColumns(lv_Updates)
            '===

            If Not ReportDataSet.Tables("Environment") Is Nothing Then
                ListViewHandler.ReloadListviewFromXML(lv_Env, "Environment", False, ReportDataSet)

            Else
                ListViewHandler.AddListViewItem(lv_Env, 18, "Nenhum dado prévio encontrado")
            End If
            '***Seta a info como recuperada
            bln_EnvInfo = True
            '***Autossize na coluna
            ListViewHandler.AutoSizeColumns(lv_Env)
            '===

            'software
            If Not ReportDataSet.Tables("Software") Is Nothing Then
                ListViewHandler.ReloadListviewFromXML(lv_Software, "Software", False, ReportDataSet)
            Else
                ListViewHandler.AddListViewItem(lv_Software, 18, "Nenhum dado prévio encontrado")
            End If
            '***Seta a info como recuperada
            SoftwareInfoRetrieved = True
            '***Autossize na coluna
            ListViewHandler.AutoSizeColumns(lv_Software)
            '===

            'users and groups
            If Not ReportDataSet.Tables("UsersAndGroups") Is Nothing Then
                ' Users and groups have their own reload routine instead of the generic one used
                ' for the other tabs.
                ListViewHandler.ReloadUsersAndGroupsListviewFromXML(ReportDataSet)
            Else
                ListViewHandler.AddListViewItem(lv_UsersGroups, 18, "Nenhum dado prévio encontrado")
            End If

            '***Seta a info como recuperada
            UsersAndGroupsInfoRetrieved = True
            '***Autossize na coluna
            ListViewHandler.AutoSizeColumns(lv_UsersGroups)
            '===

            If Not ReportDataSet.Tables("Codecs") Is Nothing Then
                ListViewHandler.ReloadListviewFromXML(lv_Codecs, "Codecs", False, ReportDataSet)

            Else
                ListViewHandler.AddListViewItem(lv_Codecs, 18, "Nenhum dado prévio encontrado")
            End If
            '***Seta a info como recuperada
            bln_CodecInfo = True
            '***Autossize na coluna
            ListViewHandler.AutoSizeColumns(lv_Codecs)
            '===

            'Disks
            If Not ReportDataSet.Tables("Disks") Is Nothing Then
                ListViewHandler.ReloadListviewFromXML(lv_Disks, "Disks", False, ReportDataSet)

            Else
                ListViewHandler.AddListViewItem(lv_Disks, 18, "Nenhum dado prévio encontrado")
            End If
            '***Seta a info como recuperada
            DisksInfoRetrieved = True
            '***Autossize na coluna
            ListViewHandler.AutoSizeColumns(lv_Disks)
            '===
            'Startup Items
            If Not ReportDataSet.Tables("StartupInfo") Is Nothing Then
                ListViewHandler.ReloadListviewFromXML(lv_Startup, "StartupInfo", False, ReportDataSet)
            Else
                ListViewHandler.AddListViewItem(lv_Startup, 18, "Nenhum dado prévio encontrado")
            End If
            '***Seta a info como recuperada
            StartupItemsInfoRetrieved = True
            '***Autossize na coluna
            ListViewHandler.AutoSizeColumns(lv_Startup)
            '===

            'GPO
            If Not ReportDataSet.Tables("GPOInfo") Is Nothing Then
                ListViewHandler.ReloadListviewFromXML(lv_GPO, "GPOInfo", False, ReportDataSet)

            Else
                ListViewHandler.AddListViewItem(lv_GPO, 18, "Nenhum dado prévio encontrado")
            End If
            '***Seta a info como recuperada
            GPOInfoRetrieved = True
            '***Autossize na coluna
            ListViewHandler.AutoSizeColumns(lv_GPO)
            '===

            '***Habilita o tabcontrol
            Me.tabc_MachineInfo.Enabled = True
            '***Atualiza o título do form
            Me.Text = "Prirator Control - " & Me.ComputerBeingScanned
            '===
            WriteLog("Termino de obtenção de  dados prévios")
            ' This label is only set on the history path. With no file, the status strip message
            ' above is the only notice.
            Me.lbl_PreviousDataFound.Text = "Os dados foram restaurados do arquivo de histórico"
        End If
    End Sub

    ''' <summary>
    ''' The refresh repaints the strip at once. The synchronous loads hold the UI thread, so a
    ''' normal repaint would only appear after they finish.
    ''' </summary>
    Public Sub UpdateStatusStripLabel(ByVal text As String)
        With Me
            '***Atualiza o label do statusstrip com o resultado
            .lbl_Status.Text = text
            '***Faz um refresh no statusstrip para demonstrar as atualizações imediatamente
            .StatusStrip1.Refresh()
            '===
        End With

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click, ManageCustomActionsToolStripMenuItem.Click
        Dim frm As New ManageCustomActions
        frm.ShowDialog()
        frm.Dispose()
        ' The rebuild runs after ShowDialog returns, so it picks up whatever the dialog saved.
        RebuildCustomActions(CustomActionsToolStripMenuItem)

    End Sub

    Private Sub tabc_MachineInfo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabc_MachineInfo.SelectedIndexChanged
        With Me
            ' The first tab is offset to -1 and matches no case, so only the other tabs load on
            ' demand: tab 1 loads services, tab 2 processes, tab 3 updates and so on up to tab 10
            ' for GPOs. Each load runs only while its flag is still False. GetPreviousData sets
            ' every flag, so history restored from file is not replaced by a live query when the
            ' user switches tabs. Inserting or reordering tabs shifts this mapping.
            Select Case .tabc_MachineInfo.SelectedIndex - 1

                Case 0
                    If Not .ServicesInfoRetrieved = True Then
                        Non_Form_Routines.GetServices()
                    End If

                Case 1
                    If .ProcessesInfoRetrieved = False Then
                        Non_Form_Routines.GetProcesses()
                    End If

                Case 2
                    If .bln_UpdatesInfo = False Then
                        Non_Form_Routines.GetUpdates()
                    End If

                Case 3
                    If .SoftwareInfoRetrieved = False Then
                        ' Software, disks, users, startup items and GPOs load synchronously on the
                        ' UI thread. The Using block ends the CursorKeeper even if the load
                        ' throws. The worker-based tabs instead reset the cursor in their
                        ' completed handlers.
                        Using keeper As New CursorKeeper(Cursors.WaitCursor)
                            Non_Form_Routines.GetSoftware()
                        End Using

                    End If

                Case 4
                    If .DisksInfoRetrieved = False Then
                        Using keeper As New CursorKeeper(Cursors.WaitCursor)
                            .GetDiskDetails()
                        End Using
                    End If

                Case 5
                    If .bln_EnvInfo = False Then
                        Non_Form_Routines.GetEnvironmentVariables()
                    End If
                Case 6
                    If .UsersAndGroupsInfoRetrieved = False Then
                        Using keeper As New CursorKeeper(Cursors.WaitCursor)
                            Non_Form_Routines.GetUsersAndGroups()
                        End Using
                    End If

                Case 7
                    If .bln_CodecInfo = False Then
                        Non_Form_Routines.GetCodecs()
                    End If

                Case 8
                    If .StartupItemsInfoRetrieved = False Then
                        Using keeper As New CursorKeeper(Cursors.WaitCursor)
                            .GetStartupItems()
                        End Using
                    End If

                Case 9
                    If .GPOInfoRetrieved = False Then
                        Using keeper As New CursorKeeper(Cursors.WaitCursor)
                            .GetGPOInfo()
                        End Using
                    End If
            End Select
        End With
    End Sub

    Private Sub btn_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Help.Click
        Non_Form_Routines.ShowHelp()
    End Sub

    Private Sub btn_MMC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_MMC.Click
        Non_Form_Routines.StartMMC(ComputerBeingScanned)
    End Sub

    Private Sub btn_RemoteDesktop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RemoteDesktop.Click
        Non_Form_Routines.StartRemoteDesktop(ComputerBeingScanned)
    End Sub

    Private Sub btn_RemoteAssist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RemoteAssist.Click
        Non_Form_Routines.StartRemoteAssistance(ComputerBeingScanned)
    End Sub

    Private Sub btn_RegEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RegEdit.Click
        Non_Form_Routines.StartRegedit(ComputerBeingScanned)

    End Sub

    Private Sub btn_VNC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_VNC.Click
        Non_Form_Routines.StartVNCViewer(ComputerBeingScanned)
    End Sub

    Private Sub btn_Reboot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Non_Form_Routines.RebootMachine(True)
    End Sub

    Private Sub tsmi_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmi_Help.Click
        ' This relative path resolves against the process's current directory, not necessarily the
        ' executable's folder.
        System.Diagnostics.Process.Start("Ajuda\Prirator Control Manual.chm")
    End Sub

    Private Sub btn_Patrimony_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Patrimony.Show()
    End Sub

    Private Sub tsmi_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmi_About.Click
        About.Show()
    End Sub

    ''' <summary>
    ''' The second Collect reclaims objects whose finalizers ran during WaitForPendingFinalizers.
    ''' </summary>
    Private Sub NewMainform_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        WriteLog("Fechando aplicativos e realizando a limpeza")
        'programmatically run garbage collector
        GC.Collect()
        'Wait for all finalizers to complete before continuing.
        'Without this call to GC.Collect(), the worker process may exit before
        'all COM objects are disposed.
        GC.WaitForPendingFinalizers()
        'Force GC to call any newly-encountered finalizers.
        GC.Collect()
        '===
    End Sub

    Private Sub tsmi_WQB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmi_WQB.Click
        Non_Form_Routines.RunWMIQueryBuilder()
    End Sub

    Private Sub tsmi_Quit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmi_Quit.Click
        Me.Close()
    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        OptionsForm.ShowDialog()
    End Sub

    Private Sub mnui_MMC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnui_MMC.Click
        Non_Form_Routines.StartMMC(ComputerBeingScanned)

    End Sub

    Private Sub mnui_RemoteDesktop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnui_RemoteDesktop.Click
        Non_Form_Routines.StartRemoteDesktop(ComputerBeingScanned)
    End Sub

    Private Sub mnui_RemoteAssist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnui_RemoteAssist.Click
        Non_Form_Routines.StartRemoteAssistance(ComputerBeingScanned)
    End Sub

    Private Sub mnui_Regedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnui_Regedit.Click
        Non_Form_Routines.StartRegedit(ComputerBeingScanned)
    End Sub

    Private Sub mnui_VNC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnui_VNC.Click
        Non_Form_Routines.StartVNCViewer(ComputerBeingScanned)
    End Sub

    Private Sub mnui_Reboot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnui_Reboot.Click
        Non_Form_Routines.RebootMachine(True)
    End Sub

    Private Sub StartToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartToolStripMenuItem.Click
        ' This expects a selected service. With none selected, SelectedItems(0) throws before
        ' ServiceControl runs. GetServices then starts a new query whose completed handler
        ' replaces the whole list.
        ServicesHandler.ServiceControl(ComputerBeingScanned, lv_Services.SelectedItems(0).Text)
        'Obriga uma atualizção na listview de services, em vez de esperar outras atualizações
        Non_Form_Routines.GetServices()
    End Sub

End Class
