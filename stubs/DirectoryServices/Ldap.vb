' Stand-in for the directory behind System.DirectoryServices' LDAP provider: the entries of
' domain.xml (folder in env var PRIRATOR_NETWORK; unset or no file = no domain).
' <domain><entry><attr name="distinguishedName">DC=x</attr><attr name="systemFlags" type="int">3</attr>
'   ... repeated attr = multi-valued; type int, long, bool, else string; the entry without
'   distinguishedName is the rootDSE.</entry></domain>
Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports System.Xml.Linq

Namespace System.DirectoryServices
    Friend Module Ldap
        Function Load() As XDocument
            Dim net = Environment.GetEnvironmentVariable("PRIRATOR_NETWORK")
            Dim f = If(String.IsNullOrEmpty(net), "", Path.Combine(net, "domain.xml"))
            If Not File.Exists(f) Then Throw New COMException("The specified domain either does not exist or could not be contacted.", &H8007054B)
            Return XDocument.Load(f)
        End Function

        Sub Save(doc As XDocument)
            doc.Save(Path.Combine(Environment.GetEnvironmentVariable("PRIRATOR_NETWORK"), "domain.xml"))
        End Sub

        ' Comparable form of a DN: no spaces around commas, lower case.
        Function Norm(dn As String) As String
            Return Regex.Replace(If(dn, ""), "\s*,\s*", ",").Trim().ToLowerInvariant()
        End Function

        Function DnOf(e As XElement) As String
            Return Norm((From a In e.Elements("attr") Where String.Equals(a.@name, "distinguishedName", StringComparison.OrdinalIgnoreCase) Select a.Value).FirstOrDefault())
        End Function

        Function Find(doc As XDocument, dn As String) As XElement
            Dim e = doc.Root.Elements("entry").FirstOrDefault(Function(x) DnOf(x) = Norm(dn))
            If e Is Nothing Then Throw New COMException("There is no such object on the server.", &H80072030)
            Return e
        End Function

        Function Props(e As XElement) As PropertyCollection
            Dim pc As New PropertyCollection
            For Each a In e.Elements("attr")
                Dim v As Object = a.Value
                Select Case a.@type
                    Case "int" : v = Integer.Parse(a.Value, CultureInfo.InvariantCulture)
                    Case "long" : v = Long.Parse(a.Value, CultureInfo.InvariantCulture)
                    Case "bool" : v = Boolean.Parse(a.Value)
                End Select
                pc(a.@name).Add(v)
            Next
            Return pc
        End Function

        Sub Store(e As XElement, pc As PropertyCollection)
            e.RemoveNodes()
            For Each kv In pc.Values
                For Each v In kv.Value
                    Dim t = If(TypeOf v Is Integer, "int", If(TypeOf v Is Long, "long", If(TypeOf v Is Boolean, "bool", Nothing)))
                    e.Add(New XElement("attr", New XAttribute("name", kv.Key), If(t Is Nothing, Nothing, New XAttribute("type", t)), Convert.ToString(v, CultureInfo.InvariantCulture)))
                Next
            Next
        End Sub

        ' Whether dn lies in the scope of base (both normalized).
        Function InScope(dn As String, base As String, scope As SearchScope) As Boolean
            If scope = SearchScope.Base OrElse dn = base Then Return scope <> SearchScope.OneLevel AndAlso dn = base
            Return dn.EndsWith("," & base) AndAlso (scope = SearchScope.Subtree OrElse dn.IndexOf(","c) = dn.Length - base.Length - 1)
        End Function

        ' Evaluates the filter that starts at f(i) ("(" ... ")"), leaving i after it.
        Function Matches(f As String, ByRef i As Integer, pc As PropertyCollection) As Boolean
            i += 1
            Dim r As Boolean
            Dim op = f(i)
            If op = "&"c OrElse op = "|"c Then
                i += 1
                r = op = "&"c
                While f(i) = "("c
                    Dim m = Matches(f, i, pc)
                    r = If(op = "&"c, r And m, r Or m)
                End While
            ElseIf op = "!"c Then
                i += 1
                r = Not Matches(f, i, pc)
            Else
                Dim j = f.IndexOf(")"c, i)
                r = Item(f.Substring(i, j - i), pc)
                i = j
            End If
            i += 1
            Return r
        End Function

        ' attr=value: * alone = present, else a wildcard pattern with \XX escapes. A non-DN
        ' objectCategory value names the class: the category DN's first RDN without hyphens.
        Private Function Item(s As String, pc As PropertyCollection) As Boolean
            Dim k = s.IndexOf("="c)
            Dim name = s.Substring(0, k).Trim(), v = s.Substring(k + 1)
            If Not pc.Contains(name) Then Return False
            If v = "*" Then Return True
            Dim rx = "^" & String.Join(".*", v.Split("*"c).Select(Function(p) Regex.Escape(Regex.Replace(p, "\\([0-9a-fA-F]{2})", Function(m) ChrW(Convert.ToInt32(m.Groups(1).Value, 16)))))) & "$"
            Dim byClass = name.Equals("objectCategory", StringComparison.OrdinalIgnoreCase) AndAlso Not v.Contains("=")
            Return pc(name).Any(Function(o) Regex.IsMatch(If(byClass, Regex.Match(CStr(o), "=([^,]*)").Groups(1).Value.Replace("-", ""), Convert.ToString(o, CultureInfo.InvariantCulture)), rx, RegexOptions.IgnoreCase))
        End Function
    End Module
End Namespace
