''' <summary>
''' Shows the product name, version and copyright, as the splash screen does.
''' </summary>
Public Class About

    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.XManager
        Me.lbl_AppTitle.Text = Application.ProductName
        Me.lbl_Version.Text = "Versão " & Application.ProductVersion
        Me.lbl_Copyright.Text = My.Application.Info.Copyright.ToString
    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        Me.Close()
    End Sub

End Class
