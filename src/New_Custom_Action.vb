''' <summary>
''' Dialog for one custom action: name, command line, arguments and where it runs. The OK and
''' Cancel buttons close it through their DialogResult; ManageCustomActions reads the fields.
''' </summary>
Public Class New_Custom_Action

    Private Sub New_Custom_Action_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.XManager
    End Sub

End Class
