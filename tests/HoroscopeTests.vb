Imports System.Globalization
Imports System.IO
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary
Imports Xunit

''' <summary>
''' The Horoscope plugin against the web stand-in (stubs/web/sites/horoscope.py): its sign
''' check boxes, settings control, preview, Synchronize and removal of its notes.
''' </summary>
<Collection("iPod")>
Public Class HoroscopeTests

    ''' <summary>The plugin as the program shows it, with no sign checked yet.</summary>
    Private Shared Function Open(ByVal ipod As TestIPod) As Object
        File.Delete(Application.UserAppDataPath & "\Horoscope.xml")
        TestWeb.UseProxy()
        Return TestPlugins.Shown("Horoscope", ipod)
    End Function

    Private Shared Function Signs(ByVal plugin As Object) As ListView
        Return Dialogs.Find(Of ListView)(plugin, "lvwSigns")
    End Function

    ''' <summary>The notes folder of one day, named as the plugin names it.</summary>
    Private Shared Function DayFolder(ByVal day As Date) As String
        Return "Horoscopes\" & day.ToShortDateString.Replace("/", "-")
    End Function

    Private Shared Function LongDate(ByVal day As Date) As String
        Return day.ToString("dddd, MMMM d, yyyy", CultureInfo.InvariantCulture)
    End Function

    <Fact>
    Public Sub SettingsControlSetsDaysOfDates()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Dim dates As ListBox = Dialogs.Find(Of ListBox)(plugin, "lstDates")
            Assert.Equal(3, dates.Items.Count)
            Dim ctl As PluginSettingsControl = plugin.GetSettingsControl()
            Dim days As NumericUpDown = Dialogs.Find(Of NumericUpDown)(ctl, "nudDays")
            Assert.Equal(3D, days.Value)
            days.Value = 5
            ctl.Save()
            plugin.SettingsChanged()
            Assert.Equal(5, dates.Items.Count)
            Assert.Equal(Date.Today.AddDays(4).ToLongDateString(), dates.Items(4))
            Assert.Equal(5D, Dialogs.Find(Of NumericUpDown)(plugin.GetSettingsControl(), "nudDays").Value)
        End Using
    End Sub

    <Fact>
    Public Sub PreviewShowsSelectedSignAndDate()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Dim forecast As TextBox = Dialogs.Find(Of TextBox)(plugin, "txtForecast")
            Signs(plugin).Items(0).Selected = True
            Assert.StartsWith(LongDate(Date.Today) & ": Mars ", forecast.Text)
            Dialogs.Find(Of ListBox)(plugin, "lstDates").SelectedIndex = 2
            Assert.StartsWith(LongDate(Date.Today.AddDays(2)) & ": Mars ", forecast.Text)
            Assert.DoesNotContain("<", forecast.Text)
            Assert.DoesNotContain(vbLf, forecast.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SynchronizeWritesCheckedSignsPerDayAndRemoveDeletesThem()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Call New SettingsDB().SetSetting("Horoscope", "Days", "2")
            plugin.SettingsChanged()
            Signs(plugin).Items(4).Checked = True
            Signs(plugin).Items(11).Checked = True
            plugin.Synchronize()

            For d As Integer = 0 To 1
                Dim folder As String = Path.Combine(ipod.Root, "Notes", DayFolder(Date.Today.AddDays(d)).Replace("\", Path.DirectorySeparatorChar))
                Assert.Equal({"Leo.txt", "Pisces.txt"}, Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
                Dim text As String = Note.GetEntireNoteText(ipod.Drive, DayFolder(Date.Today.AddDays(d)), "Leo.txt", False)
                Assert.StartsWith(LongDate(Date.Today.AddDays(d)) & ": The Sun ", text)
                Assert.Contains("Lucky number", text)
                Assert.StartsWith(LongDate(Date.Today.AddDays(d)) & ": Neptune ", Note.GetEntireNoteText(ipod.Drive, DayFolder(Date.Today.AddDays(d)), "Pisces.txt", False))
            Next
            Assert.Equal(2, Directory.GetDirectories(Path.Combine(ipod.Root, "Notes", "Horoscopes")).Length)
            ' The checks are kept for the next start.
            Dim again As ListView = Signs(TestPlugins.Shown("Horoscope", ipod))
            Assert.Equal({4, 11}, again.CheckedIndices.Cast(Of Integer))

            plugin.RemoveDataFromiPod()
            Assert.False(Directory.Exists(Path.Combine(ipod.Root, "Notes", "Horoscopes")))
        End Using
    End Sub

    <Fact>
    Public Sub FailedDownloadIsReportedAndWritesNoNote()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Call New SettingsDB().SetSetting("Horoscope", "Days", "1")
            plugin.SettingsChanged()
            Signs(plugin).Items(0).Checked = True
            ' Nothing answers on port 9; the other port answers with a page that holds no forecast.
            Dim moved As Integer = TestWeb.AnswerWith("<div class=""astro-nav"">Overview</div><p>This page has moved.</p>")
            Dim reports As New Dictionary(Of String, String) From {
                {"9", "The horoscope page could not be downloaded." & vbCrLf & "ERROR:"},
                {moved.ToString, "The horoscope page holds no forecast."}}
            For Each answer As KeyValuePair(Of String, String) In reports
                Call New SettingsDB().SetSetting("Proxy", "ProxyPort", answer.Key)
                Using d As New Dialogs
                    plugin.Synchronize()
                    Assert.Contains(answer.Value, d.Shown.Single())
                End Using
                Assert.False(Directory.Exists(Path.Combine(ipod.Root, "Notes", "Horoscopes")))
            Next
        End Using
    End Sub

End Class
