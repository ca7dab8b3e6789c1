Imports System.Reflection
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary

''' <summary>
''' Creates a plugin the way the program does: its row in the plugin table, its assembly loaded
''' from beside the program, the class created, and the connected test iPod handed to it. The
''' result is late bound (Option Strict Off), so a test calls the plugin's own members.
''' </summary>
Public Module TestPlugins

    Public Function Load(ByVal name As String, ByVal ipod As TestIPod) As Object
        Dim row As DataRow = (New Plugin).GetPluginTable().Select("name = '" & name & "'")(0)
        Dim p As BasePlugin = CType(Assembly.LoadFrom(CStr(row("assemblypath"))).CreateInstance(CStr(row("classname"))), BasePlugin)
        Dim device As SharePodLib.IPod = SharePodLib.IPod.GetAllConnectedIPods(SharePodLib.IPodLoadAction.LoadDevice)(0)
        p.iPod = device
        p.iPodName = device.Playlists(0).Name
        p.iPodDrive = device.FileSystem.DriveLetter
        p.isTouch = False
        p.iPodMounted = True
        p.ShowPreview = True
        p.iPodChanged()
        Return p
    End Function

    ''' <summary>The plugin loaded as above and shown in a window, as the program shows it.</summary>
    Public Function Shown(ByVal name As String, ByVal ipod As TestIPod) As Object
        Dim plugin As Object = Load(name, ipod)
        Dim host As New Form
        host.Controls.Add(CType(plugin, Control))
        host.Show()
        Return plugin
    End Function

End Module
