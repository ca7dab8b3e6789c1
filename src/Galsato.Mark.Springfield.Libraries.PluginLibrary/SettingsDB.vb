Imports System.IO

''' <summary>
''' The program's and the plugins' settings, kept as section/key/value rows in one XML file under
''' the user's application data folder. Every call reads or writes the file, so a write is seen
''' at once by any other SettingsDB and at the next start.
''' </summary>
Public Class SettingsDB

    Private Shared ReadOnly FileLock As New Object

    Public Shared ReadOnly Property SettingsFile() As String
        Get
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Galsato", Application.ProductName, "settings.xml")
        End Get
    End Property

    Private Function Load() As DataTable
        Dim dt As New DataTable("setting")
        dt.Columns.Add("section", GetType(String))
        dt.Columns.Add("key", GetType(String))
        dt.Columns.Add("value", GetType(String))
        If File.Exists(SettingsFile) Then dt.ReadXml(SettingsFile)
        Return dt
    End Function

    Private Function Find(ByVal dt As DataTable, ByVal Section As String, ByVal Key As String) As DataRow
        For Each row As DataRow In dt.Rows
            If String.Equals(row("section"), Section) AndAlso String.Equals(row("key"), Key) Then Return row
        Next
        Return Nothing
    End Function

    Public Function GetSetting(ByVal Section As String, ByVal Key As String, ByVal DefaultValue As String) As String
        SyncLock FileLock
            Dim row As DataRow = Find(Load(), Section, Key)
            If row Is Nothing OrElse IsDBNull(row("value")) Then Return DefaultValue
            Return CStr(row("value"))
        End SyncLock
    End Function

    Public Sub SetSetting(ByVal Section As String, ByVal Key As String, ByVal Value As String)
        SyncLock FileLock
            Dim dt As DataTable = Load()
            Dim row As DataRow = Find(dt, Section, Key)
            If row Is Nothing Then
                dt.Rows.Add(Section, Key, Value)
            Else
                row("value") = Value
            End If
            Directory.CreateDirectory(Path.GetDirectoryName(SettingsFile))
            dt.WriteXml(SettingsFile, XmlWriteMode.WriteSchema)
        End SyncLock
    End Sub

End Class
