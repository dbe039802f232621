' Prepares the application at launch: it reads command-line switches, hides the splash screen when
' settings or /silent ask for it, and makes sure the per-user data folder and its log subfolder
' exist before storing the log path in settings. parseArgs turns the arguments into a set of
' CommandLine flags. It shows a syntax box and ends the process for help, invalid or unrecognised
' input, and otherwise hands the target host to the main form. A later launch forwards its second
' argument to the running main form, which then scans that machine.
Imports System.Collections.ObjectModel
Imports System.Globalization
Imports System.Text

Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' Set only by /runlocal, which skips all other switch handling.
        ''' </summary>
        Public RunLocal As Boolean = False
        ''' <summary>
        ''' Set by /silent after the splash screen has been hidden.
        ''' </summary>
        Public RunSilent As Boolean = False
        ''' <summary>
        ''' Becomes "IP" or "NAME" depending on which switch supplied the target; it stays empty
        ''' otherwise.
        ''' </summary>
        Public Shared HostType As String = String.Empty

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            Dim appDataFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)

            ' Runs only when arguments exist, and may end the process before the folders below are
            ' created.
            If My.Application.CommandLineArgs.Count > 0 Then parseArgs()

            If Not My.Settings.DisplaySplash Then My.Application.HideSplashScreen()

            If Not IO.Directory.Exists(appDataFolder & "\Prirator Control") Then IO.Directory.CreateDirectory(appDataFolder & "\Prirator Control")
            If Not IO.Directory.Exists(appDataFolder & "\Prirator Control\log") Then IO.Directory.CreateDirectory(appDataFolder & "\Prirator Control\log")

            My.Settings.LogFileFolder = appDataFolder & "\Prirator Control\log"
        End Sub

        Private Sub parseArgs()
            Dim args As ReadOnlyCollection(Of String) = My.Application.CommandLineArgs
            Dim options As CommandLine = CommandLine.None
            Dim index As Integer
            Dim target As String = String.Empty
            index = 0

            ' Giving both /ip and /name is flagged invalid, so the syntax box is shown later.
            ' /runlocal is honoured only when that pair is absent.
            If args.Contains("/ip") AndAlso args.Contains("/name") Then
                options = options Or CommandLine.Invalid
            ElseIf args.Contains("/runlocal") Then
                RunLocal = True
                Return
            End If

            For Each arg As String In args
                Dim [option] As String = arg.ToLower(CultureInfo.CurrentCulture)
                If [option] = "/help" OrElse [option] = "/?" Then
                    options = options Or CommandLine.Help
                ElseIf [option] = "/silent" Then
                    options = options Or CommandLine.Silent
                ElseIf [option] = "/ip" Then
                    options = options Or CommandLine.IP
                    index += 1
                    ' The bounds check means a trailing /ip with no value leaves target empty.
                    If index < args.Count Then target = args(index)
                ElseIf [option] = "/name" Then
                    options = options Or CommandLine.Name
                    index += 1
                    If index < args.Count Then target = args(index)
                End If
                index += 1
            Next

            ' Reached with no recognised switch, with /help or /?, or with the invalid pair. Each
            ' of these shows the syntax and exits.
            If options = CommandLine.None OrElse (options And CommandLine.Help) <> 0 OrElse (options And CommandLine.Invalid) <> 0 Then
                Try
                    ' Failures while hiding the splash screen are ignored so the message box still
                    ' appears.
                    My.Application.HideSplashScreen()
                Catch ex As Exception
                End Try

                Dim syntax As New StringBuilder()
                With syntax
                    .AppendLine("Linhas de comando válidas são :-")
                    .AppendLine()
                    .AppendLine("Prirator Control.exe /runlocal")
                    .AppendLine("Prirator Control.exe /ip <IPADDRESS> [/silent]")
                    .AppendLine("Prirator Control.exe /name <COMPUTERNAME> [/silent]")
                    .AppendLine("Prirator Control.exe /?")
                    MessageBox.Show(.ToString(), "Syntax", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
                End With
                ' Ends the whole process with exit code 0, so startup never continues past this
                ' point.
                Environment.Exit(0)
            End If

            If (options And CommandLine.Silent) <> 0 Then
                Try
                    My.Application.HideSplashScreen()
                Catch ex As Exception
                End Try
                RunSilent = True
            End If

            If (options And CommandLine.IP) <> 0 Then
                HostType = "IP"
                My.Forms.NewMainForm.ComputerBeingScanned = target
            End If

            If (options And CommandLine.Name) <> 0 Then
                HostType = "NAME"
                My.Forms.NewMainForm.ComputerBeingScanned = target
            End If
        End Sub

        Private Sub MyApplication_StartupNextInstance(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
            MainForm = MainForm
            ' Any exception is swallowed, including when the new instance passed fewer than two
            ' arguments.
            Try
                My.Forms.NewMainForm.ComputerBeingScanned = e.CommandLine(1)
                My.Forms.NewMainForm.TryMachineScan()
            Catch ex As Exception
            End Try
        End Sub

    End Class

End Namespace
