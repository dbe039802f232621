' Stand-in for System.DirectoryServices.DirectorySearcher and its results: searches the entries
' of domain.xml (see Ldap.vb) by scope, LDAP filter and sort.
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.Collections.Specialized
Imports System.Linq

Namespace System.DirectoryServices
    Public Enum SearchScope
        Base
        OneLevel
        Subtree
    End Enum

    Public Enum SortDirection
        Ascending
        Descending
    End Enum

    Public Class SortOption
        Public Property PropertyName As String
        Public Property Direction As SortDirection
    End Class

    Public Class DirectorySearcher
        Implements IDisposable
        Private ReadOnly _root As DirectoryEntry

        Public Sub New(searchRoot As DirectoryEntry)
            _root = searchRoot
        End Sub

        Public ReadOnly Property PropertiesToLoad As New StringCollection
        ''' <summary>
        ''' Ignored in this stub, which returns every match at once; the real searcher uses it to
        ''' request paged results from the server.
        ''' </summary>
        Public Property PageSize As Integer
        Public Property SearchScope As SearchScope = SearchScope.Subtree
        Public Property Filter As String = "(objectClass=*)"
        Public ReadOnly Property Sort As New SortOption

        Public Function FindAll() As SearchResultCollection
            Dim doc = Ldap.Load()
            Ldap.Find(doc, _root.Dn)
            Dim found = From e In doc.Root.Elements("entry")
                        Let dn = Ldap.DnOf(e), pc = Ldap.Props(e)
                        Where dn <> "" AndAlso Ldap.InScope(dn, _root.Dn, SearchScope) AndAlso Ldap.Matches(Filter, 0, pc)
                        Select New SearchResult(pc, PropertiesToLoad)
            If Not String.IsNullOrEmpty(Sort.PropertyName) Then
                Dim key = Function(r As SearchResult) If(r.All.Contains(Sort.PropertyName), r.All(Sort.PropertyName)(0), Nothing)
                Dim cmp = Comparer(Of Object).Create(Function(x, y) If(x IsNot Nothing AndAlso y IsNot Nothing AndAlso x.GetType() Is y.GetType() AndAlso TypeOf x IsNot String, DirectCast(x, IComparable).CompareTo(y), String.Compare(CStr(x), CStr(y), StringComparison.CurrentCultureIgnoreCase)))
                found = If(Sort.Direction = SortDirection.Ascending, found.OrderBy(key, cmp), found.OrderByDescending(key, cmp))
            End If
            Return New SearchResultCollection(found.ToList())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class SearchResult
        Friend ReadOnly All As PropertyCollection

        Friend Sub New(pc As PropertyCollection, load As StringCollection)
            All = pc
            For Each kv In pc.Values
                If load.Count = 0 OrElse load.Cast(Of String).Contains(kv.Key, StringComparer.OrdinalIgnoreCase) Then Properties.Add(kv.Key, New ResultPropertyValueCollection(kv.Value))
            Next
        End Sub

        Public ReadOnly Property Properties As New ResultPropertyCollection

        Public Function GetDirectoryEntry() As DirectoryEntry
            Return New DirectoryEntry("LDAP://" & CStr(All("distinguishedName")(0)))
        End Function
    End Class

    Public Class SearchResultCollection
        Inherits ReadOnlyCollection(Of SearchResult)
        Implements IDisposable

        Friend Sub New(results As IList(Of SearchResult))
            MyBase.New(results)
        End Sub

        ''' <summary>
        ''' Empty here; the real collection releases its native search handle on Dispose.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ResultPropertyCollection
        Inherits Dictionary(Of String, ResultPropertyValueCollection)

        Public Sub New()
            MyBase.New(StringComparer.OrdinalIgnoreCase)
        End Sub

        Public Function Contains(propertyName As String) As Boolean
            Return ContainsKey(propertyName)
        End Function
    End Class

    Public Class ResultPropertyValueCollection
        Inherits ReadOnlyCollection(Of Object)

        Friend Sub New(values As IList(Of Object))
            MyBase.New(values)
        End Sub
    End Class
End Namespace
