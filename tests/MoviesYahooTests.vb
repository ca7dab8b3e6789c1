Imports System.IO
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary
Imports Xunit

''' <summary>
''' The Movie Showtimes plugin: theaters found by zip code on the web stand-in's cinema pages,
''' their showtimes previewed and written to the iPod as notes.
''' </summary>
<Collection("iPod")>
Public Class MoviesYahooTests

    Private Const Folder As String = "Showtimes - Yahoo"

    ''' <summary>The plugin loaded as the main window shows it; fresh: with no saved theaters.</summary>
    Private Shared Function Plugin(ByVal ipod As TestIPod, Optional ByVal fresh As Boolean = True) As Object
        TestWeb.UseProxy()
        If fresh Then File.Delete(Path.Combine(Application.UserAppDataPath, "Showtimes Yahoo.xml"))
        Dim p As Object = TestPlugins.Load("MoviesYahoo", ipod)
        p.CreateControl()
        Return p
    End Function

    ''' <summary>Answers the search dialog with a zip code and OK.</summary>
    Private Shared Function Search(ByVal zip As String) As Action(Of Form)
        Return Sub(f)
                   Dialogs.Find(Of TextBox)(f, "txtDescription").Text = "Near " & zip
                   Dialogs.Find(Of TextBox)(f, "txtZipCode").Text = zip
                   Dialogs.Find(Of Button)(f, "btnOK").PerformClick()
               End Sub
    End Function

    ''' <summary>Answers the theater list: keeps the ids and names offered, checks the given rows, then OK.</summary>
    Private Shared Function Pick(ByVal offered As List(Of String), ByVal ParamArray rows() As Integer) As Action(Of Form)
        Return Sub(f)
                   Dim lvw As ListView = Dialogs.Find(Of ListView)(f, "lvwItems")
                   For Each i As ListViewItem In lvw.Items
                       offered.Add(i.SubItems(1).Text & " " & i.SubItems(2).Text)
                   Next
                   For Each r As Integer In rows
                       lvw.Items(r).Checked = True
                   Next
                   Dialogs.Find(Of Button)(f, "btnOK").PerformClick()
               End Sub
    End Function

    Private Shared Function Items(ByVal p As Object) As ListView
        Return Dialogs.Find(Of ListView)(p, "lvwItems")
    End Function

    Private Shared Function Day(ByVal n As Integer) As String
        Return Date.Today.AddDays(n).ToShortDateString.Replace("/", "-")
    End Function

    <Fact>
    Public Sub AddListsTheatersNearZipAndKeepsThoseChecked()
        Dim offered As New List(Of String)
        Using ipod As New TestIPod, d As New Dialogs(Search("60601"), Pick(offered, 0, 2))
            Plugin(ipod).AddButtonClicked()
            Assert.Equal({"aacmb Music Box", "aachi Chicago Loop Theatre", "aacnv Navy Pier Screens"}, offered)
            Dim lvw As ListView = Items(Plugin(ipod, False))
            Assert.Equal(2, lvw.Items.Count)
            Assert.Equal({"", "2", "aacnv", "Navy Pier Screens", "Near 60601", "60601"}, lvw.Items(1).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
            Assert.True(lvw.Items(1).Checked)
        End Using
    End Sub

    <Fact>
    Public Sub PreviewShowsTheSelectedDaysShowtimes()
        Using ipod As New TestIPod, d As New Dialogs(Search("62704"), Pick(New List(Of String), 0))
            Dim p As Object = Plugin(ipod)
            p.AddButtonClicked()
            Dialogs.Find(Of ListBox)(p, "lstDates").SelectedIndex = 1
            Items(p).Items(0).Selected = True
            Dim lvw As ListView = Dialogs.Find(Of ListView)(p, "lvwPreview")
            Assert.Equal(4, lvw.Items.Count)
            Dim weekend As Boolean = Date.Today.AddDays(1).DayOfWeek = DayOfWeek.Saturday OrElse Date.Today.AddDays(1).DayOfWeek = DayOfWeek.Sunday
            Assert.Equal({"The Long Drive Home", "PG-13", If(weekend, "11:00am, 1:20pm, 3:40pm, 6:00pm, 8:20pm, 10:40pm", "1:00pm, 3:20pm, 5:40pm, 8:00pm, 10:20pm")},
                         lvw.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
            Assert.Equal("Fish & Chips: The Movie", lvw.Items(1).Text)
        End Using
    End Sub

    <Fact>
    Public Sub RemoveAsksThenDeletesTheater()
        Using ipod As New TestIPod, d As New Dialogs(Search("62704"), Pick(New List(Of String), 0, 1), Sub(f) Dialogs.Close(f, DialogResult.Yes))
            Dim p As Object = Plugin(ipod)
            p.AddButtonClicked()
            Items(p).Items(0).Selected = True
            p.RemoveButtonClicked()
            Assert.Contains("'Springfield Cinema 8'", d.Shown(2))
            Assert.Equal("Downtown Twin Springfield", Items(Plugin(ipod, False)).Items.Cast(Of ListViewItem).Single().SubItems(3).Text)
        End Using
    End Sub

    <Fact>
    Public Sub SynchronizeWritesCheckedTheatersAndRemoveDataDeletesThem()
        Using ipod As New TestIPod, d As New Dialogs(Search("60601"), Pick(New List(Of String), 1, 2))
            Dim p As Object = Plugin(ipod)
            p.AddButtonClicked()
            Items(p).Items(1).Checked = False
            p = Plugin(ipod, False)
            p.Synchronize()
            Dim text As String = Note.GetEntireNoteText(ipod.Drive, Folder & "\" & Day(0) & "\By Theatre\Chicago Loop Theatre", "The Long Drive Home.txt", False)
            Assert.Contains("Theater:  Chicago Loop Theatre" & vbCrLf & vbCrLf & "Location: " & vbCrLf & vbCrLf & "Movie:    The Long Drive Home" & vbCrLf & vbCrLf & "Rating:   PG-13" & vbCrLf & vbCrLf & "Run Time: 1 hr 52 min", text)
            Assert.Matches("Showtime: \d+:\d\d[ap]m, ", text)
            Dim root As String = Path.Combine(ipod.Root, "Notes", Folder)
            Assert.True(File.Exists(Path.Combine(root, Day(6), "By Movie", "Thunder Valley", "Chicago Loop Theatre.txt")))
            Assert.False(Directory.Exists(Path.Combine(root, Day(0), "By Theatre", "Navy Pier Screens")))
            p.RemoveDataFromiPod()
            Assert.False(Directory.Exists(root))
        End Using
    End Sub

    <Fact>
    Public Sub SettingsSetDaysAndLayoutOfTheNotes()
        Using ipod As New TestIPod, d As New Dialogs(Search("90210"), Pick(New List(Of String), 0))
            Dim p As Object = Plugin(ipod)
            p.AddButtonClicked()
            Dim sc As PluginSettingsControl = p.GetSettingsControl()
            Dialogs.Find(Of NumericUpDown)(sc, "nudDays").Value = 12
            Dialogs.Find(Of RadioButton)(sc, "radByMovie").Checked = True
            sc.Save()
            sc = p.GetSettingsControl()
            Assert.True(Dialogs.Find(Of NumericUpDown)(sc, "nudDays").Value = 12 AndAlso Dialogs.Find(Of RadioButton)(sc, "radByMovie").Checked)
            p.SettingsChanged()
            Assert.Equal(12, Dialogs.Find(Of ListBox)(p, "lstDates").Items.Count)
            p.Synchronize()
            ' The site publishes ten days of showtimes; the later days are passed over.
            Dim root As String = Path.Combine(ipod.Root, "Notes", Folder)
            Assert.True(File.Exists(Path.Combine(root, Day(9), "Robots on Holiday", "Beverly Hills Playhouse.txt")))
            Assert.False(Directory.Exists(Path.Combine(root, Day(10))))
            Assert.False(Directory.Exists(Path.Combine(root, Day(0), "By Theatre")))
        End Using
    End Sub

    <Fact>
    Public Sub ZipWithNoTheatersIsReportedAndAddsNothing()
        Using ipod As New TestIPod, d As New Dialogs(Search("99999"))
            Dim p As Object = Plugin(ipod)
            p.AddButtonClicked()
            Assert.Contains("No theaters were found for the zip code 99999.", d.Shown(1))
            Assert.Equal(0, Items(p).Items.Count)
        End Using
    End Sub

End Class
