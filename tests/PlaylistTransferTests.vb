Imports System.IO
Imports System.Xml.Linq
Imports Xunit

''' <summary>
''' A library file for the iTunes stand-in, named by ITUNES_LIBRARY for one test: written from
''' the given XML, read back with Doc, and removed (with the variable) when the test ends.
''' </summary>
Public Class TestITunes
    Implements IDisposable

    Public ReadOnly File As String = Path.Combine(Path.GetTempPath(), "itunes-" & Guid.NewGuid().ToString("N") & ".xml")

    Public Sub New(ByVal library As XElement)
        library.Save(File)
        Environment.SetEnvironmentVariable("ITUNES_LIBRARY", File)
    End Sub

    Public Function Doc() As XElement
        Return XElement.Load(File)
    End Function

    ''' <summary>The playlist of that name anywhere in the library.</summary>
    Public Function Playlist(ByVal name As String) As XElement
        Return Doc().Descendants("playlist").SingleOrDefault(Function(p) CStr(p.@name) = name)
    End Function

    ''' <summary>Lays out the test iPod's database with the SharePodLib stand-in's make-ipod.py.</summary>
    Public Shared Sub MakeIPod(ByVal ipod As TestIPod, ByVal spec As XElement)
        Dim json As String = spec.Value
        Dim script As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "stubs", "SharePodLib", "make-ipod.py")
        Dim psi As New ProcessStartInfo("python3", """" & script & """ """ & ipod.Root & """ -") With {.UseShellExecute = False, .RedirectStandardInput = True}
        Using p As Process = Process.Start(psi)
            p.StandardInput.Write(json)
            p.StandardInput.Close()
            p.WaitForExit()
            Assert.Equal(0, p.ExitCode)
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("ITUNES_LIBRARY", Nothing)
        IO.File.Delete(File)
    End Sub
End Class

<Collection("iPod")>
Public Class PlaylistTransferTests

    Private Shared Function Library() As XElement
        Return <library>
                   <track id="1" name="Alpha" album="One" artist="Ann"/>
                   <track id="2" name="Beta" album="Two" artist="Bob"/>
                   <track id="3" name="Gamma" album="Three" artist="Cy"/>
                   <track id="4" name="Beta" album="Live" artist="Bob"/>
                   <playlist id="5" name="Road"><item track="1"/></playlist>
               </library>
    End Function

    Private Shared Sub MakeIPod(ByVal ipod As TestIPod)
        TestITunes.MakeIPod(ipod, <json>{"name": "Test iPod",
            "tracks": [{"title": "Alpha", "artist": "Ann", "album": "One"}, {"title": "Beta", "artist": "Bob", "album": "Two"},
                       {"title": "Gamma", "artist": "Cy", "album": "Three"}],
            "playlists": [{"name": "Mixes", "folder": true}, {"name": "Slow", "parent": "Mixes", "tracks": [1]},
                          {"name": "Road", "tracks": [2, 3]}, {"name": "Skipped", "tracks": [1]}]}</json>)
    End Sub

    <Fact>
    Public Sub CheckedPlaylistsAndFoldersAreMadeInITunes()
        Using ipod As New TestIPod, itunes As New TestITunes(Library()), f As New Form, d As New Dialogs
            MakeIPod(ipod)
            Dim plugin As Object = TestPlugins.Load("PlaylistTransfer", ipod)
            f.Controls.Add(plugin)
            f.Show()
            Dim tree As TreeView = Dialogs.Find(Of TreeView)(plugin, "trvPlaylists")
            Dim nodes = tree.Nodes.Cast(Of TreeNode).ToDictionary(Function(n) n.Text)
            Assert.Equal("Slow", nodes("Mixes").Nodes.Cast(Of TreeNode).Single().Text)
            Assert.Equal(1, nodes("Mixes").ImageIndex)

            nodes("Mixes").Checked = True
            nodes("Road").Checked = True
            plugin.CustomButton1Clicked()

            Assert.Empty(d.Shown)
            Dim mixes As XElement = itunes.Playlist("Mixes")
            Assert.Equal("true", mixes.@folder)
            Assert.Equal("1", itunes.Playlist("Slow").<item>.Single().@track)
            Assert.Equal(mixes.@id, itunes.Playlist("Slow").Parent.@id)
            ' The existing playlist is refilled with the matching library tracks only.
            Assert.Equal("5", itunes.Playlist("Road").@id)
            Assert.Equal({"2", "3"}, itunes.Playlist("Road").<item>.Select(Function(i) i.@track).ToArray())
            Assert.Null(itunes.Playlist("Skipped"))
        End Using
    End Sub

    <Fact>
    Public Sub NothingCheckedLeavesITunesAlone()
        Using ipod As New TestIPod, itunes As New TestITunes(Library()), f As New Form, d As New Dialogs
            MakeIPod(ipod)
            Dim plugin As Object = TestPlugins.Load("PlaylistTransfer", ipod)
            f.Controls.Add(plugin)
            f.Show()
            Dim before As String = IO.File.ReadAllText(itunes.File)
            plugin.CustomButton1Clicked()
            Assert.Contains("No playlists are selected", d.Shown.Single())
            Assert.Equal(before, IO.File.ReadAllText(itunes.File))
        End Using
    End Sub

End Class
