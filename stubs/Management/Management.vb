' Stand-in for System.Management (WMI): scopes, WQL queries, objects and their methods, answered from the
' stand-in computer (StandIn.Computer) that the scope names. Only the members the program uses.
Imports System.Collections
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports StandIn

Namespace System.Management
    Public Enum AuthenticationLevel
        Unchanged = -1
        [Default] = 0
        None = 1
        Connect = 2
        [Call] = 3
        Packet = 4
        PacketIntegrity = 5
        PacketPrivacy = 6
    End Enum

    Public Enum ImpersonationLevel
        [Default] = 0
        Anonymous = 1
        Identify = 2
        Impersonate = 3
        [Delegate] = 4
    End Enum

    Public Enum ManagementStatus
        NoError = 0
        Failed = &H80041001
        NotFound = &H80041002
        AccessDenied = &H80041003
        InvalidParameter = &H80041008
        NotSupported = &H8004100C
        InvalidNamespace = &H8004100E
        InvalidClass = &H80041010
        InvalidQuery = &H80041017
        InvalidMethod = &H8004102E
    End Enum

    Public Class ManagementException
        Inherits SystemException
        Private ReadOnly _code As ManagementStatus

        Friend Sub New(code As ManagementStatus, message As String)
            MyBase.New(message)
            _code = code
            HResult = code
        End Sub

        Public ReadOnly Property ErrorCode As ManagementStatus
            Get
                Return _code
            End Get
        End Property
    End Class

    Public Class ConnectionOptions
        Public Property EnablePrivileges As Boolean
        Public Property Authentication As AuthenticationLevel = AuthenticationLevel.Unchanged
        Public Property Impersonation As ImpersonationLevel = ImpersonationLevel.Impersonate
        Public Property Username As String
        Public Property Password As String
    End Class

    ''' <summary>
    ''' Carries no settings here, unlike the System.Management class, which holds a timeout and
    ''' qualifier options.
    ''' </summary>
    Public Class ObjectGetOptions
    End Class

    Public Class InvokeMethodOptions
    End Class

    Public Class EnumerationOptions
        Public Property ReturnImmediately As Boolean = True
    End Class

    Public Class ObjectQuery
        Public Property QueryString As String

        Public Sub New()
        End Sub

        Public Sub New(query As String)
            QueryString = query
        End Sub
    End Class

    Public Class SelectQuery
        Inherits ObjectQuery

        Public Sub New(query As String)
            MyBase.New(query)
        End Sub
    End Class

    ' \\SERVER\namespace:Class.Key="value",... ; a bare name is a class, a bare \\SERVER\namespace a namespace.
    Public Class ManagementPath
        Private _path As String
        Friend Server As String, NamespacePath As String, ClassName As String
        Friend ReadOnly Keys As New Dictionary(Of String, String)(Computer.Ci)

        Public Sub New()
            Me.New("")
        End Sub

        Public Sub New(path As String)
            Me.Path = path
        End Sub

        Public Property Path As String
            Get
                Return _path
            End Get
            Set(value As String)
                _path = If(value, "")
                Server = Nothing : NamespacePath = Nothing : ClassName = Nothing : Keys.Clear()
                Dim rest = _path
                If rest.StartsWith("\\") Then
                    Dim i = (rest & "\").IndexOf("\"c, 2)
                    Server = rest.Substring(2, i - 2)
                    rest = rest.Substring(Math.Min(i + 1, rest.Length))
                End If
                Dim c = rest.IndexOf(":"c)
                If c >= 0 Then
                    NamespacePath = rest.Substring(0, c)
                    rest = rest.Substring(c + 1)
                ElseIf Server IsNot Nothing OrElse rest.Contains("\") Then
                    NamespacePath = rest
                    rest = ""
                End If
                If rest = "" Then Return
                Dim m = Regex.Match(rest, "^(\w+)(?:=@|\.(.*))?$")
                ClassName = m.Groups(1).Value
                For Each k As Match In Regex.Matches(m.Groups(2).Value, "(\w+)=(?:""((?:[^""\\]|\\.)*)""|([^,]*))")
                    Keys(k.Groups(1).Value) = Regex.Replace(k.Groups(2).Value & k.Groups(3).Value, "\\(.)", "$1")
                Next
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return _path
        End Function
    End Class

    Public Class ManagementScope
        Public Property Path As ManagementPath
        Public Property Options As ConnectionOptions
        Private _connected As Boolean

        Public Sub New()
            Me.New("\\.\root\cimv2")
        End Sub

        Public Sub New(path As String)
            Me.New(path, Nothing)
        End Sub

        Public Sub New(path As String, options As ConnectionOptions)
            Me.Path = New ManagementPath(path)
            Me.Options = If(options, New ConnectionOptions)
        End Sub

        Friend ReadOnly Property NamespacePath As String
            Get
                Return If(Path.NamespacePath, "root\cimv2")
            End Get
        End Property

        Public ReadOnly Property IsConnected As Boolean
            Get
                Return _connected
            End Get
        End Property

        Public Sub Connect()
            Open()
        End Sub

        ' The computer this scope names; throws as WMI does when it does not answer or lacks the namespace.
        Friend Function Open() As Computer
            Dim c = Computer.Open(Path.Server)
            If c Is Nothing Then Throw New COMException("The RPC server is unavailable. (Exception from HRESULT: 0x800706BA)", &H800706BA)
            If Not c.Has(NamespacePath) Then Throw New ManagementException(ManagementStatus.InvalidNamespace, "Invalid namespace ")
            _connected = True
            Return c
        End Function
    End Class

    Public Class PropertyData
        Private ReadOnly _owner As ManagementBaseObject

        Friend Sub New(owner As ManagementBaseObject, name As String)
            _owner = owner
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String

        Public Property Value As Object
            Get
                Return _owner(Name)
            End Get
            Set(v As Object)
                _owner(Name) = v
            End Set
        End Property
    End Class

    Public Class PropertyDataCollection
        Private ReadOnly _owner As ManagementBaseObject

        Friend Sub New(owner As ManagementBaseObject)
            _owner = owner
        End Sub

        ''' <summary>
        ''' Any name yields a PropertyData here, and reading one the object lacks gives Nothing;
        ''' System.Management throws a ManagementException (not found) for a property that does not
        ''' exist.
        ''' </summary>
        Default Public ReadOnly Property Item(name As String) As PropertyData
            Get
                Return New PropertyData(_owner, name)
            End Get
        End Property
    End Class

    Public Class ManagementBaseObject
        Implements IDisposable
        Friend ReadOnly Values As New Dictionary(Of String, Object)(Computer.Ci)

        Friend Overridable Sub Load()
        End Sub

        ''' <summary>
        ''' A missing property reads as Nothing and writing one adds it, whereas System.Management
        ''' throws ManagementException with NotFound for a property the object does not have.
        ''' </summary>
        Default Public Property Item(propertyName As String) As Object
            Get
                Load()
                Return Computer.Value(Values, propertyName)
            End Get
            Set(value As Object)
                Load()
                Values(propertyName) = value
            End Set
        End Property

        Public ReadOnly Property Properties As PropertyDataCollection
            Get
                Return New PropertyDataCollection(Me)
            End Get
        End Property

        Public Sub SetPropertyValue(propertyName As String, propertyValue As Object)
            Me(propertyName) = propertyValue
        End Sub

        ''' <summary>
        ''' Releases nothing here; in System.Management, Dispose frees the underlying WMI object.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ' A WMI instance (bound to a live instance of the stand-in computer) or, as ManagementClass, a class.
    Public Class ManagementObject
        Inherits ManagementBaseObject
        Private _path As ManagementPath
        Private _live As Dictionary(Of String, Object)
        Public Property Scope As ManagementScope

        Public Sub New()
            Me.New("")
        End Sub

        Public Sub New(path As String)
            SetPath(New ManagementPath(path))
        End Sub

        Friend Sub New(scope As ManagementScope, className As String, live As Dictionary(Of String, Object), values As IEnumerable(Of KeyValuePair(Of String, Object)))
            Me.Scope = scope
            _path = New ManagementPath(className)
            _live = live
            For Each p In values
                Me.Values(p.Key) = p.Value
            Next
        End Sub

        Friend Sub SetPath(path As ManagementPath)
            _path = path
            Scope = New ManagementScope("\\" & If(path.Server, ".") & "\" & If(path.NamespacePath, "root\cimv2"))
        End Sub

        ' A path naming an instance binds on first use, loading its properties.
        Friend Overrides Sub Load()
            If _live IsNot Nothing OrElse _path.Keys.Count = 0 Then Return
            Dim c = Scope.Open()
            SyncLock c
                If Not c.Has(Scope.NamespacePath, _path.ClassName) Then Throw New ManagementException(ManagementStatus.InvalidClass, "Invalid class ")
                _live = c.Instances(Scope.NamespacePath, _path.ClassName).FirstOrDefault(
                    Function(o) _path.Keys.All(Function(k) o.ContainsKey(k.Key) AndAlso Computer.Ci.Equals(Convert.ToString(o(k.Key), CultureInfo.InvariantCulture), k.Value)))
                If _live Is Nothing Then Throw New ManagementException(ManagementStatus.NotFound, "Not found ")
                For Each p In _live
                    Values(p.Key) = p.Value
                Next
            End SyncLock
        End Sub

        Public Function GetMethodParameters(methodName As String) As ManagementBaseObject
            Dim names = Methods.Parameters(_path.ClassName, methodName)
            Dim p As New ManagementBaseObject
            For Each n In names
                p.Values(n) = Nothing
            Next
            Return p
        End Function

        ''' <summary>
        ''' The options argument is ignored here.
        ''' </summary>
        Public Function InvokeMethod(methodName As String, inParameters As ManagementBaseObject, options As InvokeMethodOptions) As ManagementBaseObject
            Load()
            Dim c = Scope.Open()
            SyncLock c
                Return Methods.Invoke(c, Scope.NamespacePath, _path.ClassName, _live, methodName, If(inParameters, New ManagementBaseObject))
            End SyncLock
        End Function

        ''' <summary>
        ''' Out-parameter values are not copied back into args here as System.Management does; only
        ''' ReturnValue is returned.
        ''' </summary>
        Public Function InvokeMethod(methodName As String, args As Object()) As Object
            Dim p = GetMethodParameters(methodName)
            Dim names = Methods.Parameters(_path.ClassName, methodName)
            For i = 0 To Math.Min(names.Length, If(args, {}).Length) - 1
                p(names(i)) = args(i)
            Next
            Return InvokeMethod(methodName, p, Nothing)("ReturnValue")
        End Function

        ' Writes the changed properties back to the computer.
        Public Function Put() As ManagementPath
            Load()
            Dim c = Scope.Open()
            SyncLock c
                For Each p In Values
                    _live(p.Key) = p.Value
                Next
                c.Save()
            End SyncLock
            Return _path
        End Function
    End Class

    Public Class ManagementClass
        Inherits ManagementObject

        Public Sub New()
        End Sub

        Public Sub New(path As String)
            MyBase.New(path)
        End Sub

        ''' <summary>
        ''' The options argument is ignored here.
        ''' </summary>
        Public Sub New(scope As ManagementScope, path As ManagementPath, options As ObjectGetOptions)
            SetPath(path)
            Me.Scope = scope
        End Sub
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable
        Private ReadOnly _scope As ManagementScope, _computer As Computer, _query As String

        Friend Sub New(scope As ManagementScope, computer As Computer, query As String)
            _scope = scope : _computer = computer : _query = query
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Items().Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items().GetEnumerator()
        End Function

        ''' <summary>
        ''' Runs the query again on every call, so Count and each enumeration build fresh objects;
        ''' System.Management executes the query inside Get.
        ''' </summary>
        Private Function Items() As List(Of ManagementObject)
            SyncLock _computer
                Return Wql.Run(_scope, _computer, _query)
            End SyncLock
        End Function
    End Class

    Public Class ManagementObjectSearcher
        Public Property Scope As ManagementScope = New ManagementScope
        Public Property Query As ObjectQuery
        Public Property Options As New EnumerationOptions

        Public Sub New()
        End Sub

        Public Sub New(queryString As String)
            Query = New ObjectQuery(queryString)
        End Sub

        ' Connects now; the query runs when the collection is enumerated.
        Public Function [Get]() As ManagementObjectCollection
            Return New ManagementObjectCollection(Scope, Scope.Open(), Query.QueryString)
        End Function
    End Class

    Public NotInheritable Class ManagementDateTimeConverter
        Private Sub New()
        End Sub

        ' DMTF yyyymmddHHMMSS.mmmmmmsUUU (UUU: minutes from UTC) to local time.
        Public Shared Function ToDateTime(dmtfDate As String) As DateTime
            ' Fields written as asterisks, which System.Management accepts for unspecified parts,
            ' fail to parse here and throw.
            If dmtfDate Is Nothing OrElse dmtfDate.Length <> 25 Then Throw New ArgumentOutOfRangeException(NameOf(dmtfDate))
            Dim d = DateTime.ParseExact(dmtfDate.Substring(0, 14), "yyyyMMddHHmmss", CultureInfo.InvariantCulture).AddTicks(CLng(dmtfDate.Substring(15, 6)) * 10)
            Return DateTime.SpecifyKind(d.AddMinutes(-CInt(dmtfDate.Substring(21))), DateTimeKind.Utc).ToLocalTime()
        End Function
    End Class

    ' WQL: select * | p1, p2 from Class [where p = 'x' and (q <> 3 or r is null) ...]
    Friend NotInheritable Class Wql
        Private Shared ReadOnly NullLiteral As New Object
        Private ReadOnly T As List(Of String)
        Private I As Integer

        Private Sub New(text As String)
            T = Regex.Matches(If(text, ""), "'(?:[^'\\]|\\.)*'|""(?:[^""\\]|\\.)*""|<>|!=|<=|>=|[=<>(),*]|[^\s=<>!(),'""]+").Cast(Of Match).Select(Function(m) m.Value).ToList()
        End Sub

        Friend Shared Function Run(scope As ManagementScope, c As Computer, text As String) As List(Of ManagementObject)
            Dim q As New Wql(text)
            q.Expect("select")
            Dim props As New List(Of String)
            Do
                props.Add(q.Take())
            Loop While q.Accept(",")
            q.Expect("from")
            Dim cls = q.Take()
            Dim cond As Func(Of Dictionary(Of String, Object), Boolean) = Function(o) True
            If q.Accept("where") Then cond = q.OrExpr()
            If q.I < q.T.Count Then Throw Invalid()
            If Not c.Has(scope.NamespacePath, cls) Then Throw New ManagementException(ManagementStatus.InvalidClass, "Invalid class ")
            Return c.Instances(scope.NamespacePath, cls).Where(cond).Select(Function(o) New ManagementObject(scope, cls, o,
                o.Where(Function(p) props(0) = "*" OrElse props.Contains(p.Key, Computer.Ci)))).ToList()
        End Function

        Private Shared Function Invalid() As Exception
            Return New ManagementException(ManagementStatus.InvalidQuery, "Invalid query ")
        End Function

        Private Function Take() As String
            If I >= T.Count Then Throw Invalid()
            I += 1
            Return T(I - 1)
        End Function

        Private Function Accept(word As String) As Boolean
            If I < T.Count AndAlso Computer.Ci.Equals(T(I), word) Then I += 1 : Return True
            Return False
        End Function

        Private Sub Expect(word As String)
            If Not Accept(word) Then Throw Invalid()
        End Sub

        Private Function OrExpr() As Func(Of Dictionary(Of String, Object), Boolean)
            Dim e = AndExpr()
            While Accept("or")
                e = Join(e, AndExpr(), True)
            End While
            Return e
        End Function

        Private Function AndExpr() As Func(Of Dictionary(Of String, Object), Boolean)
            Dim e = Primary()
            While Accept("and")
                e = Join(e, Primary(), False)
            End While
            Return e
        End Function

        Private Shared Function Join(a As Func(Of Dictionary(Of String, Object), Boolean), b As Func(Of Dictionary(Of String, Object), Boolean), isOr As Boolean) As Func(Of Dictionary(Of String, Object), Boolean)
            Return Function(o) If(isOr, a(o) OrElse b(o), a(o) AndAlso b(o))
        End Function

        Private Function Primary() As Func(Of Dictionary(Of String, Object), Boolean)
            If Accept("(") Then
                Dim e = OrExpr()
                Expect(")")
                Return e
            End If
            If Accept("not") Then
                Dim e = Primary()
                Return Function(o) Not e(o)
            End If
            Dim name = Take()
            If Accept("is") Then
                Dim neg = Accept("not")
                Expect("null")
                Return Function(o) (Computer.Value(o, name) Is Nothing) Xor neg
            End If
            Dim op = Take()
            ' Other WQL operators, such as LIKE and ISA, are rejected here as an invalid query.
            If Not {"=", "<>", "!=", "<", ">", "<=", ">="}.Contains(op) Then Throw Invalid()
            Dim lit = Literal(Take())
            Return Function(o) Test(Computer.Value(o, name), op, lit)
        End Function

        Private Shared Function Literal(s As String) As Object
            If s.StartsWith("'") OrElse s.StartsWith("""") Then Return Regex.Replace(s.Substring(1, s.Length - 2), "\\(.)", "$1")
            If Computer.Ci.Equals(s, "null") Then Return NullLiteral
            If Computer.Ci.Equals(s, "true") OrElse Computer.Ci.Equals(s, "false") Then Return Computer.Ci.Equals(s, "true")
            Dim d As Decimal
            If Decimal.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return d
            Throw Invalid()
        End Function

        ' WQL comparison: Null matches only "= NULL" / "<> NULL"; numbers and booleans compare by value, strings ignoring case.
        Private Shared Function Test(v As Object, op As String, lit As Object) As Boolean
            If lit Is NullLiteral Then Return If(op = "=", v Is Nothing, (op = "<>" OrElse op = "!=") AndAlso v IsNot Nothing)
            If v Is Nothing OrElse TypeOf v Is Array Then Return False
            Dim s = Convert.ToString(lit, CultureInfo.InvariantCulture), c As Integer
            If TypeOf v Is Boolean Then
                Dim b As Boolean, d As Decimal
                If Not Boolean.TryParse(s, b) Then
                    If Not Decimal.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return False
                    b = d <> 0
                End If
                c = CBool(v).CompareTo(b)
            ElseIf TypeOf v IsNot String Then
                Dim d As Decimal
                If Not Decimal.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return False
                c = Convert.ToDecimal(v).CompareTo(d)
            Else
                c = String.Compare(CStr(v), s, StringComparison.OrdinalIgnoreCase)
            End If
            Select Case op
                Case "=" : Return c = 0
                Case "<", ">" : Return Math.Sign(c) = If(op = "<", -1, 1)
                Case "<=" : Return c <= 0
                Case ">=" : Return c >= 0
                Case Else : Return c <> 0
            End Select
        End Function
    End Class
End Namespace
