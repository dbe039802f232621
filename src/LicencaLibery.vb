Imports System.Management

Public Class LicencaLibery

    ''' <summary>
    ''' Returns True only when the stored Licenciado text parses as true. A missing key seeds the
    ''' default settings and returns False, and unparseable text also returns False.
    ''' </summary>
    Public Function IsLicenciado() As Boolean
        IsLicenciado = False

        'registry
        Dim myLicenciado As String = GetSetting(Application.ProductName,
                                                "License",
                                                "Licenciado",
                                                "")
        If myLicenciado = "" Then
            CriarRegKeys()
        Else
            Boolean.TryParse(myLicenciado, IsLicenciado)
        End If

    End Function

    Public Function IsEnabled() As Boolean
        ' The trial lasts five days from the stored activation time. A missing or unparseable date
        ' gives Date.MinValue, which makes this False.
        Return Date.Now <= GetDtAtivacao.AddDays(5)
    End Function

    Public Function GetDtAtivacao() As Date
        GetDtAtivacao = Nothing

        Dim myDtAtivacao As String = GetSetting(Application.ProductName,
                                                "License",
                                                "DtAtivacao",
                                                "")
        If myDtAtivacao = "" Then
            CriarRegKeys()
        Else
            ' Parsing uses the current culture, the same one Date.Now.ToString uses when
            ' CriarRegKeys writes the value.
            Date.TryParse(myDtAtivacao, GetDtAtivacao)
        End If
    End Function

    Private Sub CriarRegKeys()
        ' This resets both keys whenever either getter finds its own key empty, so the trial start
        ' moves to now.
        SaveSetting(Application.ProductName, "License", "Licenciado", "False")
        SaveSetting(Application.ProductName, "License", "DtAtivacao", Date.Now.ToString)
    End Sub

    Public Sub GravarRegKey(Sessao As String, Chave As String, Valor As String)
        SaveSetting(Application.ProductName, Sessao, Chave, Valor)
    End Sub

    Public Function SerialIsValid(serial As Guid, hd As String) As Boolean
        Dim myWebService As New Verify.License.XManager.LanvaTra.XManagerLicenseVerify
        ' Exceptions from the remote call reach the caller unchanged.
        Return myWebService.LicenseIsOk(serial, hd)
    End Function

    Public Function VerificarSerial() As Boolean
        Try
            ' If SerialGuid is missing, GetSetting returns an empty string and this throws, so the
            ' Catch returns True.
            Dim g As New Guid(GetSetting(Application.ProductName, "License", "SerialGuid"))
            Dim hd As String = GetSetting(Application.ProductName, "License", "HDSerial")
            ' Stored license data is cleared only on an explicit rejection. Any exception,
            ' including an unreachable service, keeps the license and returns True.
            If Not SerialIsValid(g, hd) Then
                SaveSetting(Application.ProductName, "License", "Licenciado", "False")
                DeleteSetting(Application.ProductName, "License", "HDSerial")
                DeleteSetting(Application.ProductName, "License", "SerialGuid")
                Return False
            End If
            Return True
        Catch ex As Exception
            Return True
        End Try
    End Function

End Class
