''' <summary>
''' The program's start: trial check, domain discovery and the domain list; its command line.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub LoadFindsTheDomainAndListsIt()
        OnUi(Sub()
                 Dim form As NewMainForm = XManager.My.MyProject.Forms.NewMainForm
                 form.Show()
                 Assert.True(form.Visible)
                 Dim domains = form.cmb_Domainlist.Items.Cast(Of ComboBoxItem)().Select(Function(i) i.Text & "=" & i.Tag.ToString()).ToList()
                 Assert.Equal({"Selecione um domínio=", "EXEMPLO.LOCAL=DC=exemplo,DC=local"}, domains)
             End Sub)
    End Sub

    ''' <summary>
    ''' /ip resolves the address to the computer's name, /silent scans it and ends the program, and the
    ''' scan leaves its history file beside the program.
    ''' </summary>
    <Fact>
    Public Sub SilentScanByAddressWritesTheHistoryAndExits()
        Dim history As String = Path.Combine(Path.GetDirectoryName(Program()), "XML", "comp_ESTACAO01.xml")
        ' The second start reads the settings that the first one saved.
        For pass = 1 To 2
            If File.Exists(history) Then File.Delete(history)
            Using run As Process = Start("/ip 127.0.0.2 /silent")
                Assert.True(run.WaitForExit(60000))
                Assert.Equal(0, run.ExitCode)
            End Using
            Assert.Contains("ESTACAO01", File.ReadAllText(history))
        Next
        ' The log folder, saved on exit, is in the user's settings file for the next start.
        Dim settings As String = Directory.GetFiles(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Prirator Control"), "user.config", SearchOption.AllDirectories).Single()
        Assert.Contains("Prirator Control\log</value>", File.ReadAllText(settings))
    End Sub

    ''' <summary>A computer without the program on its admin share is refused, and not scanned.</summary>
    <Fact>
    Public Sub AComputerWithoutTheProgramIsRefusedAndNotScanned()
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetDirectoryName(Program()), "XML")).FullName
        For Each history In Directory.GetFiles(folder, "comp_*.xml")
            File.Delete(history)
        Next
        Dim exe As String = Nothing
        OnUi(Sub() exe = Path.Combine(Network, "computers", "ESTACAO01", "c$", "Program Files", "Prirator Control", "Prirator Control.exe"))
        File.Move(exe, exe & ".off")
        Try
            Using run As Process = Start("/ip 127.0.0.2 /silent")
                Dim notice As Process = Process.Start(New ProcessStartInfo("xdotool", "search --sync --name ""^Aviso$"" key --window %1 Return") With {.UseShellExecute = False})
                Assert.True(notice.WaitForExit(60000))
                Assert.True(run.WaitForExit(60000))
            End Using
            Assert.Empty(Directory.GetFiles(folder, "comp_*.xml"))
        Finally
            File.Move(exe & ".off", exe)
        End Try
    End Sub

    ''' <summary>An expired trial ends the main form and leaves the licence form open.</summary>
    <Fact>
    Public Sub ExpiredTrialShowsTheLicenceFormAndLives()
        Dim started As String = GetSetting("Prirator Control", "License", "DtAtivacao")
        SaveSetting("Prirator Control", "License", "Licenciado", "False")
        SaveSetting("Prirator Control", "License", "DtAtivacao", Date.Now.AddDays(-6).ToString)
        Dim run As Process = Start(String.Empty)
        Dim licence As Process = Process.Start(New ProcessStartInfo("xdotool", "search --sync --name ""^Prirator Control - Licen""") With {.UseShellExecute = False})
        Try
            Assert.True(licence.WaitForExit(60000))
            Thread.Sleep(2000)
            Assert.False(run.HasExited)
        Finally
            If Not licence.HasExited Then licence.Kill()
            If Not run.HasExited Then run.Kill()
            SaveSetting("Prirator Control", "License", "DtAtivacao", If(started = String.Empty, Date.Now.ToString, started))
        End Try
    End Sub

    Private Shared Function Program() As String
        Return New Uri(GetType(NewMainForm).Assembly.CodeBase).LocalPath
    End Function

    ''' <summary>Runs the program as its own process on the tests' stand-in network.</summary>
    Private Shared Function Start(ByVal arguments As String) As Process
        OnUi(Sub() Environment.SetEnvironmentVariable("PRIRATOR_NETWORK", Network))
        Return Process.Start(New ProcessStartInfo("mono", """" & Program() & """ " & arguments) With {.UseShellExecute = False})
    End Function

End Class
