' Stand-in for the spreadsheet program's automation library (Microsoft.Office.Interop.Excel): workbooks, sheets and
' cells live in memory only, so a caller can read them back (Application.Last, Workbooks(1), Worksheets("name"), Range("a1")).
Imports System.Collections.Generic

Namespace Microsoft.Office.Interop.Excel
    Public Class Application
        Public Shared Property Last As Application   ' the last one created
        Public Property Visible As Boolean
        Public Property DisplayAlerts As Boolean = True
        Public ReadOnly Property Workbooks As New Workbooks

        Public Sub New()
            Last = Me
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
        Private ReadOnly Books As New List(Of _Workbook)
        Friend Active As _Workbook

        Public Function Add() As _Workbook
            Active = New _Workbook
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
        Public Property ActiveSheet As Worksheet
        Public ReadOnly Property Worksheets As Sheets

        Public Sub New()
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
                If Not Map.ContainsKey(cell) Then Map(cell) = New Range
                Return Map(cell)
            End Get
        End Property
    End Class

    Public Class Range
        Public Property Value As Object
        Public ReadOnly Property Font As New Font
        Public ReadOnly Property Interior As New Interior

        Public Sub [Select]()
        End Sub

        Public ReadOnly Property EntireColumn As Range
            Get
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
