''' <summary>
''' Icons of executables, read from the files themselves.
''' </summary>
Friend NotInheritable Class NativeMethods
    Private Sub New()
    End Sub

    ''' <summary>
    ''' The icon associated with an executable file; throws when the file cannot be read.
    ''' </summary>
    Public Shared Function GetIconFromFile(ByVal path As String) As Icon
        Return Icon.ExtractAssociatedIcon(path)
    End Function
End Class
