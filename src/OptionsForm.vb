''' <summary>
''' Lets the user view and edit the application's saved settings. On Load it copies values from
''' My.MySettings.Default into the text boxes and check boxes. The OK handler checks the passwords,
''' fills in default paths, writes the values back, logs them through Non_Form_Routines.WriteLog and
''' saves. Both handlers use the same shared settings instance, so anything set on it before Save is
''' already in memory even if Save is never reached, including ScanAll from the select buttons.
''' Keystroke handlers filter the port and machine name prefix boxes, and check-box handlers enable
''' or disable the proxy and local account fields.
''' </summary>
Public Class OptionsForm

    ''' <summary>
    ''' Fills the controls from the saved settings each time the form opens. The proxy and WMI
    ''' credential boxes are filled only when their flags are set; otherwise they are left as they
    ''' are, even if OK stored values for them earlier.
    ''' </summary>
    Private Sub OptionsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.XManager
        Dim s As My.MySettings = My.MySettings.Default
        txt_XMLFolder.Text = s.XMLFileFolder
        txt_RemoteExecLoc.Text = s.RemoteExecuteLocation
        cmb_VNCVersion.Text = s.VNCVersion
        txt_VncViewerLoc.Text = s.VNCEXELocation
        ' VNCPort is an integer setting shown as text; OK parses it back with TryParse.
        txt_VNCPort.Text = s.VNCPort.ToString
        txt_WMIQB.Text = s.WMIQBLoc
        txt_DHCPServer.Text = s.DHCPServer
        txt_MachineNamePrefix.Text = s.MachineNamePrefix
        chk_CodecsScan.Checked = s.ScanCodecs
        chk_EnvScan.Checked = s.ScanEnv
        chk_DisksScan.Checked = s.ScanDisks
        chk_ProcessScan.Checked = s.ScanProcesses
        chk_ServicesScan.Checked = s.ScanServices
        chk_SoftwareScan.Checked = s.ScanSoftware
        chk_UpdatesScan.Checked = s.ScanUpdates
        chk_UsersScan.Checked = s.ScanUsers
        chk_Startup.Checked = s.ScanStartup
        chk_GPOs.Checked = s.ScanGPOs
        chk_autoupdate.Checked = s.AutoUpdateCheck
        chk_displaysplash.Checked = s.DisplaySplash
        ' chk_UseProxy is checked only after the proxy boxes hold their values. If that changes
        ' its state, CheckedChanged runs and enables the boxes.
        If s.UseProxy Then
            tb_proxyserver.Text = s.Proxy
            tb_ProxyPort.Text = s.ProxyPort.ToString
            tb_ProxyID.Text = s.ProxyID
            ' Stored passwords pass through UnprotectPassword for display, and OK stores them
            ' through ProtectPassword. The two must undo each other, or a load followed by OK
            ' would change the saved password.
            tb_ProxyPassword.Text = UnprotectPassword(s.ProxyPassword)
            chk_UseProxy.Checked = True
        End If
        If s.WMIUsingAlternateCredentials Then
            tb_WMI_ID.Text = s.WMIUserID
            tb_WMI_Password.Text = UnprotectPassword(s.WMIPassword)
            ' The confirm box gets the same text, so reopening the form and pressing OK passes the
            ' match check.
            tb_WMIPassConfirm.Text = tb_WMI_Password.Text
            If s.WMILocalAccount Then
                chk_localaccount.Checked = True
            Else
                chk_localaccount.Checked = False
            End If
        End If
        ' Only the local reference is dropped; the shared Default instance is unaffected.
        s = Nothing
    End Sub

    Private Sub btn_XMLFileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_XMLFileBrowse.Click
        ' The chosen path only goes into the text box; nothing is stored until OK.
        If FB_FolderBrowser.ShowDialog() = DialogResult.OK Then
            txt_XMLFolder.Text = FB_FolderBrowser.SelectedPath
        End If
    End Sub

    Private Sub btn_OptionsCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OptionsCancel.Click
        ' Closing leaves the settings file untouched. ScanAll, however, may already have been
        ' changed on the shared in-memory instance by a select button.
        Me.Close()
    End Sub

    Private Sub btn_OptionsOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OptionsOK.Click
        ' Two empty boxes count as matching, so cleared credentials pass this check. On a mismatch
        ' nothing is saved and the form stays open.
        If tb_WMIPassConfirm.Text <> tb_WMI_Password.Text Then
            MessageBox.Show("WMI Passwords do not match.  Please ensure you have entered them correctly.", "Password mismatch", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            With Me
                ' Empty paths get defaults under Application.StartupPath, and the boxes are filled
                ' first so the saved and logged values are those defaults. For example, a start
                ' folder of C:\App gives C:\App\XML.
                If String.IsNullOrEmpty(.txt_XMLFolder.Text) Then .txt_XMLFolder.Text = Application.StartupPath & "\XML"
                If String.IsNullOrEmpty(.txt_WMIQB.Text) Then .txt_WMIQB.Text = Application.StartupPath & "\Ferramentas\WMI Query Builder.exe"
                If String.IsNullOrEmpty(.txt_RemoteExecLoc.Text) Then .txt_RemoteExecLoc.Text = Application.StartupPath & "\Ferramentas\RTCRLX\32\rctrlx.exe"
            End With
            Dim s As My.MySettings = My.MySettings.Default
            s.RemoteExecuteLocation = txt_RemoteExecLoc.Text
            s.XMLFileFolder = txt_XMLFolder.Text
            s.VNCVersion = cmb_VNCVersion.Text
            s.VNCEXELocation = txt_VncViewerLoc.Text
            ' The port box only takes digits and backspace from the keyboard; the text is
            ' converted here without a range check. An empty or pasted non-numeric port keeps the
            ' saved one.
            Dim port As Integer
            If Integer.TryParse(txt_VNCPort.Text, port) Then s.VNCPort = port
            s.WMIQBLoc = txt_WMIQB.Text
            ' The ID and protected password are stored even when the alternate-credentials flag
            ' below ends up False.
            s.WMIUserID = tb_WMI_ID.Text
            s.WMIPassword = ProtectPassword(tb_WMI_Password.Text)
            s.DHCPServer = txt_DHCPServer.Text
            s.MachineNamePrefix = txt_MachineNamePrefix.Text
            s.ScanEnv = chk_EnvScan.Checked
            s.ScanCodecs = chk_CodecsScan.Checked
            s.ScanDisks = chk_DisksScan.Checked
            s.ScanProcesses = chk_ProcessScan.Checked
            s.ScanServices = chk_ServicesScan.Checked
            s.ScanSoftware = chk_SoftwareScan.Checked
            s.ScanUpdates = chk_UpdatesScan.Checked
            s.ScanUsers = chk_UsersScan.Checked
            s.ScanStartup = chk_Startup.Checked
            s.ScanGPOs = chk_GPOs.Checked
            s.AutoUpdateCheck = chk_autoupdate.Checked
            s.DisplaySplash = chk_displaysplash.Checked
            ' Alternate credentials count as in use only when both ID and password are non-empty.
            ' Otherwise WMILocalAccount keeps its previously stored value.
            If Not String.IsNullOrEmpty(tb_WMI_ID.Text) AndAlso Not String.IsNullOrEmpty(tb_WMI_Password.Text) Then
                s.WMIUsingAlternateCredentials = True
                s.WMILocalAccount = chk_localaccount.Checked
            Else
                s.WMIUsingAlternateCredentials = False
            End If
            ' With the proxy off, only UseProxy is cleared and the stored server, port, ID and
            ' password stay. Load shows them again only once UseProxy is set.
            If chk_UseProxy.Checked Then
                s.Proxy = tb_proxyserver.Text
                ' This reuses port from the VNC parse. A failed parse here leaves ProxyPort
                ' unchanged.
                If Integer.TryParse(tb_ProxyPort.Text, port) Then s.ProxyPort = port
                s.ProxyID = tb_ProxyID.Text
                s.ProxyPassword = ProtectPassword(tb_ProxyPassword.Text)
                s.UseProxy = True
            Else
                s.UseProxy = False
            End If
            ' Create XML folder if it doesnt exist
            Dim di As New IO.DirectoryInfo(s.XMLFileFolder)
            ' Create also builds any missing parent folders. If it throws, the exception leaves
            ' the handler before Save, so the file on disk keeps the old settings while the shared
            ' instance already holds the new ones.
            If Not di.Exists Then di.Create()
            ' The log block records paths, scan flags and the credential and proxy switches, but
            ' no IDs or passwords.
            Non_Form_Routines.WriteLog("*** Application Settings ***")
            Non_Form_Routines.WriteLog("XMLFileFolder = " & s.XMLFileFolder)
            Non_Form_Routines.WriteLog("LogFileFolder = " & s.LogFileFolder)
            Non_Form_Routines.WriteLog("RemoteExecuteLocation = " & s.RemoteExecuteLocation)
            Non_Form_Routines.WriteLog("WMIQueryBuilderLocation = " & s.WMIQBLoc)
            Non_Form_Routines.WriteLog("VNC Version = " & s.VNCVersion)
            Non_Form_Routines.WriteLog("VNCFolder = " & s.VNCEXELocation)
            Non_Form_Routines.WriteLog("VNCPort = " & s.VNCPort)
            Non_Form_Routines.WriteLog("Machine Name Prefix= " & s.MachineNamePrefix)
            Non_Form_Routines.WriteLog("AutoScanServices = " & s.ScanServices.ToString)
            Non_Form_Routines.WriteLog("AutoScanProcesses = " & s.ScanProcesses.ToString)
            Non_Form_Routines.WriteLog("AutoScanUpdates = " & s.ScanUpdates.ToString)
            Non_Form_Routines.WriteLog("AutoScanEnvironmentVars = " & s.ScanEnv.ToString)
            Non_Form_Routines.WriteLog("AutoScanSoftware = " & s.ScanSoftware.ToString)
            Non_Form_Routines.WriteLog("AutoScanUsers = " & s.ScanUsers.ToString)
            Non_Form_Routines.WriteLog("AutoScanCodecs = " & s.ScanCodecs.ToString)
            Non_Form_Routines.WriteLog("AutoScanDisks = " & s.ScanDisks.ToString)
            Non_Form_Routines.WriteLog("AutoScanStartup = " & s.ScanStartup.ToString)
            Non_Form_Routines.WriteLog("AutoScanGPOs = " & s.ScanGPOs.ToString)
            Non_Form_Routines.WriteLog("UseAlternateCredentials = " & s.WMIUsingAlternateCredentials.ToString)
            Non_Form_Routines.WriteLog("UseProxy = " & s.UseProxy.ToString)
            Non_Form_Routines.WriteLog("DHCP Server = " & s.DHCPServer)
            Non_Form_Routines.WriteLog("*** Application Settings ***")
            ' Set flag to say we have configured the app.
            s.AppConfigured = True
            ' Save persists every value set on the shared instance, including ScanAll if a select
            ' button was used while the form was open.
            s.Save()
            s = Nothing
            Me.Close()
        End If
    End Sub

    Private Sub btn_VNCBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_VNCBrowse.Click
        ' Using disposes the dialog after it closes, whether or not a file was picked.
        Using ofd As New OpenFileDialog()
            ofd.DefaultExt = "exe"
            ofd.Title = "VNC location"
            ofd.Filter = "Exe files (*.exe)|*.exe"
            If ofd.ShowDialog() = DialogResult.OK Then
                txt_VncViewerLoc.Text = ofd.FileName
            End If
        End Using
    End Sub

    Private Sub txt_VNCPort_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_VNCPort.KeyPress
        ' Asc gives the character code: 8 is backspace, and 48 to 57 are the digits 0 to 9. Any
        ' other key is marked handled and never reaches the box, so typing 8a0 leaves 80.
        Select Case Asc(e.KeyChar)
            Case 8, 48 To 57
                e.Handled = False
            Case Else
                e.Handled = True
        End Select
    End Sub

    Private Sub btn_selectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_selectAll.Click
        ' ScanAll is set on the shared settings instance but not saved here; it is stored only
        ' when OK calls Save.
        My.Settings.ScanAll = True
        With Me
            .chk_CodecsScan.Checked = True
            .chk_DisksScan.Checked = True
            .chk_ProcessScan.Checked = True
            .chk_ServicesScan.Checked = True
            .chk_SoftwareScan.Checked = True
            .chk_UpdatesScan.Checked = True
            .chk_UsersScan.Checked = True
            .chk_EnvScan.Checked = True
            .chk_Startup.Checked = True
            .chk_GPOs.Checked = True
        End With
    End Sub

    Private Sub btn_SelectNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SelectNone.Click
        My.Settings.ScanAll = False
        With Me
            .chk_CodecsScan.Checked = False
            .chk_DisksScan.Checked = False
            .chk_ProcessScan.Checked = False
            .chk_ServicesScan.Checked = False
            .chk_SoftwareScan.Checked = False
            .chk_UpdatesScan.Checked = False
            .chk_UsersScan.Checked = False
            .chk_EnvScan.Checked = False
            .chk_Startup.Checked = False
            .chk_GPOs.Checked = False
        End With
    End Sub

    Private Sub btn_WMIQBLoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_WMIQBLoc.Click
        Using ofd As New OpenFileDialog()
            ofd.DefaultExt = "exe"
            ofd.Title = "WMI Query Builder location"
            ' The filter lists only files with exactly this name.
            ofd.Filter = "WMI Query Builder.exe|WMI Query Builder.exe"
            If ofd.ShowDialog() = DialogResult.OK Then
                txt_WMIQB.Text = ofd.FileName
            End If
        End Using
    End Sub

    Private Sub btn_RemoteExecLoc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_RemoteExecLoc.Click
        Using ofd As New OpenFileDialog()
            ofd.DefaultExt = "exe"
            ofd.Title = "rctrlx.exe location"
            ofd.Filter = "rctrlx.exe|rctrlx.exe"
            If ofd.ShowDialog() = DialogResult.OK Then
                txt_RemoteExecLoc.Text = ofd.FileName
            End If
        End Using
    End Sub

    ''' <summary>
    ''' This only empties the boxes; the stored credentials change when OK runs. With ID and
    ''' password empty, OK turns WMIUsingAlternateCredentials off.
    ''' </summary>
    Private Sub btn_ClearWMICreds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ClearWMICreds.Click
        With Me
            .tb_WMI_ID.Clear()
            .tb_WMI_Password.Clear()
            .tb_WMIPassConfirm.Clear()
            .chk_localaccount.Checked = False
        End With
    End Sub

    ''' <summary>
    ''' Keeps the four proxy boxes enabled exactly while the box is checked, which matches when OK
    ''' reads them.
    ''' </summary>
    Private Sub chk_UseProxy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_UseProxy.CheckedChanged
        With Me
            If .chk_UseProxy.Checked Then
                .tb_proxyserver.Enabled = True
                .tb_ProxyPort.Enabled = True
                .tb_ProxyID.Enabled = True
                .tb_ProxyPassword.Enabled = True
            Else
                .tb_proxyserver.Enabled = False
                .tb_ProxyPort.Enabled = False
                .tb_ProxyID.Enabled = False
                .tb_ProxyPassword.Enabled = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' Builds a modeless dialog owned by this form, showing read-only text in a RichTextBox that
    ''' fills it. DetectUrls turns the address in the text into a link, and clicks on it go to
    ''' rtb_LinkClicked.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim form As New Form()
        With form
            .MaximizeBox = False
            .MinimizeBox = False
            .Text = "WMI vs WinNT enumeration"
            .FormBorderStyle = FormBorderStyle.FixedDialog

            Dim rtb As New RichTextBox()
            Dim sb As New System.Text.StringBuilder()
            With rtb
                .DetectUrls = True
                .Multiline = True
                .ReadOnly = True
                .Dock = DockStyle.Fill
                AddHandler .LinkClicked, AddressOf rtb_LinkClicked

                With sb
                    .AppendLine("By default Prirator Control now uses WMI to enumerate local group membership.  However, due to a bug in the WMI provider it does not show Domain Local groups." & System.Environment.NewLine)
                    .AppendLine("There is a supported hotfix available from Microsoft for this (http://support.microsoft.com/kb/940527)" & System.Environment.NewLine)
                    .AppendLine("Prirator Control can, instead, use the WinNT provider to perform the enumeration but this is considerably slower." & System.Environment.NewLine)
                End With
                .Text = sb.ToString()
            End With
            .Controls.Add(rtb)

            .Show(Me)
        End With
    End Sub

    Private Sub rtb_LinkClicked(ByVal sender As Object, ByVal e As LinkClickedEventArgs)
        ' Process.Start with the link text opens the address through the shell's default handler
        ' for it.
        System.Diagnostics.Process.Start(e.LinkText)
    End Sub

    ''' <summary>
    ''' KeyUp runs after the key has changed Text, so this tests the text as the keystroke left it.
    ''' </summary>
    Private Sub tb_WMI_ID_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tb_WMI_ID.KeyUp
        ' Disabling chk_localaccount doesn't uncheck it. OK stores its Checked value only when
        ' both ID and password are non-empty.
        If String.IsNullOrEmpty(tb_WMI_ID.Text) Then
            chk_localaccount.Enabled = False
        Else
            chk_localaccount.Enabled = True
        End If
    End Sub

    Private Sub txt_MachineNamePrefix_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_MachineNamePrefix.KeyPress
        ' Typed characters in this list are swallowed, and every other character goes through,
        ' such as letters, digits, hyphen and underscore. Text that arrives without a keystroke,
        ' such as the value loaded from settings, isn't checked here.
        Select Case e.KeyChar
            Case " "c, """"c, "*"c, "+"c, ","c, "/"c, ":"c, ";"c, "<"c, "="c, ">"c, "?"c, "["c, "\"c, "]"c, "|"c
                e.Handled = True
        End Select
    End Sub
End Class
