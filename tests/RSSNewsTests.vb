Imports System.IO
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary
Imports Xunit

''' <summary>The RSS News plugin against the web stand-in (stubs/web/sites/news.py).</summary>
<Collection("iPod")>
Public Class RSSNewsTests

    Private Const World As String = "http://rss.worldwire.example.com/rss/world.xml"

    Private Shared Function Open(ByVal ipod As TestIPod) As Object
        File.Delete(Application.UserAppDataPath & "\RSS News.xml")
        File.Delete(Application.UserAppDataPath & "\RSS News History.xml")
        TestWeb.UseProxy()
        Return TestPlugins.Shown("RSSNews", ipod)
    End Function

    Private Shared Function Fill(ByVal desc As String, ByVal url As String, ByVal full As Boolean) As Action(Of Form)
        Return Sub(f)
                   Dialogs.Find(Of TextBox)(f, "txtDescription").Text = desc
                   Dialogs.Find(Of TextBox)(f, "txtURL").Text = url
                   Dialogs.Find(Of CheckBox)(f, "chkFullStory").Checked = full
                   Dialogs.Find(Of Button)(f, "btnOK").PerformClick()
               End Sub
    End Function

    Private Shared Sub Add(ByVal plugin As Object, ByVal desc As String, ByVal url As String, Optional ByVal full As Boolean = False)
        Dim edit As Form = Nothing
        Using d As New Dialogs(Sub(f)
                                   edit = f
                                   Fill(desc, url, full)(f)
                               End Sub)
            plugin.AddButtonClicked()
            Assert.True(edit.IsDisposed)
        End Using
    End Sub

    Private Shared Function Feeds(ByVal plugin As Object) As ListView
        Return Dialogs.Find(Of ListView)(plugin, "lvwFeeds")
    End Function

    Private Shared Function Texts(ByVal lvi As ListViewItem) As String()
        Return lvi.SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Select(Function(s) s.Text).ToArray()
    End Function

    Private Shared Function NotesDir(ByVal ipod As TestIPod, ByVal feed As String) As String
        Return Path.Combine(ipod.Root, "Notes", "RSS News", feed)
    End Function

    <Fact>
    Public Sub AddEditRemoveFeed()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Add(plugin, "World", World, True)
            Dim lvi As ListViewItem = Feeds(plugin).Items.Cast(Of ListViewItem).Single()
            Assert.Equal({"1", "World", World, "True"}, Texts(lvi))
            Assert.True(lvi.Checked)

            lvi.Selected = True
            Using d As New Dialogs(Sub(f)
                                       Assert.Equal(World, Dialogs.Find(Of TextBox)(f, "txtURL").Text)
                                       Fill("Tennis", "http://rss.sportsdesk.example.com/rss/tennis.xml", False)(f)
                                   End Sub)
                plugin.EditButtonClicked()
            End Using
            Assert.Equal({"1", "Tennis", "http://rss.sportsdesk.example.com/rss/tennis.xml", "False"}, Texts(Feeds(plugin).Items(0)))
            Assert.Equal("Tennis", Feeds(TestPlugins.Shown("RSSNews", ipod)).Items(0).SubItems(2).Text)

            Feeds(plugin).Items(0).Selected = True
            Using d As New Dialogs(Sub(f) Dialogs.Close(f, DialogResult.Yes))
                plugin.RemoveButtonClicked()
                Assert.Contains("""Tennis""", d.Shown.Single())
            End Using
            Assert.Equal(0, Feeds(plugin).Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub UntickedFeedIsSkippedAndNotesRemoved()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Add(plugin, "World", World)
            Add(plugin, "Tennis", "http://rss.sportsdesk.example.com/rss/tennis.xml")
            Feeds(plugin).Items(0).Checked = False
            Assert.False(Feeds(TestPlugins.Shown("RSSNews", ipod)).Items(0).Checked)
            plugin.Synchronize()
            Assert.False(Directory.Exists(NotesDir(ipod, "World")))
            Assert.Equal(8, Directory.GetFiles(NotesDir(ipod, "Tennis")).Length)
            plugin.RemoveDataFromiPod()
            Assert.False(Directory.Exists(Path.Combine(ipod.Root, "Notes", "RSS News")))
        End Using
    End Sub

    <Fact>
    Public Sub PreviewListsTheFeedsStories()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Add(plugin, "Gadgets", "http://feeds.techpulse.example.com/rss/gadgets.xml?count=4")
            Feeds(plugin).Items(0).Selected = True
            Dim news As ListView = Dialogs.Find(Of ListView)(plugin, "lvwNews")
            Assert.Equal({"Pocket music player gets a colour screen", "Wireless earbuds learn to cancel noise", "E-reader adds a warm light", "Pocket music player gets a colour screen (2)"},
                         news.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
            Assert.Equal(New DateTime(2024, 5, 6, 7, 30, 0, DateTimeKind.Utc).ToLocalTime().ToString("g"), news.Items(0).Text)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsControlKeepsRetentionDays()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Dim ctl As PluginSettingsControl = plugin.GetSettingsControl()
            Assert.Equal(5D, Dialogs.Find(Of NumericUpDown)(ctl, "nudDays").Value)
            Dialogs.Find(Of NumericUpDown)(ctl, "nudDays").Value = 12
            ctl.Save()
            Assert.Equal("12", New SettingsDB().GetSetting("RSS News", "RetentionDays", ""))
            Assert.Equal(12D, Dialogs.Find(Of NumericUpDown)(plugin.GetSettingsControl(), "nudDays").Value)
        End Using
    End Sub

    <Fact>
    Public Sub SynchronizeWritesNewStoriesOnce()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Add(plugin, "World", World & "?count=3", True)
            plugin.Synchronize()
            Dim text As String = Note.GetEntireNoteText(ipod.Drive, "RSS News\World", "River treaty talks resume in Geneva.txt", False)
            Assert.Contains("By Tomas O'Brien", text)
            Assert.Contains("River treaty talks resume in Geneva with both delegations hopeful of a deal.", text)
            ' The full story: the page's text after its headline.
            Assert.Contains("World Wire world desk: the story is number 2 of the section today.", text)
            Assert.DoesNotContain("<p>", text)
            Assert.Equal(3, Directory.GetFiles(NotesDir(ipod, "World")).Length)

            ' Stories in the history are not written again; a new one in the feed is.
            Feeds(plugin).Items(0).Selected = True
            Using d As New Dialogs(Fill("World", World & "?count=4", True))
                plugin.EditButtonClicked()
            End Using
            plugin.Synchronize()
            Assert.Equal(4, Directory.GetFiles(NotesDir(ipod, "World")).Length)
            Assert.True(File.Exists(Path.Combine(NotesDir(ipod, "World"), "Election count goes into a second day.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub SynchronizeUnderAnotherCultureKnowsTheStoriesItWrote()
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Using ipod As New TestIPod, d As New Dialogs
                Dim plugin As Object = Open(ipod)
                Add(plugin, "World", World & "?count=3")
                plugin.Synchronize()
                Assert.Equal(3, Directory.GetFiles(NotesDir(ipod, "World")).Length)
                ' The history matches the story by its date too, so a deleted note is not written again.
                Dim story As String = Path.Combine(NotesDir(ipod, "World"), "River treaty talks resume in Geneva.txt")
                File.Delete(story)
                plugin.Synchronize()
                Assert.False(File.Exists(story))
                Assert.Empty(d.Shown)
            End Using
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub SynchronizeRemovesNotesOlderThanRetention()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Dim old As String = Path.Combine(NotesDir(ipod, "Old"), "Old story.txt")
            Directory.CreateDirectory(Path.GetDirectoryName(old))
            File.WriteAllText(old, "old")
            File.SetCreationTime(old, Date.Now.AddDays(-3))
            File.SetLastWriteTime(old, Date.Now.AddDays(-3))
            File.SetLastAccessTime(old, Date.Now.AddDays(-3))

            ' 0 keeps every note, so do 4 days; 2 days remove the 3 days old note and its emptied folder.
            For Each days As String In {"0", "4", "2"}
                Call New SettingsDB().SetSetting("RSS News", "RetentionDays", days)
                plugin.Synchronize()
                Assert.Equal(days <> "2", Directory.Exists(NotesDir(ipod, "Old")))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub SuggestedFeedsAddsTheTickedOnesOnce()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Dim pick As Action(Of Form) = Sub(f)
                                              Dim items As ListView = Dialogs.Find(Of ListView)(f, "lvwItems")
                                              Assert.Equal({"", World, "News", "World Wire - World"}, items.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
                                              items.Items(0).Checked = True
                                              items.Items(4).Checked = True
                                              Dialogs.Find(Of Button)(f, "btnOK").PerformClick()
                                          End Sub
            Using d As New Dialogs(pick)
                plugin.CustomButton1Clicked()
            End Using
            Assert.Equal({"1|World Wire - World|" & World, "2|Sports Desk - Football|http://rss.sportsdesk.example.com/rss/football.xml"},
                         Feeds(plugin).Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", Texts(i).Take(3))))
            ' Feeds already in the list are not added again.
            Using d As New Dialogs(pick)
                plugin.CustomButton1Clicked()
            End Using
            Assert.Equal(2, Feeds(plugin).Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub FeedTheSiteRefusesIsReported()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Add(plugin, "Gone", "http://rss.worldwire.example.com/rss/closed.xml")
            Using d As New Dialogs
                plugin.Synchronize()
                Assert.Contains("The news feed http://rss.worldwire.example.com/rss/closed.xml could not be read.", d.Shown.Single())
            End Using
            Assert.False(Directory.Exists(NotesDir(ipod, "Gone")))
        End Using
    End Sub

End Class
