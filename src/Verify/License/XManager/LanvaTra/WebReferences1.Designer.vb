Namespace Verify.License.XManager.LanvaTra
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub LicenseIsOkCompletedEventHandler(ByVal sender As Object, ByVal e As LicenseIsOkCompletedEventArgs)
    
End Namespace
