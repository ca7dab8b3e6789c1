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

End Module
