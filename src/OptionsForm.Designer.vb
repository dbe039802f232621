<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionsForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptionsForm))
        Me.chk_UpdatesScan = New System.Windows.Forms.CheckBox
        Me.chk_ServicesScan = New System.Windows.Forms.CheckBox
        Me.chk_ProcessScan = New System.Windows.Forms.CheckBox
        Me.chk_SoftwareScan = New System.Windows.Forms.CheckBox
        Me.chk_EnvScan = New System.Windows.Forms.CheckBox
        Me.chk_UsersScan = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btn_SelectNone = New System.Windows.Forms.Button
        Me.btn_selectAll = New System.Windows.Forms.Button
        Me.chk_GPOs = New System.Windows.Forms.CheckBox
        Me.chk_Startup = New System.Windows.Forms.CheckBox
        Me.chk_DisksScan = New System.Windows.Forms.CheckBox
        Me.chk_CodecsScan = New System.Windows.Forms.CheckBox
        Me.btn_WMIQBLoc = New System.Windows.Forms.Button
        Me.txt_WMIQB = New System.Windows.Forms.TextBox
        Me.lbl_WMIQBLoc = New System.Windows.Forms.Label
        Me.btn_RemoteExecLoc = New System.Windows.Forms.Button
        Me.txt_RemoteExecLoc = New System.Windows.Forms.TextBox
        Me.lbl_RemoteexecLoc = New System.Windows.Forms.Label
        Me.btn_LogBrowse = New System.Windows.Forms.Button
        Me.btn_XMLFileBrowse = New System.Windows.Forms.Button
        Me.txt_LogFile = New System.Windows.Forms.TextBox
        Me.txt_XMLFolder = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.FB_FolderBrowser = New System.Windows.Forms.FolderBrowserDialog
        Me.btn_OptionsOK = New System.Windows.Forms.Button
        Me.btn_OptionsCancel = New System.Windows.Forms.Button
        Me.tbctrl_Options = New System.Windows.Forms.TabControl
        Me.tp_opt_WMI = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txt_MachineNamePrefix = New System.Windows.Forms.TextBox
        Me.chk_displaysplash = New System.Windows.Forms.CheckBox
        Me.chk_autoupdate = New System.Windows.Forms.CheckBox
        Me.gb_Credentials = New System.Windows.Forms.GroupBox
        Me.chk_localaccount = New System.Windows.Forms.CheckBox
        Me.btn_ClearWMICreds = New System.Windows.Forms.Button
        Me.tb_WMIPassConfirm = New System.Windows.Forms.TextBox
        Me.lbl_WMIpassConfirm = New System.Windows.Forms.Label
        Me.tb_WMI_Password = New System.Windows.Forms.TextBox
        Me.lbl_WMI_Password = New System.Windows.Forms.Label
        Me.lbl_WMI_ID = New System.Windows.Forms.Label
        Me.tb_WMI_ID = New System.Windows.Forms.TextBox
        Me.tp_opt_FileLocations = New System.Windows.Forms.TabPage
        Me.tp_Proxy = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txt_DHCPServer = New XManager.IPTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.tb_ProxyID = New System.Windows.Forms.TextBox
        Me.lbl_ProxyPass = New System.Windows.Forms.Label
        Me.tb_ProxyPassword = New System.Windows.Forms.TextBox
        Me.lbl_ProxyID = New System.Windows.Forms.Label
        Me.tb_ProxyPort = New System.Windows.Forms.TextBox
        Me.chk_UseProxy = New System.Windows.Forms.CheckBox
        Me.lbl_Proxy = New System.Windows.Forms.Label
        Me.lbl_ProxyPort = New System.Windows.Forms.Label
        Me.tb_proxyserver = New System.Windows.Forms.TextBox
        Me.tp_opt_VNC = New System.Windows.Forms.TabPage
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmb_VNCVersion = New System.Windows.Forms.ComboBox
        Me.txt_VNCPort = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.btn_VNCBrowse = New System.Windows.Forms.Button
        Me.txt_VncViewerLoc = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.tbctrl_Options.SuspendLayout()
        Me.tp_opt_WMI.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.gb_Credentials.SuspendLayout()
        Me.tp_opt_FileLocations.SuspendLayout()
        Me.tp_Proxy.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tp_opt_VNC.SuspendLayout()
        Me.SuspendLayout()
        '
        'chk_UpdatesScan
        '
        Me.chk_UpdatesScan.AutoSize = True
        Me.chk_UpdatesScan.Location = New System.Drawing.Point(10, 69)
        Me.chk_UpdatesScan.Name = "chk_UpdatesScan"
        Me.chk_UpdatesScan.Size = New System.Drawing.Size(148, 17)
        Me.chk_UpdatesScan.TabIndex = 2
        Me.chk_UpdatesScan.Text = "Atualizações do Windows"
        Me.chk_UpdatesScan.UseVisualStyleBackColor = True
        '
        'chk_ServicesScan
        '
        Me.chk_ServicesScan.AutoSize = True
        Me.chk_ServicesScan.Location = New System.Drawing.Point(10, 23)
        Me.chk_ServicesScan.Name = "chk_ServicesScan"
        Me.chk_ServicesScan.Size = New System.Drawing.Size(67, 17)
        Me.chk_ServicesScan.TabIndex = 0
        Me.chk_ServicesScan.Text = "Serviços"
        Me.chk_ServicesScan.UseVisualStyleBackColor = True
        '
        'chk_ProcessScan
        '
        Me.chk_ProcessScan.AutoSize = True
        Me.chk_ProcessScan.Location = New System.Drawing.Point(10, 46)
        Me.chk_ProcessScan.Name = "chk_ProcessScan"
        Me.chk_ProcessScan.Size = New System.Drawing.Size(75, 17)
        Me.chk_ProcessScan.TabIndex = 1
        Me.chk_ProcessScan.Text = "Processos"
        Me.chk_ProcessScan.UseVisualStyleBackColor = True
        '
        'chk_SoftwareScan
        '
        Me.chk_SoftwareScan.AutoSize = True
        Me.chk_SoftwareScan.Location = New System.Drawing.Point(10, 115)
        Me.chk_SoftwareScan.Name = "chk_SoftwareScan"
        Me.chk_SoftwareScan.Size = New System.Drawing.Size(68, 17)
        Me.chk_SoftwareScan.TabIndex = 4
        Me.chk_SoftwareScan.Text = "Software"
        Me.chk_SoftwareScan.UseVisualStyleBackColor = True
        '
        'chk_EnvScan
        '
        Me.chk_EnvScan.AutoSize = True
        Me.chk_EnvScan.Location = New System.Drawing.Point(10, 92)
        Me.chk_EnvScan.Name = "chk_EnvScan"
        Me.chk_EnvScan.Size = New System.Drawing.Size(70, 17)
        Me.chk_EnvScan.TabIndex = 3
        Me.chk_EnvScan.Text = "Ambiente"
        Me.chk_EnvScan.UseVisualStyleBackColor = True
        '
        'chk_UsersScan
        '
        Me.chk_UsersScan.AutoSize = True
        Me.chk_UsersScan.Location = New System.Drawing.Point(10, 138)
        Me.chk_UsersScan.Name = "chk_UsersScan"
        Me.chk_UsersScan.Size = New System.Drawing.Size(109, 17)
        Me.chk_UsersScan.TabIndex = 5
        Me.chk_UsersScan.Text = "Grupo de Filiação"
        Me.chk_UsersScan.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btn_SelectNone)
        Me.GroupBox1.Controls.Add(Me.btn_selectAll)
        Me.GroupBox1.Controls.Add(Me.chk_ProcessScan)
        Me.GroupBox1.Controls.Add(Me.chk_UpdatesScan)
        Me.GroupBox1.Controls.Add(Me.chk_UsersScan)
        Me.GroupBox1.Controls.Add(Me.chk_ServicesScan)
        Me.GroupBox1.Controls.Add(Me.chk_SoftwareScan)
        Me.GroupBox1.Controls.Add(Me.chk_GPOs)
        Me.GroupBox1.Controls.Add(Me.chk_Startup)
        Me.GroupBox1.Controls.Add(Me.chk_DisksScan)
        Me.GroupBox1.Controls.Add(Me.chk_CodecsScan)
        Me.GroupBox1.Controls.Add(Me.chk_EnvScan)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(6, 146)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(196, 311)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Opções de Procura WMI"
        Me.GroupBox1.Visible = False
        '
        'btn_SelectNone
        '
        Me.btn_SelectNone.Location = New System.Drawing.Point(101, 282)
        Me.btn_SelectNone.Name = "btn_SelectNone"
        Me.btn_SelectNone.Size = New System.Drawing.Size(75, 23)
        Me.btn_SelectNone.TabIndex = 9
        Me.btn_SelectNone.Text = "&Nenhum"
        Me.btn_SelectNone.UseVisualStyleBackColor = True
        '
        'btn_selectAll
        '
        Me.btn_selectAll.Location = New System.Drawing.Point(20, 282)
        Me.btn_selectAll.Name = "btn_selectAll"
        Me.btn_selectAll.Size = New System.Drawing.Size(75, 23)
        Me.btn_selectAll.TabIndex = 8
        Me.btn_selectAll.Text = "Tod&as"
        Me.btn_selectAll.UseVisualStyleBackColor = True
        '
        'chk_GPOs
        '
        Me.chk_GPOs.AutoSize = True
        Me.chk_GPOs.Location = New System.Drawing.Point(10, 230)
        Me.chk_GPOs.Name = "chk_GPOs"
        Me.chk_GPOs.Size = New System.Drawing.Size(109, 17)
        Me.chk_GPOs.TabIndex = 7
        Me.chk_GPOs.Text = "Diretiva de Grupo"
        Me.chk_GPOs.UseVisualStyleBackColor = True
        '
        'chk_Startup
        '
        Me.chk_Startup.AutoSize = True
        Me.chk_Startup.Location = New System.Drawing.Point(10, 207)
        Me.chk_Startup.Name = "chk_Startup"
        Me.chk_Startup.Size = New System.Drawing.Size(125, 17)
        Me.chk_Startup.TabIndex = 7
        Me.chk_Startup.Text = "Ítens de Inicialização"
        Me.chk_Startup.UseVisualStyleBackColor = True
        '
        'chk_DisksScan
        '
        Me.chk_DisksScan.AutoSize = True
        Me.chk_DisksScan.Location = New System.Drawing.Point(10, 184)
        Me.chk_DisksScan.Name = "chk_DisksScan"
        Me.chk_DisksScan.Size = New System.Drawing.Size(58, 17)
        Me.chk_DisksScan.TabIndex = 7
        Me.chk_DisksScan.Text = "Discos"
        Me.chk_DisksScan.UseVisualStyleBackColor = True
        '
        'chk_CodecsScan
        '
        Me.chk_CodecsScan.AutoSize = True
        Me.chk_CodecsScan.Location = New System.Drawing.Point(10, 161)
        Me.chk_CodecsScan.Name = "chk_CodecsScan"
        Me.chk_CodecsScan.Size = New System.Drawing.Size(62, 17)
        Me.chk_CodecsScan.TabIndex = 6
        Me.chk_CodecsScan.Text = "Codecs"
        Me.chk_CodecsScan.UseVisualStyleBackColor = True
        '
        'btn_WMIQBLoc
        '
        Me.btn_WMIQBLoc.Enabled = False
        Me.btn_WMIQBLoc.Image = CType(resources.GetObject("btn_WMIQBLoc.Image"), System.Drawing.Image)
        Me.btn_WMIQBLoc.Location = New System.Drawing.Point(427, 68)
        Me.btn_WMIQBLoc.Name = "btn_WMIQBLoc"
        Me.btn_WMIQBLoc.Size = New System.Drawing.Size(30, 23)
        Me.btn_WMIQBLoc.TabIndex = 8
        Me.btn_WMIQBLoc.UseVisualStyleBackColor = True
        Me.btn_WMIQBLoc.Visible = False
        '
        'txt_WMIQB
        '
        Me.txt_WMIQB.AcceptsTab = True
        Me.txt_WMIQB.Enabled = False
        Me.txt_WMIQB.Location = New System.Drawing.Point(111, 68)
        Me.txt_WMIQB.Name = "txt_WMIQB"
        Me.txt_WMIQB.Size = New System.Drawing.Size(304, 20)
        Me.txt_WMIQB.TabIndex = 7
        Me.txt_WMIQB.Visible = False
        '
        'lbl_WMIQBLoc
        '
        Me.lbl_WMIQBLoc.Enabled = False
        Me.lbl_WMIQBLoc.Location = New System.Drawing.Point(10, 68)
        Me.lbl_WMIQBLoc.Name = "lbl_WMIQBLoc"
        Me.lbl_WMIQBLoc.Size = New System.Drawing.Size(102, 26)
        Me.lbl_WMIQBLoc.TabIndex = 6
        Me.lbl_WMIQBLoc.Text = "Construtor Consulta WMI"
        Me.lbl_WMIQBLoc.Visible = False
        '
        'btn_RemoteExecLoc
        '
        Me.btn_RemoteExecLoc.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.btn_RemoteExecLoc.Image = CType(resources.GetObject("btn_RemoteExecLoc.Image"), System.Drawing.Image)
        Me.btn_RemoteExecLoc.Location = New System.Drawing.Point(427, 39)
        Me.btn_RemoteExecLoc.Name = "btn_RemoteExecLoc"
        Me.btn_RemoteExecLoc.Size = New System.Drawing.Size(30, 23)
        Me.btn_RemoteExecLoc.TabIndex = 5
        Me.btn_RemoteExecLoc.UseVisualStyleBackColor = True
        '
        'txt_RemoteExecLoc
        '
        Me.txt_RemoteExecLoc.AcceptsTab = True
        Me.txt_RemoteExecLoc.Location = New System.Drawing.Point(111, 40)
        Me.txt_RemoteExecLoc.Name = "txt_RemoteExecLoc"
        Me.txt_RemoteExecLoc.Size = New System.Drawing.Size(304, 20)
        Me.txt_RemoteExecLoc.TabIndex = 4
        '
        'lbl_RemoteexecLoc
        '
        Me.lbl_RemoteexecLoc.AutoSize = True
        Me.lbl_RemoteexecLoc.Location = New System.Drawing.Point(10, 44)
        Me.lbl_RemoteexecLoc.Name = "lbl_RemoteexecLoc"
        Me.lbl_RemoteexecLoc.Size = New System.Drawing.Size(63, 13)
        Me.lbl_RemoteexecLoc.TabIndex = 3
        Me.lbl_RemoteexecLoc.Text = "Local Rctrlx"
        '
        'btn_LogBrowse
        '
        Me.btn_LogBrowse.Image = CType(resources.GetObject("btn_LogBrowse.Image"), System.Drawing.Image)
        Me.btn_LogBrowse.Location = New System.Drawing.Point(427, 153)
        Me.btn_LogBrowse.Name = "btn_LogBrowse"
        Me.btn_LogBrowse.Size = New System.Drawing.Size(30, 23)
        Me.btn_LogBrowse.TabIndex = 3
        Me.btn_LogBrowse.UseVisualStyleBackColor = True
        Me.btn_LogBrowse.Visible = False
        '
        'btn_XMLFileBrowse
        '
        Me.btn_XMLFileBrowse.Image = CType(resources.GetObject("btn_XMLFileBrowse.Image"), System.Drawing.Image)
        Me.btn_XMLFileBrowse.Location = New System.Drawing.Point(427, 11)
        Me.btn_XMLFileBrowse.Name = "btn_XMLFileBrowse"
        Me.btn_XMLFileBrowse.Size = New System.Drawing.Size(30, 23)
        Me.btn_XMLFileBrowse.TabIndex = 1
        Me.btn_XMLFileBrowse.UseVisualStyleBackColor = True
        '
        'txt_LogFile
        '
        Me.txt_LogFile.AcceptsTab = True
        Me.txt_LogFile.Location = New System.Drawing.Point(111, 154)
        Me.txt_LogFile.Name = "txt_LogFile"
        Me.txt_LogFile.Size = New System.Drawing.Size(304, 20)
        Me.txt_LogFile.TabIndex = 2
        Me.txt_LogFile.Visible = False
        '
        'txt_XMLFolder
        '
        Me.txt_XMLFolder.Location = New System.Drawing.Point(111, 12)
        Me.txt_XMLFolder.Name = "txt_XMLFolder"
        Me.txt_XMLFolder.Size = New System.Drawing.Size(304, 20)
        Me.txt_XMLFolder.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 158)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Pasta Registro"
        Me.Label5.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Pasta Arquivo XML"
        '
        'FB_FolderBrowser
        '
        Me.FB_FolderBrowser.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'btn_OptionsOK
        '
        Me.btn_OptionsOK.Location = New System.Drawing.Point(420, 385)
        Me.btn_OptionsOK.Name = "btn_OptionsOK"
        Me.btn_OptionsOK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OptionsOK.TabIndex = 0
        Me.btn_OptionsOK.Text = "&OK"
        Me.btn_OptionsOK.UseVisualStyleBackColor = True
        '
        'btn_OptionsCancel
        '
        Me.btn_OptionsCancel.Location = New System.Drawing.Point(512, 385)
        Me.btn_OptionsCancel.Name = "btn_OptionsCancel"
        Me.btn_OptionsCancel.Size = New System.Drawing.Size(75, 23)
        Me.btn_OptionsCancel.TabIndex = 1
        Me.btn_OptionsCancel.Text = "&Cancelar"
        Me.btn_OptionsCancel.UseVisualStyleBackColor = True
        '
        'tbctrl_Options
        '
        Me.tbctrl_Options.Controls.Add(Me.tp_opt_WMI)
        Me.tbctrl_Options.Controls.Add(Me.tp_opt_FileLocations)
        Me.tbctrl_Options.Controls.Add(Me.tp_opt_VNC)
        Me.tbctrl_Options.Controls.Add(Me.tp_Proxy)
        Me.tbctrl_Options.Location = New System.Drawing.Point(12, 12)
        Me.tbctrl_Options.Name = "tbctrl_Options"
        Me.tbctrl_Options.SelectedIndex = 0
        Me.tbctrl_Options.Size = New System.Drawing.Size(575, 358)
        Me.tbctrl_Options.TabIndex = 0
        '
        'tp_opt_WMI
        '
        Me.tp_opt_WMI.Controls.Add(Me.GroupBox3)
        Me.tp_opt_WMI.Controls.Add(Me.gb_Credentials)
        Me.tp_opt_WMI.Controls.Add(Me.GroupBox1)
        Me.tp_opt_WMI.Location = New System.Drawing.Point(4, 22)
        Me.tp_opt_WMI.Name = "tp_opt_WMI"
        Me.tp_opt_WMI.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_opt_WMI.Size = New System.Drawing.Size(567, 332)
        Me.tp_opt_WMI.TabIndex = 3
        Me.tp_opt_WMI.Text = "Aplicação"
        Me.tp_opt_WMI.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.txt_MachineNamePrefix)
        Me.GroupBox3.Controls.Add(Me.chk_displaysplash)
        Me.GroupBox3.Controls.Add(Me.chk_autoupdate)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(302, 100)
        Me.GroupBox3.TabIndex = 17
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "General"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(114, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Prefixo Nome Máquina"
        '
        'txt_MachineNamePrefix
        '
        Me.txt_MachineNamePrefix.Location = New System.Drawing.Point(123, 66)
        Me.txt_MachineNamePrefix.Name = "txt_MachineNamePrefix"
        Me.txt_MachineNamePrefix.Size = New System.Drawing.Size(173, 20)
        Me.txt_MachineNamePrefix.TabIndex = 17
        '
        'chk_displaysplash
        '
        Me.chk_displaysplash.AutoSize = True
        Me.chk_displaysplash.Enabled = False
        Me.chk_displaysplash.Location = New System.Drawing.Point(6, 40)
        Me.chk_displaysplash.Name = "chk_displaysplash"
        Me.chk_displaysplash.Size = New System.Drawing.Size(155, 17)
        Me.chk_displaysplash.TabIndex = 16
        Me.chk_displaysplash.Text = "Exibir tela dividida ao iniciar"
        Me.chk_displaysplash.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chk_displaysplash.UseVisualStyleBackColor = True
        Me.chk_displaysplash.Visible = False
        '
        'chk_autoupdate
        '
        Me.chk_autoupdate.AutoSize = True
        Me.chk_autoupdate.Location = New System.Drawing.Point(6, 19)
        Me.chk_autoupdate.Name = "chk_autoupdate"
        Me.chk_autoupdate.Size = New System.Drawing.Size(167, 17)
        Me.chk_autoupdate.TabIndex = 16
        Me.chk_autoupdate.Text = "Checar atualizações ao iniciar"
        Me.chk_autoupdate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chk_autoupdate.UseVisualStyleBackColor = True
        '
        'gb_Credentials
        '
        Me.gb_Credentials.Controls.Add(Me.chk_localaccount)
        Me.gb_Credentials.Controls.Add(Me.btn_ClearWMICreds)
        Me.gb_Credentials.Controls.Add(Me.tb_WMIPassConfirm)
        Me.gb_Credentials.Controls.Add(Me.lbl_WMIpassConfirm)
        Me.gb_Credentials.Controls.Add(Me.tb_WMI_Password)
        Me.gb_Credentials.Controls.Add(Me.lbl_WMI_Password)
        Me.gb_Credentials.Controls.Add(Me.lbl_WMI_ID)
        Me.gb_Credentials.Controls.Add(Me.tb_WMI_ID)
        Me.gb_Credentials.Enabled = False
        Me.gb_Credentials.Location = New System.Drawing.Point(316, 146)
        Me.gb_Credentials.Name = "gb_Credentials"
        Me.gb_Credentials.Size = New System.Drawing.Size(302, 155)
        Me.gb_Credentials.TabIndex = 15
        Me.gb_Credentials.TabStop = False
        Me.gb_Credentials.Text = "Alternate WMI Credentials"
        Me.gb_Credentials.Visible = False
        '
        'chk_localaccount
        '
        Me.chk_localaccount.AutoSize = True
        Me.chk_localaccount.Location = New System.Drawing.Point(9, 132)
        Me.chk_localaccount.Name = "chk_localaccount"
        Me.chk_localaccount.Size = New System.Drawing.Size(79, 17)
        Me.chk_localaccount.TabIndex = 4
        Me.chk_localaccount.Text = "Conta local"
        Me.chk_localaccount.UseVisualStyleBackColor = True
        '
        'btn_ClearWMICreds
        '
        Me.btn_ClearWMICreds.Location = New System.Drawing.Point(221, 126)
        Me.btn_ClearWMICreds.Name = "btn_ClearWMICreds"
        Me.btn_ClearWMICreds.Size = New System.Drawing.Size(75, 23)
        Me.btn_ClearWMICreds.TabIndex = 3
        Me.btn_ClearWMICreds.Text = "Reset"
        Me.btn_ClearWMICreds.UseVisualStyleBackColor = True
        '
        'tb_WMIPassConfirm
        '
        Me.tb_WMIPassConfirm.Location = New System.Drawing.Point(99, 81)
        Me.tb_WMIPassConfirm.Name = "tb_WMIPassConfirm"
        Me.tb_WMIPassConfirm.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tb_WMIPassConfirm.Size = New System.Drawing.Size(197, 20)
        Me.tb_WMIPassConfirm.TabIndex = 2
        '
        'lbl_WMIpassConfirm
        '
        Me.lbl_WMIpassConfirm.AutoSize = True
        Me.lbl_WMIpassConfirm.Location = New System.Drawing.Point(6, 85)
        Me.lbl_WMIpassConfirm.Name = "lbl_WMIpassConfirm"
        Me.lbl_WMIpassConfirm.Size = New System.Drawing.Size(85, 13)
        Me.lbl_WMIpassConfirm.TabIndex = 1
        Me.lbl_WMIpassConfirm.Text = "Confirmar Senha"
        '
        'tb_WMI_Password
        '
        Me.tb_WMI_Password.Location = New System.Drawing.Point(99, 54)
        Me.tb_WMI_Password.Name = "tb_WMI_Password"
        Me.tb_WMI_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tb_WMI_Password.Size = New System.Drawing.Size(197, 20)
        Me.tb_WMI_Password.TabIndex = 1
        '
        'lbl_WMI_Password
        '
        Me.lbl_WMI_Password.AutoSize = True
        Me.lbl_WMI_Password.Location = New System.Drawing.Point(6, 57)
        Me.lbl_WMI_Password.Name = "lbl_WMI_Password"
        Me.lbl_WMI_Password.Size = New System.Drawing.Size(38, 13)
        Me.lbl_WMI_Password.TabIndex = 1
        Me.lbl_WMI_Password.Text = "Senha"
        '
        'lbl_WMI_ID
        '
        Me.lbl_WMI_ID.AutoSize = True
        Me.lbl_WMI_ID.Location = New System.Drawing.Point(6, 30)
        Me.lbl_WMI_ID.Name = "lbl_WMI_ID"
        Me.lbl_WMI_ID.Size = New System.Drawing.Size(57, 13)
        Me.lbl_WMI_ID.TabIndex = 1
        Me.lbl_WMI_ID.Text = "ID Usuário"
        '
        'tb_WMI_ID
        '
        Me.tb_WMI_ID.Location = New System.Drawing.Point(99, 27)
        Me.tb_WMI_ID.Name = "tb_WMI_ID"
        Me.tb_WMI_ID.Size = New System.Drawing.Size(197, 20)
        Me.tb_WMI_ID.TabIndex = 0
        '
        'tp_opt_FileLocations
        '
        Me.tp_opt_FileLocations.Controls.Add(Me.btn_WMIQBLoc)
        Me.tp_opt_FileLocations.Controls.Add(Me.Label4)
        Me.tp_opt_FileLocations.Controls.Add(Me.txt_WMIQB)
        Me.tp_opt_FileLocations.Controls.Add(Me.Label5)
        Me.tp_opt_FileLocations.Controls.Add(Me.btn_LogBrowse)
        Me.tp_opt_FileLocations.Controls.Add(Me.lbl_WMIQBLoc)
        Me.tp_opt_FileLocations.Controls.Add(Me.lbl_RemoteexecLoc)
        Me.tp_opt_FileLocations.Controls.Add(Me.txt_XMLFolder)
        Me.tp_opt_FileLocations.Controls.Add(Me.btn_XMLFileBrowse)
        Me.tp_opt_FileLocations.Controls.Add(Me.btn_RemoteExecLoc)
        Me.tp_opt_FileLocations.Controls.Add(Me.txt_RemoteExecLoc)
        Me.tp_opt_FileLocations.Controls.Add(Me.txt_LogFile)
        Me.tp_opt_FileLocations.Location = New System.Drawing.Point(4, 22)
        Me.tp_opt_FileLocations.Name = "tp_opt_FileLocations"
        Me.tp_opt_FileLocations.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_opt_FileLocations.Size = New System.Drawing.Size(567, 332)
        Me.tp_opt_FileLocations.TabIndex = 1
        Me.tp_opt_FileLocations.Text = "Local Arquivo"
        Me.tp_opt_FileLocations.UseVisualStyleBackColor = True
        '
        'tp_Proxy
        '
        Me.tp_Proxy.Controls.Add(Me.GroupBox4)
        Me.tp_Proxy.Controls.Add(Me.GroupBox2)
        Me.tp_Proxy.Location = New System.Drawing.Point(4, 22)
        Me.tp_Proxy.Name = "tp_Proxy"
        Me.tp_Proxy.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_Proxy.Size = New System.Drawing.Size(567, 332)
        Me.tp_Proxy.TabIndex = 4
        Me.tp_Proxy.Text = "Rede"
        Me.tp_Proxy.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txt_DHCPServer)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Location = New System.Drawing.Point(10, 187)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(403, 61)
        Me.GroupBox4.TabIndex = 7
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Servidor DHCP"
        '
        'txt_DHCPServer
        '
        Me.txt_DHCPServer.Location = New System.Drawing.Point(104, 20)
        Me.txt_DHCPServer.Name = "txt_DHCPServer"
        Me.txt_DHCPServer.Size = New System.Drawing.Size(136, 20)
        Me.txt_DHCPServer.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Servidor DHCP"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.tb_ProxyID)
        Me.GroupBox2.Controls.Add(Me.lbl_ProxyPass)
        Me.GroupBox2.Controls.Add(Me.tb_ProxyPassword)
        Me.GroupBox2.Controls.Add(Me.lbl_ProxyID)
        Me.GroupBox2.Controls.Add(Me.tb_ProxyPort)
        Me.GroupBox2.Controls.Add(Me.chk_UseProxy)
        Me.GroupBox2.Controls.Add(Me.lbl_Proxy)
        Me.GroupBox2.Controls.Add(Me.lbl_ProxyPort)
        Me.GroupBox2.Controls.Add(Me.tb_proxyserver)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(403, 173)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Configuração Proxy"
        '
        'tb_ProxyID
        '
        Me.tb_ProxyID.Enabled = False
        Me.tb_ProxyID.Location = New System.Drawing.Point(104, 90)
        Me.tb_ProxyID.Name = "tb_ProxyID"
        Me.tb_ProxyID.Size = New System.Drawing.Size(149, 20)
        Me.tb_ProxyID.TabIndex = 3
        '
        'lbl_ProxyPass
        '
        Me.lbl_ProxyPass.AutoSize = True
        Me.lbl_ProxyPass.Location = New System.Drawing.Point(15, 120)
        Me.lbl_ProxyPass.Name = "lbl_ProxyPass"
        Me.lbl_ProxyPass.Size = New System.Drawing.Size(67, 13)
        Me.lbl_ProxyPass.TabIndex = 5
        Me.lbl_ProxyPass.Text = "Senha Proxy"
        '
        'tb_ProxyPassword
        '
        Me.tb_ProxyPassword.Enabled = False
        Me.tb_ProxyPassword.Location = New System.Drawing.Point(104, 116)
        Me.tb_ProxyPassword.Name = "tb_ProxyPassword"
        Me.tb_ProxyPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tb_ProxyPassword.Size = New System.Drawing.Size(149, 20)
        Me.tb_ProxyPassword.TabIndex = 4
        '
        'lbl_ProxyID
        '
        Me.lbl_ProxyID.AutoSize = True
        Me.lbl_ProxyID.Location = New System.Drawing.Point(15, 94)
        Me.lbl_ProxyID.Name = "lbl_ProxyID"
        Me.lbl_ProxyID.Size = New System.Drawing.Size(46, 13)
        Me.lbl_ProxyID.TabIndex = 4
        Me.lbl_ProxyID.Text = "ID Porta"
        '
        'tb_ProxyPort
        '
        Me.tb_ProxyPort.Enabled = False
        Me.tb_ProxyPort.Location = New System.Drawing.Point(104, 64)
        Me.tb_ProxyPort.Name = "tb_ProxyPort"
        Me.tb_ProxyPort.Size = New System.Drawing.Size(46, 20)
        Me.tb_ProxyPort.TabIndex = 2
        '
        'chk_UseProxy
        '
        Me.chk_UseProxy.AutoSize = True
        Me.chk_UseProxy.Location = New System.Drawing.Point(15, 19)
        Me.chk_UseProxy.Name = "chk_UseProxy"
        Me.chk_UseProxy.Size = New System.Drawing.Size(77, 17)
        Me.chk_UseProxy.TabIndex = 0
        Me.chk_UseProxy.Text = "Usar Proxy"
        Me.chk_UseProxy.UseVisualStyleBackColor = True
        '
        'lbl_Proxy
        '
        Me.lbl_Proxy.AutoSize = True
        Me.lbl_Proxy.Location = New System.Drawing.Point(15, 43)
        Me.lbl_Proxy.Name = "lbl_Proxy"
        Me.lbl_Proxy.Size = New System.Drawing.Size(75, 13)
        Me.lbl_Proxy.TabIndex = 2
        Me.lbl_Proxy.Text = "Servidor Proxy"
        '
        'lbl_ProxyPort
        '
        Me.lbl_ProxyPort.AutoSize = True
        Me.lbl_ProxyPort.Location = New System.Drawing.Point(15, 68)
        Me.lbl_ProxyPort.Name = "lbl_ProxyPort"
        Me.lbl_ProxyPort.Size = New System.Drawing.Size(32, 13)
        Me.lbl_ProxyPort.TabIndex = 3
        Me.lbl_ProxyPort.Text = "Porta"
        '
        'tb_proxyserver
        '
        Me.tb_proxyserver.Enabled = False
        Me.tb_proxyserver.Location = New System.Drawing.Point(104, 39)
        Me.tb_proxyserver.Name = "tb_proxyserver"
        Me.tb_proxyserver.Size = New System.Drawing.Size(258, 20)
        Me.tb_proxyserver.TabIndex = 1
        '
        'tp_opt_VNC
        '
        Me.tp_opt_VNC.Controls.Add(Me.Label2)
        Me.tp_opt_VNC.Controls.Add(Me.cmb_VNCVersion)
        Me.tp_opt_VNC.Controls.Add(Me.txt_VNCPort)
        Me.tp_opt_VNC.Controls.Add(Me.Label9)
        Me.tp_opt_VNC.Controls.Add(Me.btn_VNCBrowse)
        Me.tp_opt_VNC.Controls.Add(Me.txt_VncViewerLoc)
        Me.tp_opt_VNC.Controls.Add(Me.Label10)
        Me.tp_opt_VNC.Location = New System.Drawing.Point(4, 22)
        Me.tp_opt_VNC.Name = "tp_opt_VNC"
        Me.tp_opt_VNC.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_opt_VNC.Size = New System.Drawing.Size(567, 332)
        Me.tp_opt_VNC.TabIndex = 2
        Me.tp_opt_VNC.Text = "VNC"
        Me.tp_opt_VNC.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Versão VNC"
        '
        'cmb_VNCVersion
        '
        Me.cmb_VNCVersion.FormattingEnabled = True
        Me.cmb_VNCVersion.Items.AddRange(New Object() {"RealVNC", "TightVNC", "UltraVNC"})
        Me.cmb_VNCVersion.Location = New System.Drawing.Point(136, 17)
        Me.cmb_VNCVersion.Name = "cmb_VNCVersion"
        Me.cmb_VNCVersion.Size = New System.Drawing.Size(121, 21)
        Me.cmb_VNCVersion.Sorted = True
        Me.cmb_VNCVersion.TabIndex = 3
        '
        'txt_VNCPort
        '
        Me.txt_VNCPort.Location = New System.Drawing.Point(136, 81)
        Me.txt_VNCPort.Name = "txt_VNCPort"
        Me.txt_VNCPort.Size = New System.Drawing.Size(71, 20)
        Me.txt_VNCPort.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(11, 51)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(113, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Local VNCViewer.exe "
        '
        'btn_VNCBrowse
        '
        Me.btn_VNCBrowse.Image = CType(resources.GetObject("btn_VNCBrowse.Image"), System.Drawing.Image)
        Me.btn_VNCBrowse.Location = New System.Drawing.Point(395, 46)
        Me.btn_VNCBrowse.Name = "btn_VNCBrowse"
        Me.btn_VNCBrowse.Size = New System.Drawing.Size(30, 23)
        Me.btn_VNCBrowse.TabIndex = 1
        Me.btn_VNCBrowse.UseVisualStyleBackColor = True
        '
        'txt_VncViewerLoc
        '
        Me.txt_VncViewerLoc.Location = New System.Drawing.Point(136, 48)
        Me.txt_VncViewerLoc.Name = "txt_VncViewerLoc"
        Me.txt_VncViewerLoc.Size = New System.Drawing.Size(253, 20)
        Me.txt_VncViewerLoc.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(11, 84)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(89, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Porta VNCViewer"
        '
        'OptionsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(605, 411)
        Me.Controls.Add(Me.tbctrl_Options)
        Me.Controls.Add(Me.btn_OptionsCancel)
        Me.Controls.Add(Me.btn_OptionsOK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "OptionsForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Opções"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tbctrl_Options.ResumeLayout(False)
        Me.tp_opt_WMI.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.gb_Credentials.ResumeLayout(False)
        Me.gb_Credentials.PerformLayout()
        Me.tp_opt_FileLocations.ResumeLayout(False)
        Me.tp_opt_FileLocations.PerformLayout()
        Me.tp_Proxy.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tp_opt_VNC.ResumeLayout(False)
        Me.tp_opt_VNC.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chk_UpdatesScan As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ServicesScan As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ProcessScan As System.Windows.Forms.CheckBox
    Friend WithEvents chk_SoftwareScan As System.Windows.Forms.CheckBox
    Friend WithEvents chk_EnvScan As System.Windows.Forms.CheckBox
    Friend WithEvents chk_UsersScan As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents FB_FolderBrowser As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btn_LogBrowse As System.Windows.Forms.Button
    Friend WithEvents btn_XMLFileBrowse As System.Windows.Forms.Button
    Friend WithEvents txt_LogFile As System.Windows.Forms.TextBox
    Friend WithEvents txt_XMLFolder As System.Windows.Forms.TextBox
    Friend WithEvents btn_OptionsOK As System.Windows.Forms.Button
    Friend WithEvents btn_OptionsCancel As System.Windows.Forms.Button
    Friend WithEvents txt_RemoteExecLoc As System.Windows.Forms.TextBox
    Friend WithEvents lbl_RemoteexecLoc As System.Windows.Forms.Label
    Friend WithEvents btn_RemoteExecLoc As System.Windows.Forms.Button
    Friend WithEvents tbctrl_Options As System.Windows.Forms.TabControl
    Friend WithEvents tp_opt_FileLocations As System.Windows.Forms.TabPage
    Friend WithEvents tp_opt_VNC As System.Windows.Forms.TabPage
    Friend WithEvents txt_VNCPort As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btn_VNCBrowse As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txt_VncViewerLoc As System.Windows.Forms.TextBox
    Friend WithEvents btn_WMIQBLoc As System.Windows.Forms.Button
    Friend WithEvents txt_WMIQB As System.Windows.Forms.TextBox
    Friend WithEvents lbl_WMIQBLoc As System.Windows.Forms.Label
    Friend WithEvents tp_opt_WMI As System.Windows.Forms.TabPage
    Friend WithEvents chk_DisksScan As System.Windows.Forms.CheckBox
    Friend WithEvents chk_CodecsScan As System.Windows.Forms.CheckBox
    Friend WithEvents btn_SelectNone As System.Windows.Forms.Button
    Friend WithEvents btn_selectAll As System.Windows.Forms.Button
    Friend WithEvents gb_Credentials As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_WMI_Password As System.Windows.Forms.Label
    Friend WithEvents lbl_WMI_ID As System.Windows.Forms.Label
    Friend WithEvents tb_WMI_ID As System.Windows.Forms.TextBox
    Friend WithEvents tb_WMI_Password As System.Windows.Forms.TextBox
    Friend WithEvents tb_WMIPassConfirm As System.Windows.Forms.TextBox
    Friend WithEvents lbl_WMIpassConfirm As System.Windows.Forms.Label
    Friend WithEvents btn_ClearWMICreds As System.Windows.Forms.Button
    Friend WithEvents tp_Proxy As System.Windows.Forms.TabPage
    Friend WithEvents chk_UseProxy As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_ProxyPass As System.Windows.Forms.Label
    Friend WithEvents lbl_ProxyID As System.Windows.Forms.Label
    Friend WithEvents lbl_ProxyPort As System.Windows.Forms.Label
    Friend WithEvents lbl_Proxy As System.Windows.Forms.Label
    Friend WithEvents tb_ProxyPassword As System.Windows.Forms.TextBox
    Friend WithEvents tb_ProxyID As System.Windows.Forms.TextBox
    Friend WithEvents tb_ProxyPort As System.Windows.Forms.TextBox
    Friend WithEvents chk_localaccount As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_autoupdate As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_displaysplash As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Startup As System.Windows.Forms.CheckBox
    Friend WithEvents chk_GPOs As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_DHCPServer As IPTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tb_proxyserver As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmb_VNCVersion As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_MachineNamePrefix As System.Windows.Forms.TextBox

End Class
