Imports System.IO

''' <summary>
''' A scratch iPod folder for one test: made under the temp folder, listed as connected for the
''' SharePodLib stand-in, and removed with its settings when the test ends.
''' </summary>
Public Class TestIPod
    Implements IDisposable

    Public ReadOnly Root As String

    Public Sub New()
        Root = Path.Combine(Path.GetTempPath(), "ipod-" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Path.Combine(Root, "iPod_Control", "iTunes"))
        Directory.CreateDirectory(Path.Combine(Root, "Notes"))
        Directory.CreateDirectory(Path.Combine(Root, "Contacts"))
        Directory.CreateDirectory(Path.Combine(Root, "Calendars"))
        File.WriteAllText(Environment.GetEnvironmentVariable("SHAREPOD_IPODS"), Root)
    End Sub

    ''' <summary>The drive as the SharePodLib stand-in gives it to the program.</summary>
    Public ReadOnly Property Drive() As String
        Get
            Return Root.TrimEnd(Path.DirectorySeparatorChar) & "\"
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(Environment.GetEnvironmentVariable("SHAREPOD_IPODS"))
        If File.Exists(Libraries.PluginLibrary.SettingsDB.SettingsFile) Then File.Delete(Libraries.PluginLibrary.SettingsDB.SettingsFile)
        Directory.Delete(Root, True)
    End Sub
End Class
