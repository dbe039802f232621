Namespace My
    
    <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.VisualBasic.HideModuleNameAttribute","")>  _
    Friend Module WebReferences
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.57.0")>  _
        Friend Class LanvaTra
            Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
            
            Private LicenseIsOkOperationCompleted As System.Threading.SendOrPostCallback
            
            Private useDefaultCredentialsSetExplicitly As Boolean
            
            '''<remarks/>
            Public Sub New()
                MyBase.New
                Me.Url = Global.XManager.My.MySettings.Default.XManager_verify_license_XManager_LanvaTra_LanvaTra
                If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                    Me.UseDefaultCredentials = true
                    Me.useDefaultCredentialsSetExplicitly = false
                Else
                    Me.useDefaultCredentialsSetExplicitly = true
                End If
            End Sub
            
            Public Shadows Property Url() As String
                Get
                    Return MyBase.Url
                End Get
                Set
                    If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                                AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                                AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                        MyBase.UseDefaultCredentials = false
                    End If
                    MyBase.Url = value
                End Set
            End Property
            
            Public Shadows Property UseDefaultCredentials() As Boolean
                Get
                    Return MyBase.UseDefaultCredentials
                End Get
                Set
                    MyBase.UseDefaultCredentials = value
                    Me.useDefaultCredentialsSetExplicitly = true
                End Set
            End Property
            
            '''<remarks/>
            Public Event LicenseIsOkCompleted As Global.XManager.Verify.License.XManager.LanvaTra.LicenseIsOkCompletedEventHandler
            
            '''<remarks/>
            <Global.System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LicenseIsOk", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=Global.System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=Global.System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
            Public Function LicenseIsOk(ByVal CoName As String, ByVal Email As String, ByVal LicenseKey As String) As Boolean
                Dim results() As Object = Me.Invoke("LicenseIsOk", New Object() {CoName, Email, LicenseKey})
                Return CType(results(0),Boolean)
            End Function
            
            '''<remarks/>
            Public Overloads Sub LicenseIsOkAsync(ByVal CoName As String, ByVal Email As String, ByVal LicenseKey As String)
                Me.LicenseIsOkAsync(CoName, Email, LicenseKey, Nothing)
            End Sub
            
            '''<remarks/>
            Public Overloads Sub LicenseIsOkAsync(ByVal CoName As String, ByVal Email As String, ByVal LicenseKey As String, ByVal userState As Object)
                If (Me.LicenseIsOkOperationCompleted Is Nothing) Then
                    Me.LicenseIsOkOperationCompleted = AddressOf Me.OnLicenseIsOkOperationCompleted
                End If
                Me.InvokeAsync("LicenseIsOk", New Object() {CoName, Email, LicenseKey}, Me.LicenseIsOkOperationCompleted, userState)
            End Sub
            
            Private Sub OnLicenseIsOkOperationCompleted(ByVal arg As Object)
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LicenseIsOkCompleted(Me, New Global.XManager.Verify.License.XManager.LanvaTra.LicenseIsOkCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End Sub
            
            '''<remarks/>
            Public Shadows Sub CancelAsync(ByVal userState As Object)
                MyBase.CancelAsync(userState)
            End Sub
            
            Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
                If ((url Is Nothing)  _
                            OrElse (url Is String.Empty)) Then
                    Return false
                End If
                Dim wsUri As System.Uri = New System.Uri(url)
                If ((wsUri.Port >= 1024)  _
                            AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                    Return true
                End If
                Return false
            End Function
        End Class
    End Module
End Namespace
