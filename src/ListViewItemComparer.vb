''' <summary>
''' Compares two listview rows by one column, read as the given data type, in the order the list's
''' Sorting asks for. A value that does not parse as that type is compared as text.
''' </summary>
Public Class ListViewItemComparer
    Implements IComparer

    Private ReadOnly column As Integer
    Private ReadOnly dataType As ListViewColumnDataType

    Public Sub New(ByVal column As Integer, ByVal dataType As ListViewColumnDataType)
        Me.column = column
        Me.dataType = dataType
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim a As ListViewItem = CType(x, ListViewItem)
        Dim b As ListViewItem = CType(y, ListViewItem)
        Dim textA As String = CellText(a)
        Dim textB As String = CellText(b)
        Dim result As Integer = String.Compare(textA, textB, StringComparison.CurrentCulture)
        Select Case dataType
            Case ListViewColumnDataType.Integer
                ' Sizes carry a unit ("465 GB"), so the number before the first space is compared.
                Dim numA, numB As Double
                If Double.TryParse(textA.Split(" "c)(0), Globalization.NumberStyles.Number, Globalization.CultureInfo.CurrentCulture, numA) AndAlso _
                   Double.TryParse(textB.Split(" "c)(0), Globalization.NumberStyles.Number, Globalization.CultureInfo.CurrentCulture, numB) Then
                    result = numA.CompareTo(numB)
                End If
            Case ListViewColumnDataType.Date, ListViewColumnDataType.DateTime
                Dim dateA, dateB As DateTime
                If DateTime.TryParse(textA, dateA) AndAlso DateTime.TryParse(textB, dateB) Then
                    If dataType = ListViewColumnDataType.Date Then
                        result = dateA.Date.CompareTo(dateB.Date)
                    Else
                        result = dateA.CompareTo(dateB)
                    End If
                End If
        End Select
        If a.ListView IsNot Nothing AndAlso a.ListView.Sorting = SortOrder.Descending Then result = -result
        Return result
    End Function

    Private Function CellText(ByVal item As ListViewItem) As String
        If column < item.SubItems.Count Then Return item.SubItems(column).Text
        Return String.Empty
    End Function
End Class
