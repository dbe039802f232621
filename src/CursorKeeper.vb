''' <summary>
''' Shows the given cursor until disposed, then puts back the cursor that was current before.
''' </summary>
Public NotInheritable Class CursorKeeper
    Implements IDisposable

    Private ReadOnly previous As Cursor

    Public Sub New(ByVal cursor As Cursor)
        previous = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = cursor
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        System.Windows.Forms.Cursor.Current = previous
    End Sub
End Class
