Imports System.Xml.Linq
Imports Xunit

<Collection("iPod")>
Public Class iTunesInfoUpdateTests

    Private Shared Function Library() As XElement
        Return <library>
                   <track id="1" name="Alpha" album="One" artist="Ann" rating="20" playedCount="1"/>
                   <track id="2" name="Beta" album="Two" artist="Bob" rating="0" playedCount="0"/>
                   <track id="3" name="Alpha" album="One" artist="Other" rating="0" playedCount="0"/>
                   <playlist id="4" name="Road"><item track="1"/><item track="2"/><item track="3"/></playlist>
               </library>
    End Function

    ''' <summary>The plugin on a window, showing the test iPod's songs.</summary>
    Private Shared Function Show(ByVal ipod As TestIPod, ByVal f As Form) As Object
        TestITunes.MakeIPod(ipod, <json>{"tracks": [
            {"title": "Alpha", "artist": "Ann", "album": "One", "rating": 80, "playcount": 7, "lastplayed": "2024-05-01 20:15:00"},
            {"title": "Beta", "artist": "Bob", "album": "Two", "rating": 60, "playcount": 2, "lastplayed": "2024-04-01 08:00:00"}]}</json>)
        Dim plugin As Object = TestPlugins.Load("iTunesInfoUpdate", ipod)
        f.Controls.Add(plugin)
        f.Show()
        Return plugin
    End Function

    <Fact>
    Public Sub SelectedSongDetailsAreWrittenToITunesPlaylist()
        Using ipod As New TestIPod, itunes As New TestITunes(Library()), f As New Form
            Dim plugin As Object = Show(ipod, f)
            Dim songs As ListView = Dialogs.Find(Of ListView)(plugin, "lvwSongs")
            songs.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Alpha").Selected = True

            Dim playlists As String() = Nothing
            Using d As New Dialogs(
                Sub(p)
                    Dim list As ComboBox = Dialogs.Find(Of ComboBox)(p, "cboPlaylist")
                    playlists = list.Items.Cast(Of String).ToArray()
                    list.SelectedItem = "Road"
                    Dialogs.Find(Of CheckBox)(p, "chkRating").Checked = True
                    Dialogs.Find(Of CheckBox)(p, "chkPlaycount").Checked = True
                    Dialogs.Find(Of CheckBox)(p, "chkLastPlayed").Checked = True
                    p.BeginInvoke(New MethodInvoker(Sub() Dialogs.Find(Of Button)(p, "btnOK").PerformClick()))
                End Sub,
                Sub(confirm) Dialogs.Close(confirm, DialogResult.Yes))
                plugin.CustomButton1Clicked()
                Assert.Contains("has been updated", d.Shown.Last())
            End Using
            Assert.Equal({"Library", "Road"}, playlists)

            Dim tracks = itunes.Doc().<track>.ToDictionary(Function(t) t.@id)
            Assert.Equal({"80", "7", "2024-05-01T20:15:00"}, {tracks("1").@rating, tracks("1").@playedCount, tracks("1").@playedDate})
            ' Only the selected song, and only the track whose title, album and artist all match.
            Assert.Equal({"0", "0"}, {tracks("2").@rating, tracks("3").@rating})
        End Using
    End Sub

    <Fact>
    Public Sub NoSongsSelectedLeavesITunesAlone()
        Using ipod As New TestIPod, itunes As New TestITunes(Library()), f As New Form, d As New Dialogs
            Dim plugin As Object = Show(ipod, f)
            Dim before As String = IO.File.ReadAllText(itunes.File)
            plugin.CustomButton1Clicked()
            Assert.Contains("No songs are selected", d.Shown.Single())
            Assert.Equal(before, IO.File.ReadAllText(itunes.File))
        End Using
    End Sub

    <Fact>
    Public Sub WithoutITunesTheUserIsTold()
        Using ipod As New TestIPod, itunes As New TestITunes(Library()), f As New Form, d As New Dialogs
            Dim plugin As Object = Show(ipod, f)
            IO.File.Delete(itunes.File)
            Dialogs.Find(Of ListView)(plugin, "lvwSongs").Items(0).Selected = True
            plugin.CustomButton1Clicked()
            Assert.Contains(d.Shown, Function(s) s.Contains("iTunes could not be started"))
        End Using
    End Sub

End Class
