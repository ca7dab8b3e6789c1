Imports System.IO

''' <summary>
''' The plugin table: the plugins the program ships, registered in Plugins.xml beside the program
''' (name, assembly file, class, type, load by default), with the user's load and sync choices
''' kept in the settings under the section "Plugins".
''' </summary>
Public Class Plugin

    Public Enum PluginType
        DeviceInformation = 0
        SoftwareTools = 1
        CustomFolders = 2
    End Enum

    Private Const SECTION As String = "Plugins"
    Private settings As New SettingsDB
    ''' <summary>
    ''' Cache of the table last built by GetPluginTable. GetPluginSyncStatus builds it on first use,
    ''' and UpdatePluginSyncStatus clears it.
    ''' </summary>
    Private pluginTable As DataTable

    Public Function GetPluginTable() As DataTable
        Dim reg As New DataSet
        reg.ReadXml(Path.Combine(Path.GetDirectoryName(GetType(Plugin).Assembly.Location), "Plugins.xml"))
        Dim dt As New DataTable("plugin")
        dt.Columns.Add("name", GetType(String))
        dt.Columns.Add("assemblypath", GetType(String))
        dt.Columns.Add("classname", GetType(String))
        dt.Columns.Add("plugintype", GetType(Integer))
        dt.Columns.Add("load", GetType(Boolean))
        dt.Columns.Add("sync", GetType(Boolean))
        For Each row As DataRow In reg.Tables("plugin").Rows
            Dim name As String = CStr(row("name"))
            ' The assembly file name is made absolute against the program's folder. The saved
            ' "load" setting falls back to the load value in Plugins.xml, and "sync" falls back to
            ' True. Convert.ToBoolean accepts only "True" or "False" in any case.
            dt.Rows.Add(name, Path.Combine(Path.GetDirectoryName(GetType(Plugin).Assembly.Location), CStr(row("assembly"))), row("classname"), _
                CInt(row("plugintype")), _
                Convert.ToBoolean(settings.GetSetting(SECTION, name & " load", CStr(row("load")))), _
                Convert.ToBoolean(settings.GetSetting(SECTION, name & " sync", "True")))
        Next
        pluginTable = dt
        Return dt
    End Function

    ''' <summary>
    ''' The key is the plugin name plus " load", so plugin "Photos" uses "Photos load". The cached
    ''' table is left as is, so its load column changes only when GetPluginTable runs again.
    ''' </summary>
    Public Sub UpdatePluginLoadStatus(ByVal Name As String, ByVal Load As Boolean)
        settings.SetSetting(SECTION, Name & " load", Load.ToString)
    End Sub

    Public Function GetPluginSyncStatus(ByVal Name As String) As Boolean
        If pluginTable Is Nothing Then GetPluginTable()
        For Each row As DataRow In pluginTable.Rows
            If CStr(row("name")) = Name Then Return CBool(row("sync"))
        Next
        ' Reached only for names not listed in Plugins.xml. It reads the saved setting directly
        ' and defaults to True.
        Return Convert.ToBoolean(settings.GetSetting(SECTION, Name & " sync", "True"))
    End Function

    Public Sub UpdatePluginSyncStatus(ByVal Name As String, ByVal Sync As Boolean)
        settings.SetSetting(SECTION, Name & " sync", Sync.ToString)
        ' Clearing the cache makes the next GetPluginSyncStatus rebuild the table and return the
        ' value just saved.
        pluginTable = Nothing
    End Sub

End Class
