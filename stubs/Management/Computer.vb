' Stand-in for a remote Windows computer: the shared core of the stand-in network (its WMI data and registry).
' A computer answers when computers/<NAME>/ exists under the folder in env var PRIRATOR_NETWORK (unset: none does).
' wmi.xml: <wmi><namespace path="root\cimv2"><class name="Win32_Process" uint32="ProcessId Priority" boolean="...">
'            <instance Name="lsass.exe" ProcessId="612"><IPAddress>a</IPAddress><IPAddress>b</IPAddress></instance></class>
'   Scalars are attributes, arrays are repeated child elements; absent = Null. Properties are strings unless a
'   class attribute named by a CIM type (boolean, uint8..uint64, sint8..sint64, real32, real64) lists them.
' registry.xml: <registry><key path="HKEY_LOCAL_MACHINE\SOFTWARE\X"><value name="V" type="uint32">1</value></key>
'   (type string = REG_SZ, uint32 = REG_DWORD, child <item>s = REG_MULTI_SZ; parent keys are implied).
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports System.Xml.Linq

Namespace StandIn
    Public NotInheritable Class Computer
        Private Shared ReadOnly Cache As New Dictionary(Of String, Computer)(StringComparer.OrdinalIgnoreCase)
        Private Shared ReadOnly TypeNames As String() = {"string", "boolean", "uint8", "sint8", "uint16", "sint16", "uint32", "sint32", "uint64", "sint64", "real32", "real64"}
        Private Shared ReadOnly Types As Type() = {GetType(String), GetType(Boolean), GetType(Byte), GetType(SByte), GetType(UShort), GetType(Short), GetType(UInteger), GetType(Integer), GetType(ULong), GetType(Long), GetType(Single), GetType(Double)}
        Friend Shared ReadOnly Ci As StringComparer = StringComparer.OrdinalIgnoreCase
        Private ReadOnly _name As String, _folder As String
        Private _stamp As String
        Private ReadOnly Data As New Dictionary(Of String, Dictionary(Of String, List(Of Dictionary(Of String, Object))))(Ci)
        Friend ReadOnly Registry As New Dictionary(Of String, Dictionary(Of String, Object))(Ci)

        Public ReadOnly Property Name As String
            Get
                Return _name
            End Get
        End Property

        Public ReadOnly Property Folder As String
            Get
                Return _folder
            End Get
        End Property

        ' Nothing when the computer does not answer. No name, ".", localhost or this host's name: the local machine.
        Public Shared Function Open(name As String) As Computer
            Dim net = Environment.GetEnvironmentVariable("PRIRATOR_NETWORK")
            If String.IsNullOrEmpty(net) OrElse Not Directory.Exists(Path.Combine(net, "computers")) Then Return Nothing
            name = If(name, "").Trim().TrimStart("\"c)
            If name = "" OrElse name = "." OrElse name = "127.0.0.1" OrElse Ci.Equals(name, Environment.MachineName) Then name = "localhost"
            Dim dir = Directory.GetDirectories(Path.Combine(net, "computers")).FirstOrDefault(Function(d) Ci.Equals(Path.GetFileName(d), name))
            If dir Is Nothing Then Return Nothing
            SyncLock Cache
                Dim c As Computer = Nothing
                If Not Cache.TryGetValue(dir, c) OrElse c._stamp <> StampOf(dir) Then
                    c = New Computer(dir)
                    Cache(dir) = c
                End If
                Return c
            End SyncLock
        End Function

        Private Shared Function StampOf(dir As String) As String
            Return File.GetLastWriteTimeUtc(Path.Combine(dir, "wmi.xml")).Ticks & "/" & File.GetLastWriteTimeUtc(Path.Combine(dir, "registry.xml")).Ticks
        End Function

        Private Sub New(dir As String)
            _folder = Path.GetFullPath(dir)
            _name = Path.GetFileName(dir).ToUpperInvariant()
            Dim f = Path.Combine(dir, "wmi.xml")
            If File.Exists(f) Then
                For Each ns In XDocument.Load(f).Root.Elements("namespace")
                    If ns.Elements.Count = 0 Then Instances(ns.@path, Nothing)
                    For Each c In ns.Elements("class")
                        Dim kinds As New Dictionary(Of String, String)(Ci)
                        For Each a In c.Attributes().Where(Function(x) x.Name <> "name")
                            For Each p In a.Value.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                                kinds(p) = a.Name.LocalName
                            Next
                        Next
                        Dim l = Instances(ns.@path, c.@name)
                        For Each i In c.Elements("instance")
                            Dim o As New Dictionary(Of String, Object)(Ci)
                            For Each a In i.Attributes()
                                o(a.Name.LocalName) = Parse(TypeFor(kinds, a.Name.LocalName), {a.Value}, False)
                            Next
                            For Each g In i.Elements().GroupBy(Function(x) x.Name.LocalName)
                                o(g.Key) = Parse(TypeFor(kinds, g.Key), g.Select(Function(x) x.Value).ToArray(), True)
                            Next
                            l.Add(o)
                        Next
                    Next
                Next
            End If
            f = Path.Combine(dir, "registry.xml")
            If File.Exists(f) Then
                For Each k In XDocument.Load(f).Root.Elements("key")
                    Dim vals = RegKey(k.@path, True)
                    For Each v In k.Elements("value")
                        Dim items = v.Elements("item").Select(Function(x) x.Value).ToArray()
                        vals(v.@name) = Parse(TypeFor(Nothing, v.@type), If(items.Length > 0, items, {v.Value}), items.Length > 0)
                    Next
                Next
            End If
            _stamp = StampOf(dir)
        End Sub

        Private Shared Function TypeFor(map As Dictionary(Of String, String), key As String) As Type
            Dim t As String = key
            If map IsNot Nothing AndAlso Not map.TryGetValue(key, t) Then t = "string"
            Return Types(Math.Max(0, Array.IndexOf(TypeNames, t)))
        End Function

        Private Shared Function Parse(ty As Type, s As String(), isArray As Boolean) As Object
            If Not isArray Then Return Convert.ChangeType(s(0), ty, CultureInfo.InvariantCulture)
            Dim a = Array.CreateInstance(ty, s.Length)
            For i = 0 To s.Length - 1
                a.SetValue(Convert.ChangeType(s(i), ty, CultureInfo.InvariantCulture), i)
            Next
            Return a
        End Function

        ' The live instances of a class (created empty when the class is new).
        Public Function Instances(namespacePath As String, className As String) As List(Of Dictionary(Of String, Object))
            Dim ns = namespacePath.Replace("/"c, "\"c).Trim("\"c)
            Dim classes As Dictionary(Of String, List(Of Dictionary(Of String, Object))) = Nothing
            ' Looking up a namespace creates it here, and looking up a class creates that too.
            ' After that, Has reports them as present and a query gets an empty list. Real WMI
            ' instead answers an unknown namespace or class with an invalid namespace or invalid
            ' class error.
            If Not Data.TryGetValue(ns, classes) Then
                classes = New Dictionary(Of String, List(Of Dictionary(Of String, Object)))(Ci)
                Data(ns) = classes
            End If
            If className Is Nothing Then Return Nothing
            Dim l As List(Of Dictionary(Of String, Object)) = Nothing
            If Not classes.TryGetValue(className, l) Then
                l = New List(Of Dictionary(Of String, Object))
                classes(className) = l
            End If
            Return l
        End Function

        ' Whether the namespace (and the class, when given) exists.
        Friend Function Has(namespacePath As String, Optional className As String = Nothing) As Boolean
            Dim classes As Dictionary(Of String, List(Of Dictionary(Of String, Object))) = Nothing
            Return Data.TryGetValue(namespacePath.Replace("/"c, "\"c).Trim("\"c), classes) AndAlso (className Is Nothing OrElse classes.ContainsKey(className))
        End Function

        ' The values of a registry key (full path, root spelled out); Nothing when absent and not created.
        Friend Function RegKey(keyPath As String, create As Boolean) As Dictionary(Of String, Object)
            keyPath = keyPath.Trim("\"c)
            Dim v As Dictionary(Of String, Object) = Nothing
            ' Keys are matched only by their exact full path. The parent of a listed key has no
            ' entry of its own, so it gives Nothing unless it is listed itself or create is set.
            ' In the Windows registry, every ancestor of an existing key exists.
            If Not Registry.TryGetValue(keyPath, v) AndAlso create Then
                v = New Dictionary(Of String, Object)(Ci)
                Registry(keyPath) = v
            End If
            Return v
        End Function

        Public Sub Save()
            SyncLock Cache
                Dim w As New XElement("wmi")
                For Each ns In Data
                    Dim nx As New XElement("namespace", New XAttribute("path", ns.Key))
                    For Each c In ns.Value
                        Dim cx As New XElement("class", New XAttribute("name", c.Key))
                        For Each t In c.Value.SelectMany(Function(o) o).Where(Function(p) p.Value IsNot Nothing).
                                GroupBy(Function(p) TypeName(p.Value)).Where(Function(g) g.Key <> "string")
                            cx.Add(New XAttribute(t.Key, String.Join(" ", t.Select(Function(p) p.Key).Distinct(Ci))))
                        Next
                        For Each o In c.Value
                            Dim ix As New XElement("instance")
                            For Each p In o.Where(Function(x) x.Value IsNot Nothing)
                                If IsArr(p.Value) Then
                                    ix.Add(CType(p.Value, Array).Cast(Of Object).Select(Function(v) New XElement(p.Key, Str(v))))
                                Else
                                    ix.SetAttributeValue(p.Key, Str(p.Value))
                                End If
                            Next
                            cx.Add(ix)
                        Next
                        nx.Add(cx)
                    Next
                    w.Add(nx)
                Next
                w.Save(Path.Combine(_folder, "wmi.xml"))
                If Registry.Count > 0 Then
                    Dim r As New XElement("registry")
                    For Each k In Registry
                        r.Add(New XElement("key", New XAttribute("path", k.Key), k.Value.Select(Function(v) New XElement("value",
                            New XAttribute("name", v.Key), If(TypeName(v.Value) = "string", Nothing, New XAttribute("type", TypeName(v.Value))),
                            If(IsArr(v.Value), CObj(CType(v.Value, Array).Cast(Of Object).Select(Function(i) New XElement("item", Str(i)))), Str(v.Value))))))
                    Next
                    r.Save(Path.Combine(_folder, "registry.xml"))
                End If
                _stamp = StampOf(_folder)
            End SyncLock
        End Sub

        ' A property of an instance, Nothing (Null) when absent.
        Friend Shared Function Value(o As Dictionary(Of String, Object), name As String) As Object
            Dim v As Object = Nothing
            o.TryGetValue(name, v)
            Return v
        End Function

        Private Shared Function IsArr(v As Object) As Boolean
            Return TypeOf v Is Array
        End Function

        Private Shared Function TypeName(v As Object) As String
            Return TypeNames(Math.Max(0, Array.IndexOf(Types, If(IsArr(v), v.GetType().GetElementType(), v.GetType()))))
        End Function

        Private Shared Function Str(v As Object) As String
            Return If(TypeOf v Is Boolean, v.ToString().ToLowerInvariant(), Convert.ToString(v, CultureInfo.InvariantCulture))
        End Function
    End Class
End Namespace
