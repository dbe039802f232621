' Stand-in for System.DirectoryServices.DirectoryEntry: LDAP:// over domain.xml (see Ldap.vb) and
' WinNT:// over a stand-in computer's Win32_UserAccount / Win32_Group / Win32_GroupUser instances.
Imports System.Collections
Imports System.Collections.Generic
Imports System.Linq
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

Namespace System.DirectoryServices
    Public Class DirectoryEntry
        Implements IDisposable
        Private ReadOnly _path As String
        Private _props As PropertyCollection
        Private _children As DirectoryEntries

        Public Sub New(path As String)
            _path = path
        End Sub

        ' Wraps a member object returned by Invoke("members").
        Public Sub New(adsObject As Object)
            ' Only accepts another DirectoryEntry and copies its path, throwing
            ' InvalidCastException on anything else; the real constructor wraps a native ADSI COM
            ' object, such as those a group's "members" call returns.
            Me.New(DirectCast(adsObject, DirectoryEntry).Path)
        End Sub

        Public ReadOnly Property Path As String
            Get
                Return _path
            End Get
        End Property

        Private ReadOnly Property WinNT As Boolean
            Get
                Return _path.StartsWith("WinNT://", StringComparison.OrdinalIgnoreCase)
            End Get
        End Property

        ' After the provider prefix: a DN ("" for RootDSE), or NAME[/OBJECT][,class].
        Private ReadOnly Property Body As String
            Get
                Dim b = _path.Substring(_path.IndexOf("://") + 3)
                Return If(WinNT, b.Split(","c)(0), If(b.Equals("RootDSE", StringComparison.OrdinalIgnoreCase), "", b))
            End Get
        End Property

        Friend ReadOnly Property Dn As String
            Get
                Return Ldap.Norm(Body)
            End Get
        End Property

        Public ReadOnly Property Name As String
            Get
                Return If(WinNT, Body.Substring(Body.LastIndexOf("/"c) + 1), Body.Split(","c)(0).Trim())
            End Get
        End Property

        Public ReadOnly Property Parent As DirectoryEntry
            Get
                Dim b = Body
                Return New DirectoryEntry(If(WinNT, "WinNT://" & b.Substring(0, Math.Max(0, b.LastIndexOf("/"c))), "LDAP://" & b.Substring(b.IndexOf(","c) + 1).TrimStart()))
            End Get
        End Property

        ' LDAP: the entry's most specific objectClass. WinNT: the ",class" of the path, else Computer.
        Public ReadOnly Property SchemaClassName As String
            Get
                If Not WinNT Then Return CStr(Properties("objectClass")(Properties("objectClass").Count - 1))
                Dim c = If(_path.Contains(","), _path.Substring(_path.LastIndexOf(","c) + 1).Trim(), "computer")
                Return Char.ToUpperInvariant(c(0)) & c.Substring(1).ToLowerInvariant()
            End Get
        End Property

        Public ReadOnly Property Properties As PropertyCollection
            Get
                If _props Is Nothing Then _props = Ldap.Props(Ldap.Find(Ldap.Load(), Dn))
                Return _props
            End Get
        End Property

        Public ReadOnly Property Children As DirectoryEntries
            Get
                If _children Is Nothing Then _children = New DirectoryEntries(Me)
                Return _children
            End Get
        End Property

        Private Function Host() As StandIn.Computer
            Dim c = StandIn.Computer.Open(Body.Split("/"c)(0))
            If c Is Nothing Then Throw New COMException("The network path was not found.", &H80070035)
            Return c
        End Function

        ' The computer's own accounts of a class (Win32_UserAccount or Win32_Group).
        Private Shared Function Accounts(c As StandIn.Computer, cls As String) As IEnumerable(Of Dictionary(Of String, Object))
            Return c.Instances("root\cimv2", cls).Where(Function(a) String.Equals(CStr(a("Domain")), c.Name, StringComparison.OrdinalIgnoreCase))
        End Function

        Private Function Account(c As StandIn.Computer, cls As String, notFound As String, code As Integer) As Dictionary(Of String, Object)
            Dim a = Accounts(c, cls).FirstOrDefault(Function(x) String.Equals(CStr(x("Name")), Name, StringComparison.OrdinalIgnoreCase))
            If a Is Nothing Then Throw New COMException(notFound, code)
            Return a
        End Function

        ''' <summary>
        ''' Looks up a computer named by the path for every entry, LDAP ones included, and lists
        ''' only that computer's user and group accounts; the real Children of an LDAP entry
        ''' enumerate its child objects in the directory.
        ''' </summary>
        Friend Function ChildEntries(filter As List(Of String)) As IEnumerable
            Dim c = Host()
            Return (From cls In {"User", "Group"} Where filter.Count = 0 OrElse filter.Contains(cls, StringComparer.OrdinalIgnoreCase)
                    From a In Accounts(c, If(cls = "User", "Win32_UserAccount", "Win32_Group"))
                    Select New DirectoryEntry("WinNT://" & c.Name & "/" & CStr(a("Name")) & "," & cls.ToLowerInvariant())).ToList()
        End Function

        ' WinNT only: "members" of a group (entries WinNT://DOMAIN/NAME,user|group), "SetPassword" of a user.
        Public Function Invoke(methodName As String, ParamArray args As Object()) As Object
            Dim c = Host()
            ' Handles just these two names; the real Invoke late-binds any method name to the
            ' native ADSI object, for LDAP paths as well.
            Select Case methodName.ToLowerInvariant()
                Case "members"
                    Account(c, "Win32_Group", "The group name could not be found.", &H800708AC)
                    Dim refs = From gu In c.Instances("root\cimv2", "Win32_GroupUser")
                               Let g = Regex.Match(CStr(gu("GroupComponent")), "Domain=""([^""]*)"",Name=""([^""]*)""")
                               Where g.Groups(1).Value.Equals(c.Name, StringComparison.OrdinalIgnoreCase) AndAlso g.Groups(2).Value.Equals(Name, StringComparison.OrdinalIgnoreCase)
                               Select Regex.Match(CStr(gu("PartComponent")), ":Win32_(\w+)\.Domain=""([^""]*)"",Name=""([^""]*)""")
                    Return refs.Select(Function(m) New DirectoryEntry("WinNT://" & m.Groups(2).Value & "/" & m.Groups(3).Value & If(m.Groups(1).Value = "Group", ",group", ",user"))).ToList()
                Case "setpassword"
                    Account(c, "Win32_UserAccount", "The user name could not be found.", &H800708AD)("Password") = CStr(args(0))
                    c.Save()
                    Return Nothing
            End Select
            Throw New COMException("Unknown name.", &H80020006)
        End Function

        ' LDAP: writes the cached properties back to domain.xml. WinNT: nothing is cached (SetPassword is immediate).
        Public Sub CommitChanges()
            If WinNT OrElse _props Is Nothing Then Return
            Dim doc = Ldap.Load()
            Ldap.Store(Ldap.Find(doc, Dn), _props)
            Ldap.Save(doc)
        End Sub

        ''' <summary>
        ''' Empty in this stub; the real Dispose releases the entry's native ADSI object.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class DirectoryEntries
        Implements IEnumerable
        Private ReadOnly _entry As DirectoryEntry

        Friend Sub New(entry As DirectoryEntry)
            _entry = entry
        End Sub

        Public ReadOnly Property SchemaFilter As New List(Of String)

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _entry.ChildEntries(SchemaFilter).GetEnumerator()
        End Function
    End Class

    Public Class PropertyCollection
        Friend ReadOnly Values As New Dictionary(Of String, PropertyValueCollection)(StringComparer.OrdinalIgnoreCase)

        ' A name without values gives an empty collection, as ADSI does.
        Default Public ReadOnly Property Item(propertyName As String) As PropertyValueCollection
            Get
                If Not Values.ContainsKey(propertyName) Then Values(propertyName) = New PropertyValueCollection
                Return Values(propertyName)
            End Get
        End Property

        Public Function Contains(propertyName As String) As Boolean
            Return Values.ContainsKey(propertyName) AndAlso Values(propertyName).Count > 0
        End Function
    End Class

    Public Class PropertyValueCollection
        Inherits List(Of Object)

        ' Nothing, the single value, or an array of all values.
        Public Property Value As Object
            Get
                Return If(Count = 0, Nothing, If(Count = 1, Item(0), ToArray()))
            End Get
            Set(v As Object)
                Clear()
                If TypeOf v Is Object() Then
                    AddRange(DirectCast(v, Object()))
                ElseIf v IsNot Nothing Then
                    Add(v)
                End If
            End Set
        End Property
    End Class
End Namespace
