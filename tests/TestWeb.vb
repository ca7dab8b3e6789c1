Imports Galsato.Mark.Springfield.Libraries.PluginLibrary

''' <summary>
''' Points the program's own proxy settings at the web stand-in (stubs/web/server.py), which
''' tests/run starts on the port in WEB_STUB_PORT.
''' </summary>
Public Module TestWeb

    Public Sub UseProxy()
        Dim s As New SettingsDB
        s.SetSetting("Proxy", "ProxyUsed", "true")
        s.SetSetting("Proxy", "ProxyAddress", "127.0.0.1")
        s.SetSetting("Proxy", "ProxyPort", If(Environment.GetEnvironmentVariable("WEB_STUB_PORT"), "8088"))
    End Sub

    ''' <summary>
    ''' A proxy on a free local port that answers every request with this page, as a site that
    ''' changed its pages would; gives the port.
    ''' </summary>
    Public Function AnswerWith(ByVal html As String) As Integer
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim body() As Byte = Text.Encoding.UTF8.GetBytes(html)
        Dim head() As Byte = Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Type: text/html" & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        Dim serve As New Threading.Thread(Sub()
                                              Do
                                                  Using client As Net.Sockets.TcpClient = listener.AcceptTcpClient(), s As IO.Stream = client.GetStream()
                                                      Dim request(8191) As Byte
                                                      s.Read(request, 0, request.Length)
                                                      s.Write(head, 0, head.Length)
                                                      s.Write(body, 0, body.Length)
                                                  End Using
                                              Loop
                                          End Sub) With {.IsBackground = True}
        serve.Start()
        Return CType(listener.LocalEndpoint, Net.IPEndPoint).Port
    End Function

End Module
