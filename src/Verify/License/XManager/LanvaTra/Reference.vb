' Calls a remote SOAP operation, LicenseIsOk, which takes a Guid serial and a string and returns a
' Boolean, either blocking or asynchronously. The constructor reads the endpoint from application
' settings. The Url and UseDefaultCredentials properties share a flag that records whether default
' credentials were switched on only because the endpoint is local. Asynchronous calls finish
' through one cached callback, which wraps the base completion data in
' LicenseIsOkCompletedEventArgs and raises LicenseIsOkCompleted.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Verify.License.XManager.LanvaTra
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="XManagerLicenseVerifySoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class XManagerLicenseVerify
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Private LicenseIsOkOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has assigned UseDefaultCredentials, or when the constructor found a
        ''' non-local endpoint; the Url setter then leaves credentials alone.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.XManager_Verify_License_XManager_LanvaTra_XManagerLicenseVerify
            ' For a local endpoint, default credentials are switched on automatically, and the
            ' flag stays false so a later move to a remote Url can undo this.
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
                ' Any assignment, even false, counts as explicit and stops the Url setter from
                ' changing credentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event LicenseIsOkCompleted As LicenseIsOkCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LicenseIsOk", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LicenseIsOk(ByVal serial As System.Guid, ByVal hd As String) As Boolean
            ' Arguments go out in the order serial, hd, and the first element of the reply array
            ' holds the Boolean return value.
            Dim results() As Object = Me.Invoke("LicenseIsOk", New Object() {serial, hd})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub LicenseIsOkAsync(ByVal serial As System.Guid, ByVal hd As String)
            Me.LicenseIsOkAsync(serial, hd, Nothing)
        End Sub
        
        Public Overloads Sub LicenseIsOkAsync(ByVal serial As System.Guid, ByVal hd As String, ByVal userState As Object)
            ' The delegate is created on the first asynchronous call and reused by every later
            ' one.
            If (Me.LicenseIsOkOperationCompleted Is Nothing) Then
                Me.LicenseIsOkOperationCompleted = AddressOf Me.OnLicenseIsOkOperationCompleted
            End If
            Me.InvokeAsync("LicenseIsOk", New Object() {serial, hd}, Me.LicenseIsOkOperationCompleted, userState)
        End Sub
        
        Private Sub OnLicenseIsOkOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the completion is dropped, including any error it carries.
            If (Not (Me.LicenseIsOkCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LicenseIsOkCompleted(Me, New LicenseIsOkCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending call that was started with the same userState object.
        ''' </summary>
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LicenseIsOkCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws if the call failed or was cancelled, so results(0) is read only after a
                ' successful call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
End Namespace
