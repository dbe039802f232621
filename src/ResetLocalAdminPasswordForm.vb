''' <summary>
''' Asks twice for the new local administrator password. OK closes the dialog only when both
''' boxes hold the same, non-empty text; ChangeLocalAdminPassword reads tb_AdminPassword2.
''' </summary>
Public Class ResetLocalAdminPasswordForm

    Private Sub ResetLocalAdminPasswordForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.XManager
    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        If tb_AdminPassword1.Text.Length = 0 OrElse tb_AdminPassword1.Text <> tb_AdminPassword2.Text Then
            MessageBox.Show("As senhas estão vazias ou não conferem.", "Senha", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            tb_AdminPassword1.Focus()
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

End Class
