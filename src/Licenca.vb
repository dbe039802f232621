Imports System.Management

Public Class Licenca
    Private licencaLib As LicencaLibery = New LicencaLibery

    ''' <summary>
    ''' Reads the disk identifier, checks the typed serial against the remote service, and on
    ''' success saves the license and refreshes the form.
    ''' </summary>
    Private Sub btnValidar_Click(sender As Object, e As EventArgs) Handles btnValidar.Click

        Dim myComputerHD As String = String.Empty

        ' Only the disk at index 0 is queried; if it returns nothing, myComputerHD stays empty and
        ' that empty string is what gets validated and stored.
        Dim lldHD As New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive WHERE index = '0'")

        For Each hd As ManagementObject In lldHD.Get
            Try
                ' When SerialNumber is null, ToString throws, so the disk Signature is used as the
                ' identifier instead.
                myComputerHD = hd("SerialNumber").ToString()
            Catch ex As Exception
                myComputerHD = CStr(hd("Signature"))
            End Try
        Next

        Dim SerialGUID As Guid
        Try
            ' The Guid constructor throws on empty or badly formatted text, so the handler clears
            ' the field and stops before any remote call.
            SerialGUID = New Guid(txtGuid.Text)
        Catch ex As Exception
            txtGuid.Text = ""
            MessageBox.Show("Serial inválida")
            Return
        End Try


        Dim retorno As Boolean
        Try
            ' Any exception here, whatever its cause, is reported to the user as a connectivity
            ' problem.
            retorno = licencaLib.SerialIsValid(SerialGUID, myComputerHD)
        Catch ex As Exception
            MessageBox.Show("Não foi possivel validar a licença informada." & _
                            vbNewLine & _
                            "Verifique a conexão com a internet e tente mais tarde.")
            Return
        End Try
        If retorno Then
            ' These three values are what IsLicenciado and VerificarSerial read later, so the
            ' serial and disk identifier must be saved together.
            licencaLib.GravarRegKey("License", "Licenciado", "True")
            licencaLib.GravarRegKey("License", "HDSerial", myComputerHD)
            licencaLib.GravarRegKey("License", "SerialGuid", txtGuid.Text)
            NewMainForm.Show()
            Call SituacaoLicenca()
            Me.Focus()
        Else
            MessageBox.Show("Licença inválida ou já esta sendo usada por outro computador." & _
                            vbNewLine & _
                            "Por favor, entre em contato com o suporte.")
            txtGuid.Text = ""
        End If

    End Sub

    Private Sub Licenca_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call SituacaoLicenca()
    End Sub

    Private Sub Licenca_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Both checks always run because this uses And rather than AndAlso. Closing ends the
        ' application only when the product is unlicensed and the trial window has passed.
        If Not licencaLib.IsLicenciado And Not licencaLib.IsEnabled Then
            Application.Exit()
        End If
    End Sub

    Private Sub SituacaoLicenca()

        If licencaLib.IsLicenciado Then
            lblStatusLicenca.Text = "Produto licenciado"
            btnValidar.Visible = False
            txtGuid.Enabled = False
            ' Shows the serial saved by the validation handler, or an empty field if it was never
            ' saved.
            txtGuid.Text = GetSetting(Application.ProductName,
                                        "License",
                                        "SerialGuid",
                                        "")
        Else
            lblStatusLicenca.Text = "Produto não licenciado"
            btnValidar.Visible = True
            txtGuid.Enabled = True
            txtGuid.Text = ""
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Process.Start("http://www.loja-exemplo.example/")
    End Sub

End Class
