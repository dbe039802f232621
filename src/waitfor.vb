''' <summary>
''' Declares an empty public class with no members or behavior.
''' </summary>
Public Class waitfor

End Class
