Imports System.IO
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary
Imports Xunit

''' <summary>
''' The Weather Channel plugin against the web stand-in (stubs/web/sites/weather.py): its
''' locations list (Add / Edit / Remove, check box), preview, Synchronize and removal of its notes.
''' </summary>
<Collection("iPod")>
Public Class WeatherChannelTests

    ''' <summary>The plugin as the program shows it, on a fresh list of locations.</summary>
    Private Shared Function Open(ByVal ipod As TestIPod) As Object
        File.Delete(Application.UserAppDataPath & "\Weather Channel.xml")
        TestWeb.UseProxy()
        Return TestPlugins.Shown("WeatherChannel", ipod)
    End Function

    ''' <summary>Fills the Edit dialog the way a user does and presses OK.</summary>
    Private Shared Function Fill(ByVal desc As String, ByVal code As String, ByVal days As Integer, ByVal metric As Boolean) As Action(Of Form)
        Return Sub(f)
                   Dialogs.Find(Of TextBox)(f, "txtDescription").Text = desc
                   Dialogs.Find(Of TextBox)(f, "txtCode").Text = code
                   Dialogs.Find(Of NumericUpDown)(f, "nudDays").Value = days
                   Dialogs.Find(Of RadioButton)(f, If(metric, "radMetric", "radImperial")).Checked = True
                   Dialogs.Find(Of Button)(f, "btnOK").PerformClick()
               End Sub
    End Function

    Private Shared Sub Add(ByVal plugin As Object, ByVal desc As String, ByVal code As String, ByVal days As Integer, ByVal metric As Boolean)
        Dim edit As Form = Nothing
        Using d As New Dialogs(Sub(f)
                                   edit = f
                                   Fill(desc, code, days, metric)(f)
                               End Sub)
            plugin.AddButtonClicked()
            Assert.True(edit.IsDisposed)
        End Using
    End Sub

    Private Shared Function Items(ByVal plugin As Object) As ListView
        Return Dialogs.Find(Of ListView)(plugin, "lvwItems")
    End Function

    Private Shared Function NoteText(ByVal ipod As TestIPod, ByVal desc As String) As String
        Return Note.GetEntireNoteText(ipod.Drive, "Weather Channel", desc & ".txt", False)
    End Function

    <Fact>
    Public Sub AddEditRemoveLocation()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Add(plugin, "Home", "10001", 3, False)
            Dim lvi As ListViewItem = Items(plugin).Items.Cast(Of ListViewItem).Single()
            Assert.Equal({"1", "3", "imperial", "10001", "Home"}, lvi.SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Select(Function(s) s.Text))
            Assert.True(lvi.Checked)

            lvi.Selected = True
            Using d As New Dialogs(Sub(f)
                                       Assert.Equal("10001", Dialogs.Find(Of TextBox)(f, "txtCode").Text)
                                       Fill("London", "UKXX0085", 5, True)(f)
                                   End Sub)
                plugin.EditButtonClicked()
            End Using
            lvi = Items(plugin).Items.Cast(Of ListViewItem).Single()
            Assert.Equal({"1", "5", "metric", "UKXX0085", "London"}, lvi.SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Select(Function(s) s.Text))

            ' A new instance reads the saved list back.
            Assert.Equal("London", Items(TestPlugins.Shown("WeatherChannel", ipod)).Items(0).SubItems(5).Text)

            Items(plugin).Items(0).Selected = True
            Using d As New Dialogs(Sub(f) Dialogs.Close(f, DialogResult.No))
                plugin.RemoveButtonClicked()
                Assert.Contains("""London""", d.Shown.Single())
            End Using
            Assert.Equal(1, Items(plugin).Items.Count)
            Using d As New Dialogs(Sub(f) Dialogs.Close(f, DialogResult.Yes))
                plugin.RemoveButtonClicked()
            End Using
            Assert.Empty(Items(plugin).Items)
        End Using
    End Sub

    <Fact>
    Public Sub EditDialogWantsDescriptionAndCode()
        Using d As New Dialogs, f As Form = CType(Activator.CreateInstance(Type.GetType(
                "Galsato.Mark.Springfield.Plugins.WeatherChannelPlugin.Edit, Galsato.Mark.Springfield.Plugins.WeatherChannelPlugin")), Form)
            f.Show()
            Dim ok As Button = Dialogs.Find(Of Button)(f, "btnOK")
            ok.PerformClick()
            Dialogs.Find(Of TextBox)(f, "txtDescription").Text = "Home"
            ok.PerformClick()
            Dialogs.Find(Of TextBox)(f, "txtCode").Text = " 10001 "
            ok.PerformClick()
            Assert.Equal(2, d.Shown.Count)
            Assert.Contains("description", d.Shown(0))
            Assert.Contains("ZIP", d.Shown(1))
            Assert.Equal(DialogResult.OK, f.DialogResult)
            Assert.Equal("10001", CallByName(f, "Code", CallType.Get))
        End Using
    End Sub

    <Fact>
    Public Sub PreviewShowsForecastDays()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Add(plugin, "Paris", "FRXX0076", 4, True)
            Items(plugin).Items(0).Selected = True
            Dim rows As ListView.ListViewItemCollection = Dialogs.Find(Of ListView)(plugin, "lvwPreview").Items
            Assert.Equal(4, rows.Count)
            Dim first As DayOfWeek = CType([Enum].Parse(GetType(DayOfWeek), rows(0).Text), DayOfWeek)
            Assert.Equal(CType((first + 1) Mod 7, DayOfWeek).ToString(), rows(1).Text)
            Assert.EndsWith(Chr(176) & "C", rows(0).SubItems(1).Text)
            Assert.EndsWith("%", rows(0).SubItems(4).Text)
        End Using
    End Sub

    <Fact>
    Public Sub SynchronizeWritesCheckedLocationsAndRemoveDeletesThem()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Add(plugin, "Home", "10001", 2, False)
            Add(plugin, "Sydney", "ASXX0112", 3, True)
            Add(plugin, "Chicago", "60601", 1, False)
            Items(plugin).Items(2).Checked = False
            plugin.Synchronize()

            Dim home As String = NoteText(ipod, "Home")
            Assert.Contains("New York, NY (10001)", home)
            Assert.Contains("Current Conditions", home)
            Assert.Contains("&deg;F", home)
            Assert.Contains(" mph", home)
            Assert.Equal(2, home.Split({"High: "}, StringSplitOptions.None).Length - 1)
            Dim sydney As String = NoteText(ipod, "Sydney")
            Assert.Contains("Sydney, Australia", sydney)
            Assert.Contains("&deg;C", sydney)
            Assert.Contains(" km/h", sydney)
            Assert.Contains(" mb (", sydney)
            Assert.Equal(3, sydney.Split({"Night:"}, StringSplitOptions.None).Length - 1)
            Dim notes As String = Path.Combine(ipod.Root, "Notes", "Weather Channel")
            Assert.Equal(2, Directory.GetFiles(notes).Length)
            ' The unchecked location stays unchecked in the saved list.
            Assert.False(Items(TestPlugins.Shown("WeatherChannel", ipod)).Items(2).Checked)

            plugin.RemoveDataFromiPod()
            Assert.False(Directory.Exists(notes))
        End Using
    End Sub

    <Fact>
    Public Sub UnknownLocationIsReportedAndWritesNoNote()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Add(plugin, "Nowhere", "ZZXX9999", 2, False)
            Using d As New Dialogs
                plugin.Synchronize()
                Assert.Contains("Nowhere", d.Shown.Single())
            End Using
            Assert.False(File.Exists(Path.Combine(ipod.Root, "Notes", "Weather Channel", "Nowhere.txt")))
        End Using
    End Sub

End Class
