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
        OnUi(Sub() Environment.SetEnvironmentVariable("PRIRATOR_NETWORK", Network))
        Dim program As String = New Uri(GetType(NewMainForm).Assembly.CodeBase).LocalPath
        Dim history As String = Path.Combine(Path.GetDirectoryName(program), "XML", "comp_ESTACAO01.xml")
        If File.Exists(history) Then File.Delete(history)
        Using run As Process = Process.Start(New ProcessStartInfo("mono", """" & program & """ /ip 127.0.0.2 /silent") With {.UseShellExecute = False})
            Assert.True(run.WaitForExit(60000))
        End Using
        Assert.Contains("ESTACAO01", File.ReadAllText(history))
    End Sub

End Class
