''' <summary>
''' Text box for an IPv4 address: typing accepts only digits, dots and control keys
''' (backspace, copy, paste), up to 15 characters.
''' </summary>
Public Class IPTextBox
    Inherits TextBox

    Public Sub New()
        MaxLength = 15
    End Sub

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        If Not (Char.IsDigit(e.KeyChar) OrElse e.KeyChar = "."c OrElse Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
        MyBase.OnKeyPress(e)
    End Sub

End Class
