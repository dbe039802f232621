' Stand-in for the licence web service (SOAP LicenseIsOk, always refuses) and for the update server
' (answers the version number in version.txt beside this assembly). Both bind to loopback names only.
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports System.Net
Imports System.Text
Imports System.Threading

Public Class Servers
    Private Shared ReadOnly Listeners As New List(Of HttpListener)

    Public Shared Sub Main()
        Start()
        Console.WriteLine("Listening on http://localhost:8731/XManagerLicenseVerify.asmx and http://www.updates.example/")
        Thread.Sleep(Timeout.Infinite)
    End Sub

    Public Shared Sub Start()
        Serve("http://localhost:8731/", "text/xml; charset=utf-8", AddressOf Licence)
        Serve("http://www.updates.example/", "text/plain", Function(r) File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "version.txt")).Trim())
    End Sub

    Public Shared Sub [Stop]()
        Dim stopped = Listeners.ToArray()
        Listeners.Clear()
        For Each l In stopped
            l.Close()
        Next
    End Sub

    Private Shared Function Licence(r As HttpListenerRequest) As String
        If r.HttpMethod <> "POST" OrElse r.Url.AbsolutePath <> "/XManagerLicenseVerify.asmx" OrElse Not ("" & r.Headers("SOAPAction")).Contains("http://tempuri.org/LicenseIsOk") Then Return Nothing
        Return "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>" &
               "<LicenseIsOkResponse xmlns=""http://tempuri.org/""><LicenseIsOkResult>false</LicenseIsOkResult></LicenseIsOkResponse></soap:Body></soap:Envelope>"
    End Function

    ' answer gives the body, or Nothing for 404.
    Private Shared Sub Serve(prefix As String, contentType As String, answer As Func(Of HttpListenerRequest, String))
        Dim host = New Uri(prefix).Host
        If Not Dns.GetHostAddresses(host).All(AddressOf IPAddress.IsLoopback) Then Throw New InvalidOperationException(host & " does not resolve to loopback")
        Dim l As New HttpListener
        l.Prefixes.Add(prefix)
        l.Start()
        Listeners.Add(l)
        Dim t As New Thread(
            Sub()
                Try
                    Do
                        Dim c = l.GetContext()
                        Dim body = answer(c.Request)
                        If body Is Nothing Then
                            c.Response.StatusCode = 404
                        Else
                            Dim b = Encoding.UTF8.GetBytes(body)
                            c.Response.ContentType = contentType
                            c.Response.OutputStream.Write(b, 0, b.Length)
                        End If
                        c.Response.Close()
                    Loop
                Catch ex As Exception When Not Listeners.Contains(l)
                End Try
            End Sub) With {.IsBackground = True}
        t.Start()
    End Sub
End Class
