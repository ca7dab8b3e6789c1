Imports System.IO
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary
Imports Xunit

''' <summary>The Gas Prices plugin against the web stand-in (stubs/web/sites/gas.py).</summary>
<Collection("iPod")>
Public Class GasPricesTests

    Private Shared Function Open(ByVal ipod As TestIPod) As Object
        File.Delete(Application.UserAppDataPath & "\Gas Prices.xml")
        TestWeb.UseProxy()
        Return TestPlugins.Shown("GasPrices", ipod)
    End Function

    ''' <summary>Fills the Parameters dialog the way a user does and presses OK.</summary>
    Private Shared Function Fill(ByVal desc As String, ByVal zip As String, ByVal fuel As String) As Action(Of Form)
        Return Sub(f)
                   Dialogs.Find(Of TextBox)(f, "txtDescription").Text = desc
                   Dialogs.Find(Of TextBox)(f, "txtZipCode").Text = zip
                   Dialogs.Find(Of ComboBox)(f, "cboFuelType").SelectedItem = fuel
                   Dialogs.Find(Of Button)(f, "btnOK").PerformClick()
               End Sub
    End Function

    Private Shared Sub Add(ByVal plugin As Object, ByVal desc As String, ByVal zip As String, Optional ByVal fuel As String = "Regular")
        Using d As New Dialogs(Fill(desc, zip, fuel))
            plugin.AddButtonClicked()
        End Using
    End Sub

    Private Shared Function Items(ByVal plugin As Object) As ListView
        Return Dialogs.Find(Of ListView)(plugin, "lvwItems")
    End Function

    Private Shared Function Texts(ByVal lvi As ListViewItem) As String()
        Return lvi.SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Select(Function(s) s.Text).ToArray()
    End Function

    Private Shared Function NoteText(ByVal ipod As TestIPod, ByVal desc As String) As String
        Return Note.GetEntireNoteText(ipod.Drive, "Gas Prices", desc & ".txt", False)
    End Function

    <Fact>
    Public Sub AddEditRemoveLocation()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Add(plugin, "Home", "10001", "Premium")
            Dim lvi As ListViewItem = Items(plugin).Items.Cast(Of ListViewItem).Single()
            Assert.Equal({"1", "5", "10001", "Premium", "Home"}, Texts(lvi))
            Assert.True(lvi.Checked)

            lvi.Selected = True
            Using d As New Dialogs(Sub(f)
                                       Assert.Equal("10001", Dialogs.Find(Of TextBox)(f, "txtZipCode").Text)
                                       Assert.Equal("Premium", Dialogs.Find(Of ComboBox)(f, "cboFuelType").Text)
                                       Fill("Work", "60601", "Diesel")(f)
                                   End Sub)
                plugin.EditButtonClicked()
            End Using
            Assert.Equal({"1", "6", "60601", "Diesel", "Work"}, Texts(Items(plugin).Items(0)))
            Assert.Equal("Work", Items(TestPlugins.Shown("GasPrices", ipod)).Items(0).SubItems(5).Text)

            Items(plugin).Items(0).Selected = True
            Using d As New Dialogs(Sub(f) Dialogs.Close(f, DialogResult.Yes))
                plugin.RemoveButtonClicked()
                Assert.Contains("""Work""", d.Shown.Single())
            End Using
            Assert.Equal(0, Items(plugin).Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub UntickedLocationIsSkippedAndNotesRemoved()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Add(plugin, "Home", "10001")
            Add(plugin, "Work", "60601")
            Items(plugin).Items(0).Checked = False
            Assert.False(Items(TestPlugins.Shown("GasPrices", ipod)).Items(0).Checked)
            plugin.Synchronize()
            Assert.Equal({"Work.txt"}, Directory.GetFiles(Path.Combine(ipod.Root, "Notes", "Gas Prices")).Select(Function(f) Path.GetFileName(f)))
            plugin.RemoveDataFromiPod()
            Assert.False(Directory.Exists(Path.Combine(ipod.Root, "Notes", "Gas Prices")))
        End Using
    End Sub

    <Fact>
    Public Sub PreviewListsStationsCheapestFirst()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Add(plugin, "Home", "90210", "Mid-Grade")
            Items(plugin).Items(0).Selected = True
            Dim rows = Dialogs.Find(Of ListView)(plugin, "lvwPreview").Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text)))
            Assert.Equal({"Arco|Olympic Gas|10690 W Olympic Blvd|Beverly Hills, CA 90210|4.68",
                          "76|Sunset Fuel|9001 Sunset Blvd|Beverly Hills, CA 90210|4.86",
                          "Chevron|Canyon Station|9988 Wilshire Blvd|Beverly Hills, CA 90210|5.04"}, rows)
        End Using
    End Sub

    <Fact>
    Public Sub SynchronizeWritesOneNotePerLocation()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Add(plugin, "Home", "10001")
            plugin.Synchronize()
            Dim text As String = NoteText(ipod, "Home")
            Assert.Contains("Hudson Service (BP)", text)
            Assert.Contains("63 Bank St", text)
            Assert.Contains("New York, NY 10001", text)
            Assert.Contains("Regular : 3.56", text)
            ' Stations beyond the 20 miles the plugin asks for are not listed.
            Assert.DoesNotContain("Jersey Line Fuel", text)
            Assert.True(text.IndexOf("3.56") < text.IndexOf("3.63") AndAlso text.IndexOf("3.63") < text.IndexOf("3.71"))
        End Using
    End Sub

    <Fact>
    Public Sub RefusedOrEmptySearchIsReported()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Add(plugin, "Typo", "1000")
            Add(plugin, "Nowhere", "59999")
            Using d As New Dialogs
                plugin.Synchronize()
                Assert.Equal(2, d.Shown.Count)
                Assert.Contains("ERROR:The remote server returned an error: (400) Bad Request.", d.Shown(0))
                Assert.Contains("zip code 59999.", d.Shown(1))
            End Using
            ' The location's note is still written, with no stations in it.
            Assert.Equal("", NoteText(ipod, "Typo").Trim())
        End Using
    End Sub

End Class
