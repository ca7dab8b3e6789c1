Imports System.IO
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary
Imports Xunit

''' <summary>The Canadian showtimes plugin against the stand-in of its listings site (stubs/web/sites/tribute.py).</summary>
<Collection("iPod")>
Public Class MoviesTributeTests

    ''' <summary>The plugin (with no saved theatres unless kept) on a window, as the main form shows it: its Load fills the list.</summary>
    Private Shared Function Open(ByVal ipod As TestIPod, Optional ByVal keep As Boolean = False) As Object
        TestWeb.UseProxy()
        If Not keep Then File.Delete(Path.Combine(Application.UserAppDataPath, "Showtimes Tribute.xml"))
        Return TestPlugins.Shown("MoviesTribute", ipod)
    End Function

    ''' <summary>Picks the city from the site's list and ticks the theatres at the given rows of the result, which is counted.</summary>
    Private Shared Function Add(ByVal plugin As Object, ByVal city As String, ParamArray rows() As Integer) As Integer
        Dim found As Integer = -1
        Using d As New Dialogs(Sub(f)
                                   Dim cbo As ComboBox = Dialogs.Find(Of ComboBox)(f, "cboCity")
                                   cbo.SelectedIndex = cbo.FindStringExact(city)
                                   Dialogs.Find(Of Button)(f, "btnOK").PerformClick()
                               End Sub,
                               Sub(f)
                                   found = Dialogs.Find(Of ListView)(f, "lvwItems").Items.Count
                                   For Each r As Integer In rows
                                       Dialogs.Find(Of ListView)(f, "lvwItems").Items(r).Checked = True
                                   Next
                                   Dialogs.Find(Of Button)(f, "btnOK").PerformClick()
                               End Sub)
            plugin.AddButtonClicked()
        End Using
        Return found
    End Function

    Private Shared Function Items(ByVal plugin As Object) As ListView
        Return Dialogs.Find(Of ListView)(CType(plugin, Control), "lvwItems")
    End Function

    Private Shared Function Notes(ByVal ipod As TestIPod, ParamArray parts() As String) As String
        Return Path.Combine({ipod.Root, "Notes", "Showtimes - Tribute"}.Concat(parts).ToArray())
    End Function

    <Fact>
    Public Sub AddKeepsTheTickedTheatresOfTheCity()
        Using ipod As New TestIPod
            Add(Open(ipod), "Toronto", 0, 2)
            Assert.Equal({"/theatres/on/toronto/bloor-street-cinemas/|Bloor Street Cinemas|55 Bloor St W, Toronto, ON M4W 1A5|True",
                          "/theatres/on/toronto/queen-west-revue/|Queen West Revue|400 Roncesvalles Ave, Toronto, ON M6R 2M9|True"},
                         Items(Open(ipod, True)).Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text & "|" & i.SubItems(3).Text & "|" & i.SubItems(4).Text & "|" & i.Checked))
        End Using
    End Sub

    <Fact>
    Public Sub OkWithNoCityChosenIsRefused()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Dim search As Form = Nothing
            Using d As New Dialogs(Sub(f)
                                       search = f
                                       f.BeginInvoke(New Action(AddressOf Dialogs.Find(Of Button)(f, "btnOK").PerformClick))
                                   End Sub,
                                   Sub(f)
                                       f.Close()
                                       search.BeginInvoke(New Action(AddressOf Dialogs.Find(Of Button)(search, "btnCancel").PerformClick))
                                   End Sub)
                plugin.AddButtonClicked()
                Assert.Contains("Please choose a city", d.Shown(1))
            End Using
            Assert.Equal(0, Items(plugin).Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub RemoveAsksThenDropsTheSelectedTheatre()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Add(plugin, "Vancouver", 0, 1)
            Using d As New Dialogs(Sub(f) Dialogs.Close(f, DialogResult.No), Sub(f) Dialogs.Close(f, DialogResult.Yes))
                Items(plugin).Items(0).Selected = True
                plugin.RemoveButtonClicked()
                Assert.Equal(2, Items(plugin).Items.Count)
                Items(plugin).Items(0).Selected = True
                plugin.RemoveButtonClicked()
                Assert.Contains("Granville Island Cinemas", d.Shown(1))
            End Using
            Assert.Equal("Kitsilano Playhouse", Items(Open(ipod, True)).Items.Cast(Of ListViewItem).Single().SubItems(3).Text)
        End Using
    End Sub

    <Fact>
    Public Sub PreviewShowsTheSelectedTheatresMovies()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Add(plugin, "Niagara Falls", 0)
            Items(plugin).Items(0).Selected = True
            Dim rows = Dialogs.Find(Of ListView)(CType(plugin, Control), "lvwPreview").Items.Cast(Of ListViewItem).ToList()
            ' Four of the stand-in's six movies play each day; the "Coming soon" one beside the listings is not read.
            Assert.Equal(4, rows.Count)
            Assert.DoesNotContain(rows, Function(i) i.Text = "Winter Tales")
            Assert.All(rows, Sub(i) Assert.Matches("^\d+:\d\d( \d+:\d\d)* Digital( \| \d+:\d\d( \d+:\d\d)* RealD 3D)?$", i.SubItems(2).Text))
        End Using
    End Sub

    <Fact>
    Public Sub SynchronizeWritesByTheatreAndByMovie_UncheckedTheatresLeftOut()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Add(plugin, "Toronto", 0, 1)
            Items(plugin).Items(1).Checked = False
            plugin = Open(ipod, True)
            Assert.False(Items(plugin).Items(1).Checked)
            plugin.Synchronize()
            Assert.Equal({"Bloor Street Cinemas"}, Directory.GetDirectories(Notes(ipod, "By Theatre")).Select(Function(p) Path.GetFileName(p)))
            Dim movies As String() = Directory.GetFiles(Notes(ipod, "By Theatre", "Bloor Street Cinemas")).Select(Function(p) Path.GetFileNameWithoutExtension(p)).ToArray()
            Assert.Equal(4, movies.Length)
            Dim note As String = File.ReadAllText(Notes(ipod, "By Movie", movies(0), "Bloor Street Cinemas.txt"))
            Assert.Contains("Location:  55 Bloor St W, Toronto, ON M4W 1A5", note)
            Assert.Contains("City:      Toronto", note)
            Assert.Matches("Showtimes:\r?\n\d+:\d\d[ \d:]* Digital", note)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsChoiceByMovieWritesNoTheatreFolders()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Dim ctl As PluginSettingsControl = plugin.GetSettingsControl()
            Assert.True(Dialogs.Find(Of RadioButton)(ctl, "radBoth").Checked)
            Dialogs.Find(Of RadioButton)(ctl, "radByMovie").Checked = True
            ctl.Save()
            Assert.True(Dialogs.Find(Of RadioButton)(plugin.GetSettingsControl(), "radByMovie").Checked)
            Assert.Equal(1, Add(plugin, "Montréal", 0))
            plugin.Synchronize()
            ' The theatre's name is decoded from the page (Cin&eacute;ma).
            Dim movies As String() = Directory.GetDirectories(Notes(ipod)).ToArray()
            Assert.Equal(4, movies.Length)
            Assert.All(movies, Sub(m) Assert.True(File.Exists(Path.Combine(m, "Cinéma du Parc.txt"))))
        End Using
    End Sub

    <Fact>
    Public Sub RemoveDataDeletesTheShowtimeNotes()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Note.TransferNoteToiPod(ipod.Drive, "Ice Road", "Showtimes: 7:00", "Showtimes - Tribute\By Theatre\Kitsilano Playhouse")
            Assert.True(Directory.Exists(Notes(ipod, "By Theatre")))
            plugin.RemoveDataFromiPod()
            Assert.False(Directory.Exists(Notes(ipod)))
        End Using
    End Sub

    <Fact>
    Public Sub CityWithNoTheatresListsNoneAndAddsNothing()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Assert.Equal(0, Add(plugin, "Iqaluit"))
            Assert.Equal(0, Items(plugin).Items.Count)
        End Using
    End Sub

End Class
