''' <summary>
''' The program's start: trial check, domain discovery and the domain list.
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

End Class
