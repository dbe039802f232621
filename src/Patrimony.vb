''' <summary>
''' Shows the scanned computer's asset tag, serial number and UUID, read over WMI through the
''' main form's wrapper when the window loads.
''' </summary>
Public Class Patrimony

    Private Sub Patrimony_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.XManager
        Me.Text = "Patrimônio - " & NewMainForm.ComputerBeingScanned
        Try
            For Each obj As Management.ManagementObject In NewMainForm.WW.SMBIOSInfo
                txt_AssetTag.Text = obj("SMBIOSAssetTag")
            Next
            For Each obj As Management.ManagementObject In NewMainForm.WW.UUIDInfo
                txt_SerialNumber.Text = obj("IdentifyingNumber")
                txt_UUID.Text = obj("UUID")
            Next
        Catch ex As Exception
            ShowError("Erro ao obter patrimônio: " & ex.Message)
        End Try
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

End Class
