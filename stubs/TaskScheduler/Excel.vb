' Stand-in for the spreadsheet program's automation library (Microsoft.Office.Interop.Excel): workbooks, sheets and
' cells live in memory, so a caller can read them back (Application.Last, Workbooks(1), Worksheets("name"), Range("a1")).
' A Visible application shows its workbooks the plainest way: after each change it writes every sheet, its name on a
' line and then its rows as tab-separated text, to excel.txt in the stand-in network's folder (PRIRATOR_NETWORK).
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports System.Text.RegularExpressions

Namespace Microsoft.Office.Interop.Excel
    Public Class Application
        Public Shared Property Last As Application   ' the last one created
        Public Property Visible As Boolean
        Public Property DisplayAlerts As Boolean = True
        Public ReadOnly Property Workbooks As Workbooks

        Public Sub New()
            Last = Me
            Workbooks = New Workbooks(Me)
        End Sub

        Friend Sub Show()
            Dim net = Environment.GetEnvironmentVariable("PRIRATOR_NETWORK")
            If Not Visible OrElse String.IsNullOrEmpty(net) Then Return
            Dim text As New Text.StringBuilder
            For b = 1 To Workbooks.Count
                For s = 1 To Workbooks(b).Worksheets.Count
                    Workbooks(b).Worksheets(s).Write(text)
                Next
            Next
            File.WriteAllText(Path.Combine(net, "excel.txt"), text.ToString())
        End Sub

        Public ReadOnly Property ActiveWorkbook As _Workbook
            Get
                Return Workbooks.Active
            End Get
        End Property

        Public ReadOnly Property Range(cell As String) As Range
            Get
                Return ActiveWorkbook.ActiveSheet.Range(cell)
            End Get
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return ActiveWorkbook.ActiveSheet.Cells
            End Get
        End Property
    End Class

    Public Class Workbooks
        Private ReadOnly App As Application
        Private ReadOnly Books As New List(Of _Workbook)
        Friend Active As _Workbook

        Friend Sub New(app As Application)
            Me.App = app
        End Sub

        Public Function Add() As _Workbook
            Active = New _Workbook(App)
            Books.Add(Active)
            Return Active
        End Function

        Default Public ReadOnly Property Item(index As Integer) As _Workbook
            Get
                Return Books(index - 1)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Books.Count
            End Get
        End Property
    End Class

    ' A new workbook holds one sheet, "Sheet1".
    Public Class _Workbook
        Friend ReadOnly App As Application
        Public Property ActiveSheet As Worksheet
        Public ReadOnly Property Worksheets As Sheets

        Friend Sub New(app As Application)
            Me.App = app
            Worksheets = New Sheets(Me)
            Worksheets.Add()
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly Book As _Workbook
        Private ReadOnly List As New List(Of Worksheet)

        Friend Sub New(book As _Workbook)
            Me.Book = book
        End Sub

        ' Inserted before the active sheet; the new sheet becomes the active one.
        Public Function Add() As Worksheet
            Dim s As New Worksheet(Book) With {.Name = "Sheet" & (List.Count + 1)}
            List.Insert(Math.Max(0, List.IndexOf(Book.ActiveSheet)), s)
            Book.ActiveSheet = s
            Return s
        End Function

        ' By position (from 1) or by name.
        Default Public ReadOnly Property Item(index As Object) As Worksheet
            Get
                ' Here a name that matches no sheet gives Nothing, and names are compared
                ' case-sensitively; Excel compares sheet names ignoring case and throws when none
                ' matches.
                Return If(TypeOf index Is String, List.Find(Function(s) s.Name = index), List(index - 1))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
    End Class

    Public Class Worksheet
        Private ReadOnly Book As _Workbook
        Private ReadOnly Map As New Dictionary(Of String, Range)(StringComparer.OrdinalIgnoreCase)
        Public Property Name As String
        ''' <summary>
        ''' A single Range not linked to the application or to Range(address). A value set on it is
        ''' kept but never shown, while Excel's Cells stands for every cell of the sheet.
        ''' </summary>
        Public ReadOnly Property Cells As New Range

        Friend Sub New(book As _Workbook)
            Me.Book = book
        End Sub

        Public Sub [Select]()
            Book.ActiveSheet = Me
        End Sub

        ' One cell by address, e.g. "b2".
        Public ReadOnly Property Range(cell As String) As Range
            Get
                ' Any string is taken as the key of one cell, whereas Excel also accepts areas
                ' such as "A1:B3" and sets every cell in them.
                If Not Map.ContainsKey(cell) Then Map(cell) = New Range With {.App = Book.App}
                Return Map(cell)
            End Get
        End Property

        ' Its name, then a line of tab-separated values for each row (columns a, b, ... aa, ab, ...).
        Friend Sub Write(text As Text.StringBuilder)
            text.AppendLine(Name)
            Dim cells As New Dictionary(Of Tuple(Of Integer, Integer), Object)
            For Each cell In Map
                Dim address = Regex.Match(cell.Key.ToLower(), "^([a-z]+)(\d+)$")
                Dim col = address.Groups(1).Value.Aggregate(0, Function(n, ch) n * 26 + AscW(ch) - 96)
                cells(Tuple.Create(CInt(address.Groups(2).Value), col)) = cell.Value.Value
            Next
            If cells.Count = 0 Then Return
            Dim cols = cells.Keys.Max(Function(k) k.Item2)
            For row = 1 To cells.Keys.Max(Function(k) k.Item1)
                text.AppendLine(String.Join(vbTab, Enumerable.Range(1, cols).Select(Function(col) If(cells.ContainsKey(Tuple.Create(row, col)), CStr(cells(Tuple.Create(row, col))), ""))))
            Next
        End Sub
    End Class

    Public Class Range
        Friend App As Application
        Private _value As Object

        Public Property Value As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                _value = value
                If App IsNot Nothing Then App.Show()
            End Set
        End Property
        Public ReadOnly Property Font As New Font
        Public ReadOnly Property Interior As New Interior

        Public Sub [Select]()
        End Sub

        Public ReadOnly Property EntireColumn As Range
            Get
                ' Returns this same one-cell Range, where Excel gives the whole column.
                Return Me
            End Get
        End Property

        ' Column widths are not kept.
        Public Sub AutoFit()
        End Sub
    End Class

    Public Class Font
        Public Property Bold As Boolean
    End Class

    Public Class Interior
        Public Property ColorIndex As Integer
        Public Property Pattern As Integer
        Public Property PatternColorIndex As Integer
    End Class
End Namespace
