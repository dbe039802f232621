''' <summary>
''' An entry of the domain list: shows its text and keeps the domain's naming context in Tag.
''' </summary>
Public Class ComboBoxItem
    Public Text As String
    Public Tag As Object

    Public Sub New(ByVal text As String, ByVal tag As Object)
        Me.Text = text
        Me.Tag = tag
    End Sub

    Public Overrides Function ToString() As String
        Return Text
    End Function
End Class
