Partial Class NewMainForm
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NewMainForm))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.lbl_Status = New System.Windows.Forms.ToolStripStatusLabel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.grpb_ScanSingleMachine = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_SingleMachine = New System.Windows.Forms.TextBox
        Me.IpTextBox1 = New XManager.IPTextBox
        Me.lbl_PreviousDataFound = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.mnu_MainMenu = New System.Windows.Forms.MenuStrip
        Me.Menu_File = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmi_Quit = New System.Windows.Forms.ToolStripMenuItem
        Me.ManagementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReportingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.cms_Reporting = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnui_HTMLReport = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Help = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmi_Help = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmi_About = New System.Windows.Forms.ToolStripMenuItem
        Me.ManageCustomActionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CustomActionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmi_WQB = New System.Windows.Forms.ToolStripMenuItem
        Me.RTFReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExcelReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LinksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.XManagerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UtilsrctrlxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TaskSchedulerClassToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.cms_Management = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnui_MMC = New System.Windows.Forms.ToolStripMenuItem
        Me.mnui_RemoteDesktop = New System.Windows.Forms.ToolStripMenuItem
        Me.mnui_Regedit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnui_Reboot = New System.Windows.Forms.ToolStripMenuItem
        Me.RebootToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShutdownToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.LogoffUserToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnui_RemoteAssist = New System.Windows.Forms.ToolStripMenuItem
        Me.mnui_VNC = New System.Windows.Forms.ToolStripMenuItem
        Me.LaunchGPEditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoteConsoleWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AdminTasksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ChangeAdministratorPasswordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnui_SchTasks = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportEventLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ApplicationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SystemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SecurityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SynchroniseDescriptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ADLocalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LocalADToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.AddToFavouritesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cms_Favourites = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmi_Delete = New System.Windows.Forms.ToolStripMenuItem
        Me.Services_ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Start_Service = New System.Windows.Forms.ToolStripMenuItem
        Me.StartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Set_Auto = New System.Windows.Forms.ToolStripMenuItem
        Me.AutomaticToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DisabledToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GoogleServiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Processes_ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.KillProcessToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GoogleProcessToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Software_ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Uninstall = New System.Windows.Forms.ToolStripMenuItem
        Me.SilentUninstall = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.ADPanel_ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SearchEntireDomainToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ds_AllData = New System.Data.DataSet
        Me.tp_Disks = New System.Windows.Forms.TabPage
        Me.lv_Disks = New System.Windows.Forms.ListView
        Me.tp_Codecs = New System.Windows.Forms.TabPage
        Me.lv_Codecs = New System.Windows.Forms.ListView
        Me.tp_UsersGroups = New System.Windows.Forms.TabPage
        Me.lv_UsersGroups = New System.Windows.Forms.ListView
        Me.tp_Software = New System.Windows.Forms.TabPage
        Me.lv_Software = New System.Windows.Forms.ListView
        Me.tp_Env = New System.Windows.Forms.TabPage
        Me.lv_Env = New System.Windows.Forms.ListView
        Me.tp_Updates = New System.Windows.Forms.TabPage
        Me.lv_Updates = New System.Windows.Forms.ListView
        Me.tp_Processes = New System.Windows.Forms.TabPage
        Me.lv_Processes = New System.Windows.Forms.ListView
        Me.tp_Services = New System.Windows.Forms.TabPage
        Me.lv_Services = New System.Windows.Forms.ListView
        Me.tp_Summary = New System.Windows.Forms.TabPage
        Me.lv_Summary = New System.Windows.Forms.ListView
        Me.tabc_MachineInfo = New System.Windows.Forms.TabControl
        Me.tp_Patrimony = New System.Windows.Forms.TabPage
        Me.uuid_field = New System.Windows.Forms.TextBox
        Me.g_uuid = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.generate_uuid = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.apply_uuid = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.apply_serialnumber = New System.Windows.Forms.Button
        Me.serialnumber_field = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.assettag_field = New System.Windows.Forms.TextBox
        Me.apply_assettag = New System.Windows.Forms.Button
        Me.tp_Startup = New System.Windows.Forms.TabPage
        Me.lv_Startup = New System.Windows.Forms.ListView
        Me.cms_Startup = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.GoogleThisEntryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tp_GPO = New System.Windows.Forms.TabPage
        Me.lv_GPO = New System.Windows.Forms.ListView
        Me.tabc_MainTabControl = New System.Windows.Forms.TabControl
        Me.tabp_Menu = New System.Windows.Forms.TabPage
        Me.tv_OUList = New System.Windows.Forms.TreeView
        Me.tabp_XML = New System.Windows.Forms.TabPage
        Me.lv_XML = New System.Windows.Forms.ListView
        Me.tp_favourites = New System.Windows.Forms.TabPage
        Me.lv_Favourites = New System.Windows.Forms.ListView
        Me.cmb_Domainlist = New System.Windows.Forms.ComboBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.tls_Main = New System.Windows.Forms.ToolStrip
        Me.btn_MMC = New System.Windows.Forms.ToolStripButton
        Me.btn_RemoteDesktop = New System.Windows.Forms.ToolStripButton
        Me.btn_RemoteAssist = New System.Windows.Forms.ToolStripButton
        Me.btn_RegEdit = New System.Windows.Forms.ToolStripButton
        Me.btn_VNC = New System.Windows.Forms.ToolStripButton
        Me.btn_GPEdit = New System.Windows.Forms.ToolStripButton
        Me.btn_CreateScheduledTask = New System.Windows.Forms.ToolStripButton
        Me.MachineControlDropDownButton = New System.Windows.Forms.ToolStripDropDownButton
        Me.RestartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShutdownToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LogoffUserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.btn_Requery = New System.Windows.Forms.ToolStripButton
        Me.btn_Help = New System.Windows.Forms.ToolStripButton
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpb_ScanSingleMachine.SuspendLayout()
        Me.mnu_MainMenu.SuspendLayout()
        Me.cms_Reporting.SuspendLayout()
        Me.cms_Management.SuspendLayout()
        Me.cms_Favourites.SuspendLayout()
        Me.Services_ContextMenu.SuspendLayout()
        Me.Processes_ContextMenu.SuspendLayout()
        Me.Software_ContextMenuStrip.SuspendLayout()
        Me.ADPanel_ContextMenuStrip.SuspendLayout()
        CType(Me.ds_AllData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_Disks.SuspendLayout()
        Me.tp_Codecs.SuspendLayout()
        Me.tp_UsersGroups.SuspendLayout()
        Me.tp_Software.SuspendLayout()
        Me.tp_Env.SuspendLayout()
        Me.tp_Updates.SuspendLayout()
        Me.tp_Processes.SuspendLayout()
        Me.tp_Services.SuspendLayout()
        Me.tp_Summary.SuspendLayout()
        Me.tabc_MachineInfo.SuspendLayout()
        Me.tp_Patrimony.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_Startup.SuspendLayout()
        Me.cms_Startup.SuspendLayout()
        Me.tp_GPO.SuspendLayout()
        Me.tabc_MainTabControl.SuspendLayout()
        Me.tabp_Menu.SuspendLayout()
        Me.tabp_XML.SuspendLayout()
        Me.tp_favourites.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.tls_Main.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbl_Status})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 610)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1194, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "FaixadeStatus1"
        '
        'lbl_Status
        '
        Me.lbl_Status.Name = "lbl_Status"
        Me.lbl_Status.Size = New System.Drawing.Size(43, 17)
        Me.lbl_Status.Text = "Pronto"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.grpb_ScanSingleMachine)
        Me.Panel1.Controls.Add(Me.lbl_PreviousDataFound)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.mnu_MainMenu)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1194, 70)
        Me.Panel1.TabIndex = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(-1, 21)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1196, 50)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 23
        Me.PictureBox1.TabStop = False
        '
        'grpb_ScanSingleMachine
        '
        Me.grpb_ScanSingleMachine.Controls.Add(Me.Label2)
        Me.grpb_ScanSingleMachine.Controls.Add(Me.Label1)
        Me.grpb_ScanSingleMachine.Controls.Add(Me.txt_SingleMachine)
        Me.grpb_ScanSingleMachine.Controls.Add(Me.IpTextBox1)
        Me.grpb_ScanSingleMachine.Enabled = False
        Me.grpb_ScanSingleMachine.Location = New System.Drawing.Point(686, 21)
        Me.grpb_ScanSingleMachine.Name = "grpb_ScanSingleMachine"
        Me.grpb_ScanSingleMachine.Size = New System.Drawing.Size(448, 43)
        Me.grpb_ScanSingleMachine.TabIndex = 22
        Me.grpb_ScanSingleMachine.TabStop = False
        Me.grpb_ScanSingleMachine.Text = "Máquina a ser procurada"
        Me.grpb_ScanSingleMachine.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(232, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Endereço IP"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Nome"
        '
        'txt_SingleMachine
        '
        Me.txt_SingleMachine.Location = New System.Drawing.Point(47, 17)
        Me.txt_SingleMachine.MaxLength = 15
        Me.txt_SingleMachine.Name = "txt_SingleMachine"
        Me.txt_SingleMachine.Size = New System.Drawing.Size(168, 20)
        Me.txt_SingleMachine.TabIndex = 19
        '
        'IpTextBox1
        '
        Me.IpTextBox1.Location = New System.Drawing.Point(301, 17)
        Me.IpTextBox1.Name = "IpTextBox1"
        Me.IpTextBox1.Size = New System.Drawing.Size(136, 20)
        Me.IpTextBox1.TabIndex = 20
        '
        'lbl_PreviousDataFound
        '
        Me.lbl_PreviousDataFound.AutoSize = True
        Me.lbl_PreviousDataFound.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PreviousDataFound.ForeColor = System.Drawing.Color.Red
        Me.lbl_PreviousDataFound.Location = New System.Drawing.Point(422, 41)
        Me.lbl_PreviousDataFound.Name = "lbl_PreviousDataFound"
        Me.lbl_PreviousDataFound.Size = New System.Drawing.Size(0, 13)
        Me.lbl_PreviousDataFound.TabIndex = 18
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(894, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(114, 21)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "Para Testes"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'mnu_MainMenu
        '
        Me.mnu_MainMenu.BackColor = System.Drawing.SystemColors.Control
        Me.mnu_MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_File, Me.ManagementToolStripMenuItem, Me.ToolsToolStripMenuItem1, Me.ReportingToolStripMenuItem, Me.Menu_Help})
        Me.mnu_MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.mnu_MainMenu.Name = "mnu_MainMenu"
        Me.mnu_MainMenu.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.mnu_MainMenu.Size = New System.Drawing.Size(1194, 24)
        Me.mnu_MainMenu.TabIndex = 12
        Me.mnu_MainMenu.Text = "FaixaMenu3"
        '
        'Menu_File
        '
        Me.Menu_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmi_Quit})
        Me.Menu_File.Name = "Menu_File"
        Me.Menu_File.Size = New System.Drawing.Size(61, 20)
        Me.Menu_File.Text = "&Arquivo"
        '
        'tsmi_Quit
        '
        Me.tsmi_Quit.Image = My.Resources.Resources.close_32x32
        Me.tsmi_Quit.Name = "tsmi_Quit"
        Me.tsmi_Quit.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.tsmi_Quit.Size = New System.Drawing.Size(135, 22)
        Me.tsmi_Quit.Text = "Sair"
        '
        'ManagementToolStripMenuItem
        '
        Me.ManagementToolStripMenuItem.DropDown = Me.cms_Management
        Me.ManagementToolStripMenuItem.Name = "ManagementToolStripMenuItem"
        Me.ManagementToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.ManagementToolStripMenuItem.Size = New System.Drawing.Size(100, 20)
        Me.ManagementToolStripMenuItem.Text = "&Gerenciamento"
        '
        'ToolsToolStripMenuItem1
        '
        Me.ToolsToolStripMenuItem1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ToolsToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem, Me.ToolStripSeparator3, Me.tsmi_WQB, Me.ManageCustomActionsToolStripMenuItem})
        Me.ToolsToolStripMenuItem1.Name = "ToolsToolStripMenuItem1"
        Me.ToolsToolStripMenuItem1.Size = New System.Drawing.Size(84, 20)
        Me.ToolsToolStripMenuItem1.Text = "&Ferramentas"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Image = CType(resources.GetObject("OptionsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.OptionsToolStripMenuItem.Text = "Opções"
        '
        'ReportingToolStripMenuItem
        '
        Me.ReportingToolStripMenuItem.DropDown = Me.cms_Reporting
        Me.ReportingToolStripMenuItem.Name = "ReportingToolStripMenuItem"
        Me.ReportingToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.ReportingToolStripMenuItem.Text = "&Relatório"
        '
        'cms_Reporting
        '
        Me.cms_Reporting.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnui_HTMLReport, Me.RTFReportToolStripMenuItem, Me.ExcelReportToolStripMenuItem})
        Me.cms_Reporting.Name = "cms_Reporting"
        Me.cms_Reporting.OwnerItem = Me.ReportingToolStripMenuItem
        Me.cms_Reporting.Size = New System.Drawing.Size(158, 26)
        '
        'mnui_HTMLReport
        '
        Me.mnui_HTMLReport.Image = CType(resources.GetObject("mnui_HTMLReport.Image"), System.Drawing.Image)
        Me.mnui_HTMLReport.Name = "mnui_HTMLReport"
        Me.mnui_HTMLReport.Size = New System.Drawing.Size(157, 22)
        Me.mnui_HTMLReport.Text = "Relatório HTML"
        '
        'Menu_Help
        '
        Me.Menu_Help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmi_Help, Me.ToolStripSeparator2, Me.CheckForUpdatesToolStripMenuItem, Me.LinksToolStripMenuItem, Me.tsmi_About})
        Me.Menu_Help.Name = "Menu_Help"
        Me.Menu_Help.Size = New System.Drawing.Size(50, 20)
        Me.Menu_Help.Text = "A&juda"
        '
        'tsmi_Help
        '
        Me.tsmi_Help.Image = CType(resources.GetObject("tsmi_Help.Image"), System.Drawing.Image)
        Me.tsmi_Help.Name = "tsmi_Help"
        Me.tsmi_Help.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.tsmi_Help.Size = New System.Drawing.Size(186, 22)
        Me.tsmi_Help.Text = "Conteúdo"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(183, 6)
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "Verificar Atualizações"
        '
        'tsmi_About
        '
        Me.tsmi_About.Name = "tsmi_About"
        Me.tsmi_About.Size = New System.Drawing.Size(186, 22)
        Me.tsmi_About.Text = "Sobre"
        '
        'ManageCustomActionsToolStripMenuItem
        '
        Me.ManageCustomActionsToolStripMenuItem.Name = "ManageCustomActionsToolStripMenuItem"
        Me.ManageCustomActionsToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.ManageCustomActionsToolStripMenuItem.Text = "Gerenciar Ações"
        '
        'CustomActionsToolStripMenuItem
        '
        Me.CustomActionsToolStripMenuItem.Name = "CustomActionsToolStripMenuItem"
        Me.CustomActionsToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.CustomActionsToolStripMenuItem.Text = "Ações Personalizadas"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(206, 6)
        '
        'tsmi_WQB
        '
        Me.tsmi_WQB.Name = "tsmi_WQB"
        Me.tsmi_WQB.Size = New System.Drawing.Size(209, 22)
        Me.tsmi_WQB.Text = "Construtor Consulta WMI"
        '
        'RTFReportToolStripMenuItem
        '
        Me.RTFReportToolStripMenuItem.Image = My.Resources.Resources.word_48x48
        Me.RTFReportToolStripMenuItem.Name = "RTFReportToolStripMenuItem"
        Me.RTFReportToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.RTFReportToolStripMenuItem.Text = "Relatório RTF"
        '
        'ExcelReportToolStripMenuItem
        '
        Me.ExcelReportToolStripMenuItem.Image = My.Resources.Resources.excel_icon_lg_2
        Me.ExcelReportToolStripMenuItem.Name = "ExcelReportToolStripMenuItem"
        Me.ExcelReportToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.ExcelReportToolStripMenuItem.Text = "Relatório Excel"
        '
        'LinksToolStripMenuItem
        '
        Me.LinksToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.XManagerToolStripMenuItem, Me.UtilsrctrlxToolStripMenuItem, Me.TaskSchedulerClassToolStripMenuItem})
        Me.LinksToolStripMenuItem.Image = CType(resources.GetObject("LinksToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LinksToolStripMenuItem.Name = "LinksToolStripMenuItem"
        Me.LinksToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.LinksToolStripMenuItem.Text = "Links"
        '
        'XManagerToolStripMenuItem
        '
        Me.XManagerToolStripMenuItem.Name = "XManagerToolStripMenuItem"
        Me.XManagerToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.XManagerToolStripMenuItem.Text = "Página Inicial"
        '
        'UtilsrctrlxToolStripMenuItem
        '
        Me.UtilsrctrlxToolStripMenuItem.Name = "UtilsrctrlxToolStripMenuItem"
        Me.UtilsrctrlxToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.UtilsrctrlxToolStripMenuItem.Text = "4Utils (rctrlx)"
        '
        'TaskSchedulerClassToolStripMenuItem
        '
        Me.TaskSchedulerClassToolStripMenuItem.Name = "TaskSchedulerClassToolStripMenuItem"
        Me.TaskSchedulerClassToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.TaskSchedulerClassToolStripMenuItem.Text = "Clase Agendada"
        '
        'cms_Management
        '
        Me.cms_Management.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnui_MMC, Me.mnui_RemoteDesktop, Me.mnui_Regedit, Me.mnui_Reboot, Me.mnui_RemoteAssist, Me.mnui_VNC, Me.LaunchGPEditToolStripMenuItem, Me.RemoteConsoleWindowToolStripMenuItem, Me.AdminTasksToolStripMenuItem, Me.ToolStripSeparator4, Me.AddToFavouritesToolStripMenuItem1, Me.CustomActionsToolStripMenuItem})
        Me.cms_Management.Name = "cms_Management"
        Me.cms_Management.Size = New System.Drawing.Size(211, 92)
        '
        'mnui_MMC
        '
        Me.mnui_MMC.Image = My.Resources.Resources.Hardware_My_Computer_3_48x48
        Me.mnui_MMC.Name = "mnui_MMC"
        Me.mnui_MMC.Size = New System.Drawing.Size(210, 22)
        Me.mnui_MMC.Text = "Carregar MMC"
        '
        'mnui_RemoteDesktop
        '
        Me.mnui_RemoteDesktop.Image = My.Resources.Resources.Network_Remote_Desktop_48x48
        Me.mnui_RemoteDesktop.Name = "mnui_RemoteDesktop"
        Me.mnui_RemoteDesktop.Size = New System.Drawing.Size(210, 22)
        Me.mnui_RemoteDesktop.Text = "Carregar Desktop Remoto"
        '
        'mnui_Regedit
        '
        Me.mnui_Regedit.Image = My.Resources.Resources.System_Registry_48x48
        Me.mnui_Regedit.Name = "mnui_Regedit"
        Me.mnui_Regedit.Size = New System.Drawing.Size(210, 22)
        Me.mnui_Regedit.Text = "Carregar Regedit"
        '
        'mnui_Reboot
        '
        Me.mnui_Reboot.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RebootToolStripMenuItem, Me.ShutdownToolStripMenuItem1, Me.LogoffUserToolStripMenuItem1})
        Me.mnui_Reboot.Image = My.Resources.Resources.Arreter_SZ_48x48
        Me.mnui_Reboot.Name = "mnui_Reboot"
        Me.mnui_Reboot.Size = New System.Drawing.Size(210, 22)
        Me.mnui_Reboot.Text = "Opções de Desligamento"
        '
        'RebootToolStripMenuItem
        '
        Me.RebootToolStripMenuItem.Name = "RebootToolStripMenuItem"
        Me.RebootToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.RebootToolStripMenuItem.Text = "Reinicializar"
        '
        'ShutdownToolStripMenuItem1
        '
        Me.ShutdownToolStripMenuItem1.Name = "ShutdownToolStripMenuItem1"
        Me.ShutdownToolStripMenuItem1.Size = New System.Drawing.Size(182, 22)
        Me.ShutdownToolStripMenuItem1.Text = "Desligar"
        '
        'LogoffUserToolStripMenuItem1
        '
        Me.LogoffUserToolStripMenuItem1.Name = "LogoffUserToolStripMenuItem1"
        Me.LogoffUserToolStripMenuItem1.Size = New System.Drawing.Size(182, 22)
        Me.LogoffUserToolStripMenuItem1.Text = "Desconectar Usuário"
        '
        'mnui_RemoteAssist
        '
        Me.mnui_RemoteAssist.Image = My.Resources.Resources.remote_assistance
        Me.mnui_RemoteAssist.Name = "mnui_RemoteAssist"
        Me.mnui_RemoteAssist.Size = New System.Drawing.Size(224, 22)
        Me.mnui_RemoteAssist.Text = "Carregar Assistência Remota"
        '
        'mnui_VNC
        '
        Me.mnui_VNC.Image = My.Resources.Resources.vnc_icon
        Me.mnui_VNC.Name = "mnui_VNC"
        Me.mnui_VNC.Size = New System.Drawing.Size(213, 22)
        Me.mnui_VNC.Text = "Carregar VNC Viewer"
        '
        'LaunchGPEditToolStripMenuItem
        '
        Me.LaunchGPEditToolStripMenuItem.Image = CType(resources.GetObject("LaunchGPEditToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LaunchGPEditToolStripMenuItem.Name = "LaunchGPEditToolStripMenuItem"
        Me.LaunchGPEditToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.LaunchGPEditToolStripMenuItem.Text = "Carregar GPEdit"
        '
        'RemoteConsoleWindowToolStripMenuItem
        '
        Me.RemoteConsoleWindowToolStripMenuItem.Image = CType(resources.GetObject("RemoteConsoleWindowToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RemoteConsoleWindowToolStripMenuItem.Name = "RemoteConsoleWindowToolStripMenuItem"
        Me.RemoteConsoleWindowToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.RemoteConsoleWindowToolStripMenuItem.Text = "Janela de Console Remota"
        '
        'AdminTasksToolStripMenuItem
        '
        Me.AdminTasksToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangeAdministratorPasswordToolStripMenuItem, Me.mnui_SchTasks, Me.ExportEventLogToolStripMenuItem, Me.SynchroniseDescriptionsToolStripMenuItem})
        Me.AdminTasksToolStripMenuItem.Name = "AdminTasksToolStripMenuItem"
        Me.AdminTasksToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.AdminTasksToolStripMenuItem.Text = "Tarefas Administrativas"
        '
        'ChangeAdministratorPasswordToolStripMenuItem
        '
        Me.ChangeAdministratorPasswordToolStripMenuItem.Name = "ChangeAdministratorPasswordToolStripMenuItem"
        Me.ChangeAdministratorPasswordToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.ChangeAdministratorPasswordToolStripMenuItem.Text = "Alterar Senha do Administrador"
        '
        'mnui_SchTasks
        '
        Me.mnui_SchTasks.Image = My.Resources.Resources.calendar_copy_48x48
        Me.mnui_SchTasks.Name = "mnui_SchTasks"
        Me.mnui_SchTasks.Size = New System.Drawing.Size(240, 22)
        Me.mnui_SchTasks.Text = "Criar Tarefa Agendada"
        '
        'ExportEventLogToolStripMenuItem
        '
        Me.ExportEventLogToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllToolStripMenuItem, Me.ApplicationToolStripMenuItem, Me.SystemToolStripMenuItem, Me.SecurityToolStripMenuItem})
        Me.ExportEventLogToolStripMenuItem.Name = "ExportEventLogToolStripMenuItem"
        Me.ExportEventLogToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.ExportEventLogToolStripMenuItem.Text = "Exportar Registros de Eventos"
        '
        'AllToolStripMenuItem
        '
        Me.AllToolStripMenuItem.Name = "AllToolStripMenuItem"
        Me.AllToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.AllToolStripMenuItem.Text = "Todos"
        '
        'ApplicationToolStripMenuItem
        '
        Me.ApplicationToolStripMenuItem.Name = "ApplicationToolStripMenuItem"
        Me.ApplicationToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.ApplicationToolStripMenuItem.Text = "Aplicação"
        '
        'SystemToolStripMenuItem
        '
        Me.SystemToolStripMenuItem.Name = "SystemToolStripMenuItem"
        Me.SystemToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.SystemToolStripMenuItem.Text = "Sistema"
        '
        'SecurityToolStripMenuItem
        '
        Me.SecurityToolStripMenuItem.Name = "SecurityToolStripMenuItem"
        Me.SecurityToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.SecurityToolStripMenuItem.Text = "Segurança"
        '
        'SynchroniseDescriptionsToolStripMenuItem
        '
        Me.SynchroniseDescriptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ADLocalToolStripMenuItem, Me.LocalADToolStripMenuItem})
        Me.SynchroniseDescriptionsToolStripMenuItem.Name = "SynchroniseDescriptionsToolStripMenuItem"
        Me.SynchroniseDescriptionsToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.SynchroniseDescriptionsToolStripMenuItem.Text = "Sincronizar Descrições"
        '
        'ADLocalToolStripMenuItem
        '
        Me.ADLocalToolStripMenuItem.Name = "ADLocalToolStripMenuItem"
        Me.ADLocalToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.ADLocalToolStripMenuItem.Text = "AD > Local"
        '
        'LocalADToolStripMenuItem
        '
        Me.LocalADToolStripMenuItem.Name = "LocalADToolStripMenuItem"
        Me.LocalADToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.LocalADToolStripMenuItem.Text = "Local > AD"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(210, 6)
        '
        'AddToFavouritesToolStripMenuItem1
        '
        Me.AddToFavouritesToolStripMenuItem1.Image = My.Resources.Resources.favorite_48x48
        Me.AddToFavouritesToolStripMenuItem1.Name = "AddToFavouritesToolStripMenuItem1"
        Me.AddToFavouritesToolStripMenuItem1.Size = New System.Drawing.Size(213, 22)
        Me.AddToFavouritesToolStripMenuItem1.Text = "Adicionar a Favoritos"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "ico_ou")
        Me.ImageList1.Images.SetKeyName(1, "ico_warning")
        Me.ImageList1.Images.SetKeyName(2, "ico_group")
        Me.ImageList1.Images.SetKeyName(3, "ico_user")
        Me.ImageList1.Images.SetKeyName(4, "ico_netprinter")
        Me.ImageList1.Images.SetKeyName(5, "ico_localprinter")
        Me.ImageList1.Images.SetKeyName(6, "ico_cog")
        Me.ImageList1.Images.SetKeyName(7, "ico_mapped")
        Me.ImageList1.Images.SetKeyName(8, "ico_share")
        Me.ImageList1.Images.SetKeyName(9, "ico_computerdisabled")
        Me.ImageList1.Images.SetKeyName(10, "ico_ram")
        Me.ImageList1.Images.SetKeyName(11, "ico_folder")
        Me.ImageList1.Images.SetKeyName(12, "ico_globe")
        Me.ImageList1.Images.SetKeyName(13, "ico_CD")
        Me.ImageList1.Images.SetKeyName(14, "ico_soft")
        Me.ImageList1.Images.SetKeyName(15, "ico_defaultprinter")
        Me.ImageList1.Images.SetKeyName(16, "ico_wifi")
        Me.ImageList1.Images.SetKeyName(17, "ico_timezone")
        Me.ImageList1.Images.SetKeyName(18, "ico_info")
        Me.ImageList1.Images.SetKeyName(19, "ico_display")
        Me.ImageList1.Images.SetKeyName(20, "ico_nic")
        Me.ImageList1.Images.SetKeyName(21, "ico_bluetooth")
        Me.ImageList1.Images.SetKeyName(22, "ico_HDD")
        Me.ImageList1.Images.SetKeyName(23, "ico_MM")
        Me.ImageList1.Images.SetKeyName(24, "ico_update")
        Me.ImageList1.Images.SetKeyName(25, "ico_cpu")
        Me.ImageList1.Images.SetKeyName(26, "ico_date")
        Me.ImageList1.Images.SetKeyName(27, "ico_computer")
        Me.ImageList1.Images.SetKeyName(28, "ico_NoProcessIcon")
        Me.ImageList1.Images.SetKeyName(29, "ico_network")
        Me.ImageList1.Images.SetKeyName(30, "ico_OS")
        Me.ImageList1.Images.SetKeyName(31, "ico_ie")
        Me.ImageList1.Images.SetKeyName(32, "ico_codec")
        Me.ImageList1.Images.SetKeyName(33, "ico_env")
        Me.ImageList1.Images.SetKeyName(34, "ico_services")
        Me.ImageList1.Images.SetKeyName(35, "ico_xml")
        Me.ImageList1.Images.SetKeyName(36, "ico_temperature")
        '
        'cms_Favourites
        '
        Me.cms_Favourites.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmi_Delete})
        Me.cms_Favourites.Name = "cms_Favourites"
        Me.cms_Favourites.Size = New System.Drawing.Size(180, 26)
        '
        'tsmi_Delete
        '
        Me.tsmi_Delete.Image = My.Resources.Resources.favorite_remove_48x48
        Me.tsmi_Delete.Name = "tsmi_Delete"
        Me.tsmi_Delete.Size = New System.Drawing.Size(179, 22)
        Me.tsmi_Delete.Text = "Apagar de Favoritos"
        '
        'Services_ContextMenu
        '
        Me.Services_ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Start_Service, Me.Set_Auto, Me.GoogleServiceToolStripMenuItem})
        Me.Services_ContextMenu.Name = "ContextMenuStrip1"
        Me.Services_ContextMenu.Size = New System.Drawing.Size(248, 70)
        '
        'Start_Service
        '
        Me.Start_Service.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartToolStripMenuItem, Me.DeleteToolStripMenuItem})
        Me.Start_Service.Name = "Start_Service"
        Me.Start_Service.Size = New System.Drawing.Size(247, 22)
        Me.Start_Service.Text = "Controle de Serviço"
        '
        'StartToolStripMenuItem
        '
        Me.StartToolStripMenuItem.Name = "StartToolStripMenuItem"
        Me.StartToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.StartToolStripMenuItem.Text = "Iniciar/Parar"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Image = CType(resources.GetObject("DeleteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.DeleteToolStripMenuItem.Text = "Apagar"
        '
        'Set_Auto
        '
        Me.Set_Auto.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AutomaticToolStripMenuItem, Me.ManualToolStripMenuItem, Me.DisabledToolStripMenuItem})
        Me.Set_Auto.Name = "Set_Auto"
        Me.Set_Auto.Size = New System.Drawing.Size(247, 22)
        Me.Set_Auto.Text = "Alterar modo de inicialização"
        '
        'AutomaticToolStripMenuItem
        '
        Me.AutomaticToolStripMenuItem.Name = "AutomaticToolStripMenuItem"
        Me.AutomaticToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.AutomaticToolStripMenuItem.Text = "Automático"
        '
        'ManualToolStripMenuItem
        '
        Me.ManualToolStripMenuItem.Name = "ManualToolStripMenuItem"
        Me.ManualToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.ManualToolStripMenuItem.Text = "Manual"
        '
        'DisabledToolStripMenuItem
        '
        Me.DisabledToolStripMenuItem.Name = "DisabledToolStripMenuItem"
        Me.DisabledToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.DisabledToolStripMenuItem.Text = "Desabilitado"
        '
        'GoogleServiceToolStripMenuItem
        '
        Me.GoogleServiceToolStripMenuItem.Image = CType(resources.GetObject("GoogleServiceToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GoogleServiceToolStripMenuItem.Name = "GoogleServiceToolStripMenuItem"
        Me.GoogleServiceToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.GoogleServiceToolStripMenuItem.Text = "Pesquisar este Serviço no Google"
        '
        'Processes_ContextMenu
        '
        Me.Processes_ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KillProcessToolStripMenuItem, Me.GoogleProcessToolStripMenuItem})
        Me.Processes_ContextMenu.Name = "Processes_ContextMenu"
        Me.Processes_ContextMenu.Size = New System.Drawing.Size(257, 48)
        '
        'KillProcessToolStripMenuItem
        '
        Me.KillProcessToolStripMenuItem.Image = CType(resources.GetObject("KillProcessToolStripMenuItem.Image"), System.Drawing.Image)
        Me.KillProcessToolStripMenuItem.Name = "KillProcessToolStripMenuItem"
        Me.KillProcessToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.KillProcessToolStripMenuItem.Text = "Encerrar Processo"
        '
        'GoogleProcessToolStripMenuItem
        '
        Me.GoogleProcessToolStripMenuItem.Image = CType(resources.GetObject("GoogleProcessToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GoogleProcessToolStripMenuItem.Name = "GoogleProcessToolStripMenuItem"
        Me.GoogleProcessToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.GoogleProcessToolStripMenuItem.Text = "Pesquisar este Processo no Google"
        '
        'Software_ContextMenuStrip
        '
        Me.Software_ContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Uninstall, Me.SilentUninstall})
        Me.Software_ContextMenuStrip.Name = "Software_ContextMenuStrip"
        Me.Software_ContextMenuStrip.Size = New System.Drawing.Size(206, 48)
        '
        'Uninstall
        '
        Me.Uninstall.Name = "Uninstall"
        Me.Uninstall.Size = New System.Drawing.Size(205, 22)
        Me.Uninstall.Text = "Desinstalar (requer rctrlx)"
        '
        'SilentUninstall
        '
        Me.SilentUninstall.Name = "SilentUninstall"
        Me.SilentUninstall.Size = New System.Drawing.Size(205, 22)
        Me.SilentUninstall.Text = "Desinstalação Silenciosa"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = ".\Ajuda\Prirator Control.chm"
        '
        'ADPanel_ContextMenuStrip
        '
        Me.ADPanel_ContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SearchEntireDomainToolStripMenuItem, Me.SearchToolStripMenuItem})
        Me.ADPanel_ContextMenuStrip.Name = "ADPanel_ContextMenuStrip"
        Me.ADPanel_ContextMenuStrip.Size = New System.Drawing.Size(223, 48)
        '
        'SearchEntireDomainToolStripMenuItem
        '
        Me.SearchEntireDomainToolStripMenuItem.Image = My.Resources.Resources.Symbols_Find_48x48
        Me.SearchEntireDomainToolStripMenuItem.Name = "SearchEntireDomainToolStripMenuItem"
        Me.SearchEntireDomainToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.SearchEntireDomainToolStripMenuItem.Text = "Procurar no Domínio Inteiro"
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Image = My.Resources.Resources.Symbols_Find_48x48
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.SearchToolStripMenuItem.Text = "Procurar esta UO e abaixo"
        '
        'ds_AllData
        '
        Me.ds_AllData.DataSetName = "AllData"
        '
        'tp_Disks
        '
        Me.tp_Disks.Controls.Add(Me.lv_Disks)
        Me.tp_Disks.Location = New System.Drawing.Point(4, 22)
        Me.tp_Disks.Name = "tp_Disks"
        Me.tp_Disks.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_Disks.Size = New System.Drawing.Size(776, 514)
        Me.tp_Disks.TabIndex = 5
        Me.tp_Disks.Text = "Discos"
        Me.tp_Disks.UseVisualStyleBackColor = True
        '
        'lv_Disks
        '
        Me.lv_Disks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv_Disks.FullRowSelect = True
        Me.lv_Disks.Location = New System.Drawing.Point(3, 3)
        Me.lv_Disks.Name = "lv_Disks"
        Me.lv_Disks.ShowItemToolTips = True
        Me.lv_Disks.Size = New System.Drawing.Size(770, 508)
        Me.lv_Disks.SmallImageList = Me.ImageList1
        Me.lv_Disks.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lv_Disks.TabIndex = 0
        Me.lv_Disks.UseCompatibleStateImageBehavior = False
        Me.lv_Disks.View = System.Windows.Forms.View.Details
        '
        'tp_Codecs
        '
        Me.tp_Codecs.Controls.Add(Me.lv_Codecs)
        Me.tp_Codecs.Location = New System.Drawing.Point(4, 22)
        Me.tp_Codecs.Name = "tp_Codecs"
        Me.tp_Codecs.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_Codecs.Size = New System.Drawing.Size(690, 514)
        Me.tp_Codecs.TabIndex = 8
        Me.tp_Codecs.Text = "Codecs"
        Me.tp_Codecs.UseVisualStyleBackColor = True
        '
        'lv_Codecs
        '
        Me.lv_Codecs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv_Codecs.FullRowSelect = True
        Me.lv_Codecs.Location = New System.Drawing.Point(3, 3)
        Me.lv_Codecs.Name = "lv_Codecs"
        Me.lv_Codecs.ShowItemToolTips = True
        Me.lv_Codecs.Size = New System.Drawing.Size(684, 508)
        Me.lv_Codecs.SmallImageList = Me.ImageList1
        Me.lv_Codecs.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lv_Codecs.TabIndex = 0
        Me.lv_Codecs.UseCompatibleStateImageBehavior = False
        Me.lv_Codecs.View = System.Windows.Forms.View.Details
        '
        'tp_UsersGroups
        '
        Me.tp_UsersGroups.Controls.Add(Me.lv_UsersGroups)
        Me.tp_UsersGroups.Location = New System.Drawing.Point(4, 22)
        Me.tp_UsersGroups.Name = "tp_UsersGroups"
        Me.tp_UsersGroups.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_UsersGroups.Size = New System.Drawing.Size(690, 514)
        Me.tp_UsersGroups.TabIndex = 7
        Me.tp_UsersGroups.Text = "Grupo Filiado"
        Me.tp_UsersGroups.UseVisualStyleBackColor = True
        '
        'lv_UsersGroups
        '
        Me.lv_UsersGroups.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv_UsersGroups.FullRowSelect = True
        Me.lv_UsersGroups.Location = New System.Drawing.Point(3, 3)
        Me.lv_UsersGroups.Name = "lv_UsersGroups"
        Me.lv_UsersGroups.ShowItemToolTips = True
        Me.lv_UsersGroups.Size = New System.Drawing.Size(684, 508)
        Me.lv_UsersGroups.SmallImageList = Me.ImageList1
        Me.lv_UsersGroups.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lv_UsersGroups.TabIndex = 0
        Me.lv_UsersGroups.UseCompatibleStateImageBehavior = False
        Me.lv_UsersGroups.View = System.Windows.Forms.View.Details
        '
        'tp_Software
        '
        Me.tp_Software.Controls.Add(Me.lv_Software)
        Me.tp_Software.Location = New System.Drawing.Point(4, 22)
        Me.tp_Software.Name = "tp_Software"
        Me.tp_Software.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_Software.Size = New System.Drawing.Size(776, 514)
        Me.tp_Software.TabIndex = 4
        Me.tp_Software.Text = "Software"
        Me.tp_Software.UseVisualStyleBackColor = True
        '
        'lv_Software
        '
        Me.lv_Software.ContextMenuStrip = Me.Software_ContextMenuStrip
        Me.lv_Software.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv_Software.FullRowSelect = True
        Me.lv_Software.Location = New System.Drawing.Point(3, 3)
        Me.lv_Software.Name = "lv_Software"
        Me.lv_Software.ShowItemToolTips = True
        Me.lv_Software.Size = New System.Drawing.Size(770, 508)
        Me.lv_Software.SmallImageList = Me.ImageList1
        Me.lv_Software.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lv_Software.TabIndex = 0
        Me.lv_Software.UseCompatibleStateImageBehavior = False
        Me.lv_Software.View = System.Windows.Forms.View.Details
        '
        'tp_Env
        '
        Me.tp_Env.Controls.Add(Me.lv_Env)
        Me.tp_Env.Location = New System.Drawing.Point(4, 22)
        Me.tp_Env.Name = "tp_Env"
        Me.tp_Env.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_Env.Size = New System.Drawing.Size(690, 514)
        Me.tp_Env.TabIndex = 6
        Me.tp_Env.Text = "Ambiente"
        Me.tp_Env.UseVisualStyleBackColor = True
        '
        'lv_Env
        '
        Me.lv_Env.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv_Env.FullRowSelect = True
        Me.lv_Env.Location = New System.Drawing.Point(3, 3)
        Me.lv_Env.Name = "lv_Env"
        Me.lv_Env.ShowItemToolTips = True
        Me.lv_Env.Size = New System.Drawing.Size(684, 508)
        Me.lv_Env.SmallImageList = Me.ImageList1
        Me.lv_Env.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lv_Env.TabIndex = 0
        Me.lv_Env.UseCompatibleStateImageBehavior = False
        Me.lv_Env.View = System.Windows.Forms.View.Details
        '
        'tp_Updates
        '
        Me.tp_Updates.Controls.Add(Me.lv_Updates)
        Me.tp_Updates.Location = New System.Drawing.Point(4, 22)
        Me.tp_Updates.Name = "tp_Updates"
        Me.tp_Updates.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_Updates.Size = New System.Drawing.Size(776, 514)
        Me.tp_Updates.TabIndex = 3
        Me.tp_Updates.Text = "Atualizações Windows"
        Me.tp_Updates.UseVisualStyleBackColor = True
        '
        'lv_Updates
        '
        Me.lv_Updates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv_Updates.FullRowSelect = True
        Me.lv_Updates.Location = New System.Drawing.Point(3, 3)
        Me.lv_Updates.Name = "lv_Updates"
        Me.lv_Updates.ShowItemToolTips = True
        Me.lv_Updates.Size = New System.Drawing.Size(770, 508)
        Me.lv_Updates.SmallImageList = Me.ImageList1
        Me.lv_Updates.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lv_Updates.TabIndex = 0
        Me.lv_Updates.UseCompatibleStateImageBehavior = False
        Me.lv_Updates.View = System.Windows.Forms.View.Details
        '
        'tp_Processes
        '
        Me.tp_Processes.Controls.Add(Me.lv_Processes)
        Me.tp_Processes.Location = New System.Drawing.Point(4, 22)
        Me.tp_Processes.Name = "tp_Processes"
        Me.tp_Processes.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_Processes.Size = New System.Drawing.Size(776, 514)
        Me.tp_Processes.TabIndex = 2
        Me.tp_Processes.Text = "Processos"
        Me.tp_Processes.UseVisualStyleBackColor = True
        '
        'lv_Processes
        '
        Me.lv_Processes.ContextMenuStrip = Me.Processes_ContextMenu
        Me.lv_Processes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv_Processes.FullRowSelect = True
        Me.lv_Processes.Location = New System.Drawing.Point(3, 3)
        Me.lv_Processes.Name = "lv_Processes"
        Me.lv_Processes.ShowItemToolTips = True
        Me.lv_Processes.Size = New System.Drawing.Size(770, 508)
        Me.lv_Processes.SmallImageList = Me.ImageList1
        Me.lv_Processes.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lv_Processes.TabIndex = 0
        Me.lv_Processes.UseCompatibleStateImageBehavior = False
        Me.lv_Processes.View = System.Windows.Forms.View.Details
        '
        'tp_Services
        '
        Me.tp_Services.Controls.Add(Me.lv_Services)
        Me.tp_Services.Location = New System.Drawing.Point(4, 22)
        Me.tp_Services.Name = "tp_Services"
        Me.tp_Services.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_Services.Size = New System.Drawing.Size(776, 514)
        Me.tp_Services.TabIndex = 1
        Me.tp_Services.Text = "Serviços"
        Me.tp_Services.UseVisualStyleBackColor = True
        '
        'lv_Services
        '
        Me.lv_Services.BackColor = System.Drawing.SystemColors.Window
        Me.lv_Services.ContextMenuStrip = Me.Services_ContextMenu
        Me.lv_Services.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv_Services.FullRowSelect = True
        Me.lv_Services.Location = New System.Drawing.Point(3, 3)
        Me.lv_Services.Name = "lv_Services"
        Me.lv_Services.ShowItemToolTips = True
        Me.lv_Services.Size = New System.Drawing.Size(770, 508)
        Me.lv_Services.SmallImageList = Me.ImageList1
        Me.lv_Services.TabIndex = 0
        Me.lv_Services.UseCompatibleStateImageBehavior = False
        Me.lv_Services.View = System.Windows.Forms.View.Details
        '
        'tp_Summary
        '
        Me.tp_Summary.BackColor = System.Drawing.Color.Transparent
        Me.tp_Summary.Controls.Add(Me.lv_Summary)
        Me.tp_Summary.Location = New System.Drawing.Point(4, 22)
        Me.tp_Summary.Name = "tp_Summary"
        Me.tp_Summary.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_Summary.Size = New System.Drawing.Size(776, 514)
        Me.tp_Summary.TabIndex = 0
        Me.tp_Summary.Text = "Resumo"
        Me.tp_Summary.UseVisualStyleBackColor = True
        '
        'lv_Summary
        '
        Me.lv_Summary.Activation = System.Windows.Forms.ItemActivation.TwoClick
        Me.lv_Summary.BackColor = System.Drawing.SystemColors.Window
        Me.lv_Summary.ContextMenuStrip = Me.cms_Management
        Me.lv_Summary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv_Summary.FullRowSelect = True
        Me.lv_Summary.Location = New System.Drawing.Point(3, 3)
        Me.lv_Summary.MultiSelect = False
        Me.lv_Summary.Name = "lv_Summary"
        Me.lv_Summary.Size = New System.Drawing.Size(770, 508)
        Me.lv_Summary.SmallImageList = Me.ImageList1
        Me.lv_Summary.TabIndex = 0
        Me.lv_Summary.UseCompatibleStateImageBehavior = False
        Me.lv_Summary.View = System.Windows.Forms.View.Details
        '
        'tabc_MachineInfo
        '
        Me.tabc_MachineInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabc_MachineInfo.Controls.Add(Me.tp_Summary)
        Me.tabc_MachineInfo.Controls.Add(Me.tp_Services)
        Me.tabc_MachineInfo.Controls.Add(Me.tp_Processes)
        Me.tabc_MachineInfo.Controls.Add(Me.tp_Updates)
        Me.tabc_MachineInfo.Controls.Add(Me.tp_Software)
        Me.tabc_MachineInfo.Controls.Add(Me.tp_Disks)
        Me.tabc_MachineInfo.Controls.Add(Me.tp_Env)
        Me.tabc_MachineInfo.Controls.Add(Me.tp_UsersGroups)
        Me.tabc_MachineInfo.Controls.Add(Me.tp_Codecs)
        Me.tabc_MachineInfo.Controls.Add(Me.tp_Startup)
        Me.tabc_MachineInfo.Controls.Add(Me.tp_GPO)
        Me.tabc_MachineInfo.Controls.Add(Me.tp_Patrimony)
        Me.tabc_MachineInfo.Enabled = False
        Me.tabc_MachineInfo.Location = New System.Drawing.Point(410, 0)
        Me.tabc_MachineInfo.Name = "tabc_MachineInfo"
        Me.tabc_MachineInfo.SelectedIndex = 0
        Me.tabc_MachineInfo.Size = New System.Drawing.Size(784, 540)
        Me.tabc_MachineInfo.TabIndex = 0
        '
        'tp_Patrimony
        '
        Me.tp_Patrimony.AutoScroll = True
        Me.tp_Patrimony.Controls.Add(Me.uuid_field)
        Me.tp_Patrimony.Controls.Add(Me.g_uuid)
        Me.tp_Patrimony.Controls.Add(Me.Button2)
        Me.tp_Patrimony.Controls.Add(Me.generate_uuid)
        Me.tp_Patrimony.Controls.Add(Me.Label6)
        Me.tp_Patrimony.Controls.Add(Me.apply_uuid)
        Me.tp_Patrimony.Controls.Add(Me.Label5)
        Me.tp_Patrimony.Controls.Add(Me.PictureBox3)
        Me.tp_Patrimony.Controls.Add(Me.apply_serialnumber)
        Me.tp_Patrimony.Controls.Add(Me.serialnumber_field)
        Me.tp_Patrimony.Controls.Add(Me.Label4)
        Me.tp_Patrimony.Controls.Add(Me.Label3)
        Me.tp_Patrimony.Controls.Add(Me.assettag_field)
        Me.tp_Patrimony.Controls.Add(Me.apply_assettag)
        Me.tp_Patrimony.Location = New System.Drawing.Point(4, 22)
        Me.tp_Patrimony.Name = "tp_Patrimony"
        Me.tp_Patrimony.Size = New System.Drawing.Size(776, 514)
        Me.tp_Patrimony.TabIndex = 6
        Me.tp_Patrimony.Text = "Patrimônios"
        Me.tp_Patrimony.UseVisualStyleBackColor = True
        '
        'uuid_field
        '
        Me.uuid_field.Location = New System.Drawing.Point(247, 173)
        Me.uuid_field.Name = "uuid_field"
        Me.uuid_field.Size = New System.Drawing.Size(260, 20)
        Me.uuid_field.TabIndex = 19
        '
        'g_uuid
        '
        Me.g_uuid.Location = New System.Drawing.Point(247, 251)
        Me.g_uuid.Name = "g_uuid"
        Me.g_uuid.Size = New System.Drawing.Size(260, 20)
        Me.g_uuid.TabIndex = 18
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(247, 211)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 17
        Me.Button2.Text = "Copiar UUID"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'generate_uuid
        '
        Me.generate_uuid.Location = New System.Drawing.Point(549, 248)
        Me.generate_uuid.Name = "generate_uuid"
        Me.generate_uuid.Size = New System.Drawing.Size(97, 25)
        Me.generate_uuid.TabIndex = 15
        Me.generate_uuid.Text = "Gerar"
        Me.generate_uuid.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 257)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(154, 16)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Gerar um novo UUID:"
        '
        'apply_uuid
        '
        Me.apply_uuid.Location = New System.Drawing.Point(549, 168)
        Me.apply_uuid.Name = "apply_uuid"
        Me.apply_uuid.Size = New System.Drawing.Size(97, 25)
        Me.apply_uuid.TabIndex = 12
        Me.apply_uuid.Text = "Aplicar"
        Me.apply_uuid.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 177)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(153, 16)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Insira um novo UUID:"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(3, 13)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(367, 33)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 9
        Me.PictureBox3.TabStop = False
        '
        'apply_serialnumber
        '
        Me.apply_serialnumber.Location = New System.Drawing.Point(549, 118)
        Me.apply_serialnumber.Name = "apply_serialnumber"
        Me.apply_serialnumber.Size = New System.Drawing.Size(97, 25)
        Me.apply_serialnumber.TabIndex = 8
        Me.apply_serialnumber.Text = "Aplicar"
        Me.apply_serialnumber.UseVisualStyleBackColor = True
        '
        'serialnumber_field
        '
        Me.serialnumber_field.Location = New System.Drawing.Point(247, 121)
        Me.serialnumber_field.Name = "serialnumber_field"
        Me.serialnumber_field.Size = New System.Drawing.Size(260, 20)
        Me.serialnumber_field.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 127)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(233, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Insira um novo Numero de Série:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(187, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Insira um novo Asset Tag:"
        '
        'assettag_field
        '
        Me.assettag_field.Location = New System.Drawing.Point(247, 75)
        Me.assettag_field.Name = "assettag_field"
        Me.assettag_field.Size = New System.Drawing.Size(260, 20)
        Me.assettag_field.TabIndex = 4
        '
        'apply_assettag
        '
        Me.apply_assettag.Location = New System.Drawing.Point(549, 72)
        Me.apply_assettag.Name = "apply_assettag"
        Me.apply_assettag.Size = New System.Drawing.Size(97, 25)
        Me.apply_assettag.TabIndex = 3
        Me.apply_assettag.Text = "Aplicar"
        Me.apply_assettag.UseVisualStyleBackColor = True
        '
        'tp_Startup
        '
        Me.tp_Startup.Controls.Add(Me.lv_Startup)
        Me.tp_Startup.Location = New System.Drawing.Point(4, 22)
        Me.tp_Startup.Name = "tp_Startup"
        Me.tp_Startup.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_Startup.Size = New System.Drawing.Size(690, 514)
        Me.tp_Startup.TabIndex = 9
        Me.tp_Startup.Text = "Inicialização"
        Me.tp_Startup.UseVisualStyleBackColor = True
        '
        'lv_Startup
        '
        Me.lv_Startup.ContextMenuStrip = Me.cms_Startup
        Me.lv_Startup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv_Startup.FullRowSelect = True
        Me.lv_Startup.Location = New System.Drawing.Point(3, 3)
        Me.lv_Startup.Name = "lv_Startup"
        Me.lv_Startup.ShowItemToolTips = True
        Me.lv_Startup.Size = New System.Drawing.Size(684, 508)
        Me.lv_Startup.SmallImageList = Me.ImageList1
        Me.lv_Startup.TabIndex = 0
        Me.lv_Startup.UseCompatibleStateImageBehavior = False
        Me.lv_Startup.View = System.Windows.Forms.View.Details
        '
        'cms_Startup
        '
        Me.cms_Startup.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteToolStripMenuItem1, Me.GoogleThisEntryToolStripMenuItem})
        Me.cms_Startup.Name = "cms_Startup"
        Me.cms_Startup.Size = New System.Drawing.Size(250, 48)
        '
        'DeleteToolStripMenuItem1
        '
        Me.DeleteToolStripMenuItem1.Image = CType(resources.GetObject("DeleteToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.DeleteToolStripMenuItem1.Name = "DeleteToolStripMenuItem1"
        Me.DeleteToolStripMenuItem1.Size = New System.Drawing.Size(249, 22)
        Me.DeleteToolStripMenuItem1.Text = "Apagar"
        '
        'GoogleThisEntryToolStripMenuItem
        '
        Me.GoogleThisEntryToolStripMenuItem.Image = CType(resources.GetObject("GoogleThisEntryToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GoogleThisEntryToolStripMenuItem.Name = "GoogleThisEntryToolStripMenuItem"
        Me.GoogleThisEntryToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.GoogleThisEntryToolStripMenuItem.Text = "Pesquisar esta entrada no Google"
        '
        'tp_GPO
        '
        Me.tp_GPO.Controls.Add(Me.lv_GPO)
        Me.tp_GPO.Location = New System.Drawing.Point(4, 22)
        Me.tp_GPO.Name = "tp_GPO"
        Me.tp_GPO.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_GPO.Size = New System.Drawing.Size(690, 514)
        Me.tp_GPO.TabIndex = 10
        Me.tp_GPO.Text = "Diretivas de Grupo"
        Me.tp_GPO.UseVisualStyleBackColor = True
        '
        'lv_GPO
        '
        Me.lv_GPO.Activation = System.Windows.Forms.ItemActivation.TwoClick
        Me.lv_GPO.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv_GPO.FullRowSelect = True
        Me.lv_GPO.Location = New System.Drawing.Point(3, 3)
        Me.lv_GPO.Name = "lv_GPO"
        Me.lv_GPO.ShowItemToolTips = True
        Me.lv_GPO.Size = New System.Drawing.Size(684, 508)
        Me.lv_GPO.SmallImageList = Me.ImageList1
        Me.lv_GPO.TabIndex = 0
        Me.lv_GPO.UseCompatibleStateImageBehavior = False
        Me.lv_GPO.View = System.Windows.Forms.View.Details
        '
        'tabc_MainTabControl
        '
        Me.tabc_MainTabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabc_MainTabControl.Controls.Add(Me.tabp_Menu)
        Me.tabc_MainTabControl.Controls.Add(Me.tabp_XML)
        Me.tabc_MainTabControl.Controls.Add(Me.tp_favourites)
        Me.tabc_MainTabControl.Location = New System.Drawing.Point(3, 36)
        Me.tabc_MainTabControl.Name = "tabc_MainTabControl"
        Me.tabc_MainTabControl.SelectedIndex = 0
        Me.tabc_MainTabControl.Size = New System.Drawing.Size(303, 504)
        Me.tabc_MainTabControl.TabIndex = 1
        '
        'tabp_Menu
        '
        Me.tabp_Menu.BackColor = System.Drawing.SystemColors.Control
        Me.tabp_Menu.Controls.Add(Me.tv_OUList)
        Me.tabp_Menu.Location = New System.Drawing.Point(4, 22)
        Me.tabp_Menu.Name = "tabp_Menu"
        Me.tabp_Menu.Padding = New System.Windows.Forms.Padding(3)
        Me.tabp_Menu.Size = New System.Drawing.Size(295, 478)
        Me.tabp_Menu.TabIndex = 0
        Me.tabp_Menu.Text = "Diretório Ativo"
        '
        'tv_OUList
        '
        Me.tv_OUList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tv_OUList.ImageIndex = 0
        Me.tv_OUList.ImageList = Me.ImageList1
        Me.tv_OUList.Location = New System.Drawing.Point(3, 3)
        Me.tv_OUList.Name = "tv_OUList"
        Me.tv_OUList.SelectedImageIndex = 0
        Me.tv_OUList.Size = New System.Drawing.Size(289, 472)
        Me.tv_OUList.TabIndex = 0
        '
        'tabp_XML
        '
        Me.tabp_XML.BackColor = System.Drawing.SystemColors.Control
        Me.tabp_XML.Controls.Add(Me.lv_XML)
        Me.tabp_XML.Location = New System.Drawing.Point(4, 22)
        Me.tabp_XML.Name = "tabp_XML"
        Me.tabp_XML.Padding = New System.Windows.Forms.Padding(3)
        Me.tabp_XML.Size = New System.Drawing.Size(381, 478)
        Me.tabp_XML.TabIndex = 1
        Me.tabp_XML.Text = "Histórico"
        '
        'lv_XML
        '
        Me.lv_XML.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv_XML.FullRowSelect = True
        Me.lv_XML.Location = New System.Drawing.Point(3, 3)
        Me.lv_XML.Name = "lv_XML"
        Me.lv_XML.ShowItemToolTips = True
        Me.lv_XML.Size = New System.Drawing.Size(375, 472)
        Me.lv_XML.SmallImageList = Me.ImageList1
        Me.lv_XML.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lv_XML.TabIndex = 0
        Me.lv_XML.UseCompatibleStateImageBehavior = False
        Me.lv_XML.View = System.Windows.Forms.View.Details
        '
        'tp_favourites
        '
        Me.tp_favourites.Controls.Add(Me.lv_Favourites)
        Me.tp_favourites.Location = New System.Drawing.Point(4, 22)
        Me.tp_favourites.Name = "tp_favourites"
        Me.tp_favourites.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_favourites.Size = New System.Drawing.Size(381, 478)
        Me.tp_favourites.TabIndex = 2
        Me.tp_favourites.Text = "Favoritos"
        Me.tp_favourites.UseVisualStyleBackColor = True
        '
        'lv_Favourites
        '
        Me.lv_Favourites.ContextMenuStrip = Me.cms_Favourites
        Me.lv_Favourites.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv_Favourites.FullRowSelect = True
        Me.lv_Favourites.Location = New System.Drawing.Point(3, 3)
        Me.lv_Favourites.Name = "lv_Favourites"
        Me.lv_Favourites.Size = New System.Drawing.Size(375, 472)
        Me.lv_Favourites.SmallImageList = Me.ImageList1
        Me.lv_Favourites.TabIndex = 0
        Me.lv_Favourites.UseCompatibleStateImageBehavior = False
        Me.lv_Favourites.View = System.Windows.Forms.View.Details
        '
        'cmb_Domainlist
        '
        Me.cmb_Domainlist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Domainlist.FormattingEnabled = True
        Me.cmb_Domainlist.Location = New System.Drawing.Point(0, 0)
        Me.cmb_Domainlist.Name = "cmb_Domainlist"
        Me.cmb_Domainlist.Size = New System.Drawing.Size(312, 21)
        Me.cmb_Domainlist.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.Controls.Add(Me.PictureBox2)
        Me.Panel3.Controls.Add(Me.tabc_MachineInfo)
        Me.Panel3.Controls.Add(Me.Panel2)
        Me.Panel3.Controls.Add(Me.tls_Main)
        Me.Panel3.Location = New System.Drawing.Point(0, 70)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1194, 540)
        Me.Panel3.TabIndex = 3
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(-1, 358)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(93, 41)
        Me.PictureBox2.TabIndex = 18
        Me.PictureBox2.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.cmb_Domainlist)
        Me.Panel2.Controls.Add(Me.tabc_MainTabControl)
        Me.Panel2.Location = New System.Drawing.Point(98, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(312, 540)
        Me.Panel2.TabIndex = 2
        '
        'tls_Main
        '
        Me.tls_Main.Dock = System.Windows.Forms.DockStyle.None
        Me.tls_Main.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tls_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_MMC, Me.btn_RemoteDesktop, Me.btn_RemoteAssist, Me.btn_RegEdit, Me.btn_VNC, Me.btn_GPEdit, Me.btn_CreateScheduledTask, Me.MachineControlDropDownButton, Me.btn_Requery, Me.btn_Help})
        Me.tls_Main.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.tls_Main.Location = New System.Drawing.Point(0, -6)
        Me.tls_Main.Name = "tls_Main"
        Me.tls_Main.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tls_Main.Size = New System.Drawing.Size(78, 366)
        Me.tls_Main.TabIndex = 17
        Me.tls_Main.Text = "FaixaFerramentas1"
        '
        'btn_MMC
        '
        Me.btn_MMC.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_MMC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_MMC.Image = CType(resources.GetObject("btn_MMC.Image"), System.Drawing.Image)
        Me.btn_MMC.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_MMC.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_MMC.Name = "btn_MMC"
        Me.btn_MMC.Size = New System.Drawing.Size(76, 68)
        Me.btn_MMC.Text = "ToolStripButton2"
        Me.btn_MMC.ToolTipText = "Carregar MMC"
        '
        'btn_RemoteDesktop
        '
        Me.btn_RemoteDesktop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_RemoteDesktop.Image = CType(resources.GetObject("btn_RemoteDesktop.Image"), System.Drawing.Image)
        Me.btn_RemoteDesktop.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_RemoteDesktop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_RemoteDesktop.Name = "btn_RemoteDesktop"
        Me.btn_RemoteDesktop.Size = New System.Drawing.Size(76, 68)
        Me.btn_RemoteDesktop.Text = "Desktop Remoto"
        Me.btn_RemoteDesktop.ToolTipText = "Carregar Desktop Remoto"
        '
        'btn_RemoteAssist
        '
        Me.btn_RemoteAssist.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_RemoteAssist.Enabled = False
        Me.btn_RemoteAssist.Image = CType(resources.GetObject("btn_RemoteAssist.Image"), System.Drawing.Image)
        Me.btn_RemoteAssist.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_RemoteAssist.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_RemoteAssist.Name = "btn_RemoteAssist"
        Me.btn_RemoteAssist.Size = New System.Drawing.Size(76, 68)
        Me.btn_RemoteAssist.Text = "BotaoFaixaFerramentas6"
        Me.btn_RemoteAssist.ToolTipText = "Carregar Assistência Remota"
        Me.btn_RemoteAssist.Visible = False
        '
        'btn_RegEdit
        '
        Me.btn_RegEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_RegEdit.Image = CType(resources.GetObject("btn_RegEdit.Image"), System.Drawing.Image)
        Me.btn_RegEdit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_RegEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_RegEdit.Name = "btn_RegEdit"
        Me.btn_RegEdit.Size = New System.Drawing.Size(76, 68)
        Me.btn_RegEdit.Text = "ToolStripButton4"
        Me.btn_RegEdit.ToolTipText = "Carregar Regedit"
        '
        'btn_VNC
        '
        Me.btn_VNC.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_VNC.Enabled = False
        Me.btn_VNC.Image = My.Resources.Resources.vnc_icon
        Me.btn_VNC.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_VNC.Name = "btn_VNC"
        Me.btn_VNC.Size = New System.Drawing.Size(76, 36)
        Me.btn_VNC.Text = "ToolStripButton7"
        Me.btn_VNC.ToolTipText = "Carregar VNC Viewer"
        Me.btn_VNC.Visible = False
        '
        'btn_GPEdit
        '
        Me.btn_GPEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_GPEdit.Enabled = False
        Me.btn_GPEdit.Image = CType(resources.GetObject("btn_GPEdit.Image"), System.Drawing.Image)
        Me.btn_GPEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_GPEdit.Name = "btn_GPEdit"
        Me.btn_GPEdit.Size = New System.Drawing.Size(76, 36)
        Me.btn_GPEdit.Text = "ToolStripButton1"
        Me.btn_GPEdit.ToolTipText = "Carregar GPEdit"
        Me.btn_GPEdit.Visible = False
        '
        'btn_CreateScheduledTask
        '
        Me.btn_CreateScheduledTask.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_CreateScheduledTask.Enabled = False
        Me.btn_CreateScheduledTask.Image = My.Resources.Resources.calendar_copy_48x48
        Me.btn_CreateScheduledTask.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_CreateScheduledTask.Name = "btn_CreateScheduledTask"
        Me.btn_CreateScheduledTask.Size = New System.Drawing.Size(76, 36)
        Me.btn_CreateScheduledTask.Text = "ToolStripButton1"
        Me.btn_CreateScheduledTask.ToolTipText = "Criar Tarefa Agendada"
        Me.btn_CreateScheduledTask.Visible = False
        '
        'MachineControlDropDownButton
        '
        Me.MachineControlDropDownButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MachineControlDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RestartToolStripMenuItem, Me.ShutdownToolStripMenuItem, Me.LogoffUserToolStripMenuItem})
        Me.MachineControlDropDownButton.Image = CType(resources.GetObject("MachineControlDropDownButton.Image"), System.Drawing.Image)
        Me.MachineControlDropDownButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.MachineControlDropDownButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MachineControlDropDownButton.Name = "MachineControlDropDownButton"
        Me.MachineControlDropDownButton.Size = New System.Drawing.Size(76, 68)
        Me.MachineControlDropDownButton.Text = "Opções de Desligamento"
        '
        'RestartToolStripMenuItem
        '
        Me.RestartToolStripMenuItem.Name = "RestartToolStripMenuItem"
        Me.RestartToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.RestartToolStripMenuItem.Text = "Reinicializar"
        '
        'ShutdownToolStripMenuItem
        '
        Me.ShutdownToolStripMenuItem.Name = "ShutdownToolStripMenuItem"
        Me.ShutdownToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ShutdownToolStripMenuItem.Text = "Desligar"
        '
        'LogoffUserToolStripMenuItem
        '
        Me.LogoffUserToolStripMenuItem.Name = "LogoffUserToolStripMenuItem"
        Me.LogoffUserToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.LogoffUserToolStripMenuItem.Text = "Desconectar Usuário"
        '
        'btn_Requery
        '
        Me.btn_Requery.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_Requery.Image = CType(resources.GetObject("btn_Requery.Image"), System.Drawing.Image)
        Me.btn_Requery.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_Requery.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Requery.Name = "btn_Requery"
        Me.btn_Requery.Size = New System.Drawing.Size(76, 68)
        Me.btn_Requery.Text = "Consultar máquina novamente"
        '
        'btn_Help
        '
        Me.btn_Help.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_Help.Enabled = False
        Me.btn_Help.Image = My.Resources.Resources.Aide_SZ_48x48
        Me.btn_Help.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Help.Name = "btn_Help"
        Me.btn_Help.Size = New System.Drawing.Size(76, 36)
        Me.btn_Help.Text = "ToolStripButton5"
        Me.btn_Help.ToolTipText = "Exibir Ajuda"
        Me.btn_Help.Visible = False
        '
        'NewMainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1194, 632)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "NewMainForm"
        Me.Text = "Prirator Control"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpb_ScanSingleMachine.ResumeLayout(False)
        Me.grpb_ScanSingleMachine.PerformLayout()
        Me.mnu_MainMenu.ResumeLayout(False)
        Me.mnu_MainMenu.PerformLayout()
        Me.cms_Reporting.ResumeLayout(False)
        Me.cms_Management.ResumeLayout(False)
        Me.cms_Favourites.ResumeLayout(False)
        Me.Services_ContextMenu.ResumeLayout(False)
        Me.Processes_ContextMenu.ResumeLayout(False)
        Me.Software_ContextMenuStrip.ResumeLayout(False)
        Me.ADPanel_ContextMenuStrip.ResumeLayout(False)
        CType(Me.ds_AllData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_Disks.ResumeLayout(False)
        Me.tp_Codecs.ResumeLayout(False)
        Me.tp_UsersGroups.ResumeLayout(False)
        Me.tp_Software.ResumeLayout(False)
        Me.tp_Env.ResumeLayout(False)
        Me.tp_Updates.ResumeLayout(False)
        Me.tp_Processes.ResumeLayout(False)
        Me.tp_Services.ResumeLayout(False)
        Me.tp_Summary.ResumeLayout(False)
        Me.tabc_MachineInfo.ResumeLayout(False)
        Me.tp_Patrimony.ResumeLayout(False)
        Me.tp_Patrimony.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_Startup.ResumeLayout(False)
        Me.cms_Startup.ResumeLayout(False)
        Me.tp_GPO.ResumeLayout(False)
        Me.tabc_MainTabControl.ResumeLayout(False)
        Me.tabp_Menu.ResumeLayout(False)
        Me.tabp_XML.ResumeLayout(False)
        Me.tp_favourites.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.tls_Main.ResumeLayout(False)
        Me.tls_Main.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
