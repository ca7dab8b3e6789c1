Imports System.IO
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary
Imports Xunit

''' <summary>The UK + Ireland showtimes plugin against the stand-in of its listings site (stubs/web/sites/ukmovies.py).</summary>
<Collection("iPod")>
Public Class MoviesYahooUKTests

    ''' <summary>The plugin (with no saved cinemas unless kept) on a window, as the main form shows it: its Load fills the list and dates.</summary>
    Private Shared Function Open(ByVal ipod As TestIPod, Optional ByVal keep As Boolean = False) As Object
        TestWeb.UseProxy()
        If Not keep Then File.Delete(Path.Combine(Application.UserAppDataPath, "Showtimes Yahoo UK.xml"))
        Return TestPlugins.Shown("MoviesYahooUK", ipod)
    End Function

    ''' <summary>Searches for the place and ticks the cinemas at the given rows of the result.</summary>
    Private Shared Sub Add(ByVal plugin As Object, ByVal place As String, ParamArray rows() As Integer)
        Using d As New Dialogs(Sub(f)
                                   Dialogs.Find(Of TextBox)(f, "txtCity").Text = place
                                   Dialogs.Find(Of Button)(f, "btnOK").PerformClick()
                               End Sub,
                               Sub(f)
                                   For Each r As Integer In rows
                                       Dialogs.Find(Of ListView)(f, "lvwItems").Items(r).Checked = True
                                   Next
                                   Dialogs.Find(Of Button)(f, "btnOK").PerformClick()
                               End Sub)
            plugin.AddButtonClicked()
        End Using
    End Sub

    Private Shared Function Items(ByVal plugin As Object) As ListView
        Return Dialogs.Find(Of ListView)(CType(plugin, Control), "lvwItems")
    End Function

    Private Shared Function Day(ByVal ipod As TestIPod, ByVal n As Integer) As String
        Return Path.Combine(ipod.Root, "Notes", "Showtimes - UK + IRL", Date.Today.AddDays(n).ToShortDateString().Replace("/", "-"))
    End Function

    Private Shared Function Names(ByVal dir As String) As IEnumerable(Of String)
        Return Directory.GetDirectories(dir).Select(Function(p) Path.GetFileName(p))
    End Function

    <Fact>
    Public Sub AddKeepsTheTickedCinemasOfTheSearch()
        Using ipod As New TestIPod
            Add(Open(ipod), "sw1a 1aa", 0, 2)
            Assert.Equal({"1101|SW1A 1AA|Leicester Square Picture Palace|True", "1103|SW1A 1AA|Camden Roxy|True"},
                         Items(Open(ipod, True)).Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text & "|" & i.SubItems(3).Text & "|" & i.SubItems(4).Text & "|" & i.Checked))
        End Using
    End Sub

    <Fact>
    Public Sub RemoveAsksThenDropsTheSelectedCinema()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Add(plugin, "Manchester", 0, 1)
            Using d As New Dialogs(Sub(f) Dialogs.Close(f, DialogResult.No), Sub(f) Dialogs.Close(f, DialogResult.Yes))
                Items(plugin).Items(0).Selected = True
                plugin.RemoveButtonClicked()
                Assert.Equal(2, Items(plugin).Items.Count)
                Items(plugin).Items(0).Selected = True
                plugin.RemoveButtonClicked()
                Assert.Contains("Deansgate Filmhouse", d.Shown(1))
            End Using
            Assert.Equal("Salford Quays Cinema", Items(Open(ipod, True)).Items.Cast(Of ListViewItem).Single().SubItems(4).Text)
        End Using
    End Sub

    <Fact>
    Public Sub PreviewShowsTheSelectedCinemasFilmsOnTheChosenDay()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Add(plugin, "Edinburgh", 0)
            Items(plugin).Items(0).Selected = True
            Dim dates As ListBox = Dialogs.Find(Of ListBox)(CType(plugin, Control), "lstDates")
            Assert.Equal(7, dates.Items.Count)
            dates.SelectedIndex = 2
            Dim rows = Dialogs.Find(Of ListView)(CType(plugin, Control), "lvwPreview").Items.Cast(Of ListViewItem).ToList()
            ' Cinema 3301 shows all but the 3rd and 6th of the stand-in's six films.
            Assert.Equal({"The Long Voyage Home|PG", "Night Train to Leeds|15", "Brass and Steel|12A", "A Quiet Harbour|12A"},
                         rows.Select(Function(i) i.Text & "|" & i.SubItems(1).Text))
            Assert.All(rows, Sub(i) Assert.Matches("^\d\d:\d\d(, \d\d:\d\d)+$", i.SubItems(2).Text))
        End Using
    End Sub

    <Fact>
    Public Sub SynchronizeWritesEachDayByCinemaAndByFilm_UncheckedCinemasLeftOut()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Add(plugin, "London", 0, 1)
            Items(plugin).Items(1).Checked = False
            plugin = Open(ipod, True)
            Assert.False(Items(plugin).Items(1).Checked)
            plugin.Synchronize()
            For n As Integer = 0 To 6
                Assert.Equal({"Leicester Square Picture Palace"}, Names(Path.Combine(Day(ipod, n), "By Theatre")))
                Assert.Equal(4, Directory.GetFiles(Path.Combine(Day(ipod, n), "By Theatre", "Leicester Square Picture Palace")).Length)
            Next
            Dim note As String = File.ReadAllText(Path.Combine(Day(ipod, 1), "By Movie", "Night Train to Leeds", "Leicester Square Picture Palace.txt"))
            Assert.Contains("Theater:  Leicester Square Picture Palace", note)
            Assert.Contains("Rating:   15", note)
            Assert.Matches("Showtime: 13:\d\d, 16:\d\d", note)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsChoiceByCinemaWritesNoFilmFolders()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Dim ctl As PluginSettingsControl = plugin.GetSettingsControl()
            Assert.True(Dialogs.Find(Of RadioButton)(ctl, "radBoth").Checked)
            Dialogs.Find(Of RadioButton)(ctl, "radByTheater").Checked = True
            ctl.Save()
            Assert.True(Dialogs.Find(Of RadioButton)(plugin.GetSettingsControl(), "radByTheater").Checked)
            Add(plugin, "Dublin", 0)
            plugin.Synchronize()
            Assert.Equal({"O'Connell Street Cinema"}, Names(Day(ipod, 0)))
        End Using
    End Sub

    <Fact>
    Public Sub RemoveDataDeletesTheShowtimeNotes()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Note.TransferNoteToiPod(ipod.Drive, "Paper Kites", "Showtime: 10:00", "Showtimes - UK + IRL\" & Path.GetFileName(Day(ipod, 0)))
            Assert.True(Directory.Exists(Day(ipod, 0)))
            plugin.RemoveDataFromiPod()
            Assert.False(Directory.Exists(Path.GetDirectoryName(Day(ipod, 0))))
        End Using
    End Sub

    <Fact>
    Public Sub SearchFindingNoCinemaSaysSoAndAddsNothing()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Dim found As Integer = -1
            Using d As New Dialogs(Sub(f)
                                       Dialogs.Find(Of TextBox)(f, "txtCity").Text = "Lerwick"
                                       Dialogs.Find(Of Button)(f, "btnOK").PerformClick()
                                   End Sub,
                                   Sub(f) f.Close(),
                                   Sub(f)
                                       found = Dialogs.Find(Of ListView)(f, "lvwItems").Items.Count
                                       Dialogs.Find(Of Button)(f, "btnOK").PerformClick()
                                   End Sub)
                plugin.AddButtonClicked()
                Assert.Contains("No cinemas were found for ""Lerwick""", d.Shown(1))
            End Using
            Assert.Equal(0, found)
            Assert.Equal(0, Items(plugin).Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub CinemaWithNoFilmsIsReportedAndGetsNoNotes()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Add(plugin, "CF10 3AT", 0)
            Using d As New Dialogs
                plugin.Synchronize()
                Assert.Contains("No films are showing at cinema 5501", d.Shown.Single())
            End Using
            Assert.False(Directory.Exists(Path.GetDirectoryName(Day(ipod, 0))))
        End Using
    End Sub

End Class
