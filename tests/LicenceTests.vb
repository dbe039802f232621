''' <summary>
''' The trial and licence check, the licence form against the stand-in licence service, and the
''' update check against the stand-in update server.
''' </summary>
Public Class LicenceTests

    ''' <summary>
    ''' Messages is cleared after Show, so only messages from validation are checked. Finally closes
    ''' the form even when an assertion in the body fails.
    ''' </summary>
    Private Shared Sub Validate(serial As String, body As Action(Of Licenca))
        OnUi(Sub()
                 Dim form As Licenca = XManager.My.MyProject.Forms.Licenca
                 form.Show()
                 Try
                     Messages.Clear()
                     form.txtGuid.Text = serial
                     form.btnValidar.PerformClick()
                     body(form)
                 Finally
                     form.Close()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub TrialCopyIsEnabledInItsFirstFiveDays()
        ' A fresh profile: the check itself records the trial's start.
        Dim check As New LicencaLibery
        Assert.False(check.IsLicenciado())
        Assert.True(check.IsEnabled())
    End Sub

    <Fact>
    Public Sub WellFormedSerialIsRefusedByTheLicenceService()
        Validate(Guid.NewGuid().ToString(), Sub(form)
                                                 Assert.Equal({"Licença inválida ou já esta sendo usada por outro computador." & vbNewLine & "Por favor, entre em contato com o suporte."}, Messages)
                                                 ' Dashes are removed before comparing, so a box left
                                                 ' holding only separators still counts as cleared.
                                                 Assert.Equal("", form.txtGuid.Text.Replace("-", "").Trim())
                                             End Sub)
        ' A new check object confirms that the refusal did not record a licence.
        Assert.False(New LicencaLibery().IsLicenciado())
    End Sub

    <Fact>
    Public Sub MalformedSerialIsRejectedAndCleared()
        Validate("1234-abcd", Sub(form)
                                  Assert.Equal({"Serial inválida"}, Messages)
                                  Assert.Equal("", form.txtGuid.Text.Replace("-", "").Trim())
                              End Sub)
    End Sub

    <Fact>
    Public Sub UpdateCheckOffersTheServedNewerVersion()
        Dim downloaded = Path.GetTempPath() & "v.txt"
        Messages.Clear()
        ' The queued No answers the update question. The v.txt file in the temp folder is still
        ' expected to hold the served version 2.0.0.0.
        Answers.Enqueue(DialogResult.No)
        OnUi(Sub()
                 Dim main As NewMainForm = XManager.My.MyProject.Forms.NewMainForm
                 main.Show()
                 main.CheckForUpdatesToolStripMenuItem.PerformClick()
             End Sub)
        Assert.Equal({"Você parece ter uma versão desatualizada do aplicativo. Quer Atualizar?"}, Messages)
        Assert.Equal("2.0.0.0", File.ReadAllText(downloaded))
    End Sub
End Class
