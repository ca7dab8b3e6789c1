Imports System.IO
Imports System.Reflection
Imports Galsato.Mark.Springfield.Apps.Krusty
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary
Imports Xunit

''' <summary>
''' The program's own jobs, driven through MainForm as a user would: its menus, toolbar and
''' dialogs, with FolderFile and TextLibrary as the loaded plugins.
''' </summary>
<Collection("iPod")>
Public Class MainFormTests

    Private Shared Function Member(Of T)(ByVal o As Object, ByVal name As String) As T
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance
        Dim p As PropertyInfo = o.GetType().GetProperty(name, flags)
        If p IsNot Nothing Then Return CType(p.GetValue(o, Nothing), T)
        Return CType(o.GetType().GetField(name, flags).GetValue(o), T)
    End Function

    Private Shared Function Invoke(ByVal o As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return o.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, args.Select(Function(a) a.GetType()).ToArray(), Nothing).Invoke(o, args)
    End Function

    Private Shared Sub Click(ByVal main As MainForm, ByVal item As String)
        Member(Of ToolStripItem)(main, item).PerformClick()
    End Sub

    Private Shared Function Plugins(ByVal main As MainForm) As List(Of String)
        Return Member(Of ArrayList)(main, "plugins").Cast(Of BasePlugin).Select(Function(p) p.Name).ToList()
    End Function

    ''' <summary>
    ''' Starts the main window as AppMain does, in the trial, with only these plugins loaded, runs
    ''' the job and closes the window.
    ''' </summary>
    Private Shared Sub Run(ByVal job As Action(Of MainForm), ParamArray loaded() As String)
        Dim table As New Plugin
        For Each row As DataRow In table.GetPluginTable().Rows
            table.UpdatePluginLoadStatus(CStr(row("name")), loaded.Contains(CStr(row("name"))))
        Next
        AppMain.IsTrial = True
        Using main As New MainForm
            main.Show()
            Application.DoEvents()
            Try
                job(main)
            Finally
                main.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub StartShowsTrialAndListsPluginsByGroup()
        Using ipod As New TestIPod
            Dim licence As String = ""
            Using d As New Dialogs(Sub(f)
                                       licence = Dialogs.Find(Of Label)(f, "lblMessage").Text
                                       Dialogs.Find(Of Button)(f, "btnClose").PerformClick()
                                   End Sub)
                Run(Sub(main)
                        Assert.Contains("trial", licence)
                        Assert.Equal(New String() {"FolderFile", "TextLibrary"}, Plugins(main).OrderBy(Function(n) n).ToArray())
                        Dim groups As List(Of String) = Member(Of Panel)(main, "pnlPlugins").Controls.OfType(Of Button).Select(Function(b) b.Text).ToList()
                        Assert.Equal(groups.Distinct().Count(), groups.Count)
                        Assert.NotEmpty(Member(Of ListView)(main, "lvwPlugins").Items)
                        Assert.Equal(Path.GetFileName(ipod.Root.TrimEnd(Path.DirectorySeparatorChar)), Member(Of ToolStripComboBox)(main, "tcbiPod").Text)
                    End Sub, "FolderFile", "TextLibrary")
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub LicenceKeyIsRefusedAndTrialGoesOn()
        Using d As New Dialogs
            AppMain.IsTrial = True
            Using reg As New License
                reg.Show()
                Dialogs.Find(Of MaskedTextBox)(reg, "mtbLicenseKey").Text = "ABCDE12345FGHIJ67890"
                Dialogs.Find(Of Button)(reg, "btnRegister").PerformClick()
                Application.DoEvents()
            End Using
            Assert.Contains("could not be registered", d.Shown.Single())
            Assert.False(AppMain.IsRegistered)
            Assert.True(AppMain.IsTrial)
        End Using
    End Sub

    <Fact>
    Public Sub WithoutIPodTheIPodJobsAreOff()
        Using ipod As New TestIPod, d As New Dialogs
            File.Delete(Environment.GetEnvironmentVariable("SHAREPOD_IPODS"))
            Run(Sub(main)
                    Assert.Equal("iPod could not be located", Member(Of StatusBarPanel)(main, "sbpSync").Text)
                    Assert.False(Member(Of ToolStrip)(main, "tstMain").Enabled)
                    Assert.False(Member(Of ToolStripMenuItem)(main, "SyncAllToolStripMenuItem").Enabled)
                End Sub, "FolderFile")
            File.WriteAllText(Environment.GetEnvironmentVariable("SHAREPOD_IPODS"), ipod.Root)
        End Using
    End Sub

    <Fact>
    Public Sub SelectPluginsUntickedOneIsGoneAfterReload()
        Using ipod As New TestIPod, d As New Dialogs
            Run(Sub(main)
                    Using d2 As New Dialogs(Sub(f)
                                                For Each li As ListViewItem In Dialogs.Find(Of ListView)(f, "lvwPlugins").Items
                                                    li.Checked = li.SubItems(1).Text = "FolderFile"
                                                Next
                                                Dialogs.Find(Of Button)(f, "btnOK").PerformClick()
                                            End Sub)
                        Click(main, "SelectPluginsToolStripMenuItem")
                    End Using
                    Assert.Equal(New String() {"FolderFile"}, Plugins(main).ToArray())
                End Sub, "FolderFile", "TextLibrary")
        End Using
    End Sub

    <Fact>
    Public Sub SyncAllRecordsAndShowsLastSync()
        Using ipod As New TestIPod, d As New Dialogs
            Run(Sub(main)
                    Assert.Contains("Never", Member(Of StatusBarPanel)(main, "sbpSync").Text)
                    Click(main, "SyncAllToolStripMenuItem")
                    Dim lastSync As String = New SettingsDB().GetSetting(Application.ProductName, "LastSync " & Member(Of ToolStripComboBox)(main, "tcbiPod").Text, "")
                    Assert.NotEqual("", lastSync)
                    Assert.Contains(lastSync, Member(Of StatusBarPanel)(main, "sbpSync").Text)
                End Sub, "FolderFile")
        End Using
    End Sub

    <Fact>
    Public Sub ScheduledSyncFromPreferencesRunsWhenDue()
        Using ipod As New TestIPod, d As New Dialogs
            Dim tomorrow As String = Date.Now.AddDays(1).DayOfWeek.ToString.Substring(0, 3)
            Run(Sub(main)
                    Using d2 As New Dialogs(Sub(f)
                                                Dialogs.Find(Of CheckBox)(f, "chkSync" & tomorrow).Checked = True
                                                Dialogs.Find(Of Button)(f, "btnOK").PerformClick()
                                            End Sub)
                        Click(main, "PreferencesToolStripMenuItem")
                    End Using
                    Assert.StartsWith("Next sync:", Member(Of StatusBarPanel)(main, "sbpNextSync").Text)
                    ' The timer finds the sync due once its time has passed.
                    main.GetType().GetField("nextAutoSync", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(main, Date.Now.AddMinutes(-1))
                    Invoke(main, "CheckAutoSync")
                    Assert.NotEqual("", New SettingsDB().GetSetting(Application.ProductName, "LastSync " & Member(Of ToolStripComboBox)(main, "tcbiPod").Text, ""))
                End Sub, "FolderFile")
        End Using
    End Sub

    <Fact>
    Public Sub NextScheduledSyncIsAWeekOnWhenTodaysTimeHasPassed()
        Using ipod As New TestIPod, d As New Dialogs
            Dim today As String = Date.Today.DayOfWeek.ToString.Substring(0, 3)
            Call New SettingsDB().SetSetting(Application.ProductName, "Sync" & today, "true")
            Call New SettingsDB().SetSetting(Application.ProductName, "SyncTime" & today, "12:00 AM")
            Run(Sub(main)
                    Assert.Equal("Next sync: " & Date.Today.AddDays(7).ToShortDateString & " 12:00 AM", Member(Of StatusBarPanel)(main, "sbpNextSync").Text)
                End Sub, "FolderFile")
        End Using
    End Sub

    <Fact>
    Public Sub RemovePluginDataAndRemoveAllDataEmptyThePluginsFolders()
        Using ipod As New TestIPod, d As New Dialogs
            Dim files As String = Path.Combine(ipod.Root, Application.ProductName & " Files")
            Run(Sub(main)
                    For Each item As String In {"RemovePluginDataFromIPodToolStripMenuItem", "RemoveAllDataFromIPodToolStripMenuItem"}
                        Directory.CreateDirectory(files)
                        File.WriteAllText(Path.Combine(files, "a.txt"), "a")
                        Using d2 As New Dialogs(Sub(f) Dialogs.Close(f, DialogResult.Yes))
                            Click(main, item)
                        End Using
                        Assert.False(Directory.Exists(files))
                    Next
                End Sub, "FolderFile")
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingAnotherIPodHandsItToThePlugins()
        Using ipod As New TestIPod, other As New TestIPod, d As New Dialogs
            File.WriteAllLines(Environment.GetEnvironmentVariable("SHAREPOD_IPODS"), {ipod.Root, other.Root})
            Run(Sub(main)
                    Dim box As ToolStripComboBox = Member(Of ToolStripComboBox)(main, "tcbiPod")
                    Assert.Equal(2, box.Items.Count)
                    box.SelectedIndex = 1
                    Dim plugin As BasePlugin = Member(Of ArrayList)(main, "plugins").Cast(Of BasePlugin).Single()
                    Assert.Equal(other.Drive, plugin.iPodDrive)
                    Assert.Equal(box.Text, plugin.iPodName)
                End Sub, "FolderFile")
        End Using
    End Sub

    <Fact>
    Public Sub AfterARefreshTheChosenIPodStaysAndEjectTakesTheOneShown()
        Using a As New TestIPod, b As New TestIPod, c As New TestIPod, d As New Dialogs
            Dim list As String = Environment.GetEnvironmentVariable("SHAREPOD_IPODS")
            File.WriteAllLines(list, {a.Root, b.Root})
            Run(Sub(main)
                    Dim box As ToolStripComboBox = Member(Of ToolStripComboBox)(main, "tcbiPod")
                    Dim drive As Func(Of String) = Function() Member(Of ArrayList)(main, "plugins").Cast(Of BasePlugin).Single().iPodDrive
                    box.SelectedIndex = 1
                    File.WriteAllLines(list, {a.Root, b.Root, c.Root})
                    Click(main, "CheckForIPodsToolStripMenuItem")
                    Assert.Equal(b.Drive, drive())
                    box.SelectedIndex = 2
                    Assert.Equal(c.Drive, drive())
                    Click(main, "EjectIPodToolStripMenuItem")
                    Assert.Equal({a.Root, b.Root}, File.ReadAllLines(list))
                    box.SelectedIndex = 1
                    Assert.Equal(b.Drive, drive())
                    Click(main, "EjectIPodToolStripMenuItem")
                    Assert.Equal({a.Root}, File.ReadAllLines(list))
                    Assert.Equal(a.Drive, drive())
                End Sub, "FolderFile")
        End Using
    End Sub

    <Fact>
    Public Sub DockingAnIPodWithSyncOnDockSyncsIt()
        Using ipod As New TestIPod, d As New Dialogs
            Dim list As String = Environment.GetEnvironmentVariable("SHAREPOD_IPODS")
            File.WriteAllText(list, "")
            Call New SettingsDB().SetSetting(Application.ProductName, "SyncOnDock", "true")
            Run(Sub(main)
                    Dim box As ToolStripComboBox = Member(Of ToolStripComboBox)(main, "tcbiPod")
                    File.WriteAllText(list, ipod.Root)
                    Dim until As Date = Date.Now.AddSeconds(10)
                    Do While box.Items.Count = 0 AndAlso Date.Now < until
                        Application.DoEvents()
                        Threading.Thread.Sleep(50)
                    Loop
                    Invoke(main, "CheckAutoSync")
                    Assert.NotEqual("", New SettingsDB().GetSetting(Application.ProductName, "LastSync " & box.Text, ""))
                End Sub, "FolderFile")
        End Using
    End Sub

    <Fact>
    Public Sub CheckForUpdatesNeedsARegisteredCopy()
        Using ipod As New TestIPod, d As New Dialogs
            Run(Sub(main)
                    Click(main, "CheckForUpdatesToolStripMenuItem")
                    Assert.Contains("unregistered copy", d.Shown.Last())
                End Sub, "FolderFile")
        End Using
    End Sub

    <Fact>
    Public Sub EjectDisconnectsTheIPod()
        Using ipod As New TestIPod, d As New Dialogs
            Run(Sub(main)
                    Click(main, "EjectIPodToolStripMenuItem")
                    Application.DoEvents()
                    Assert.Equal("", File.ReadAllText(Environment.GetEnvironmentVariable("SHAREPOD_IPODS")).Trim())
                    Assert.Equal(0, Member(Of ToolStripComboBox)(main, "tcbiPod").Items.Count)
                    Assert.False(Member(Of ToolStripMenuItem)(main, "EjectIPodToolStripMenuItem").Enabled)
                End Sub, "FolderFile")
        End Using
    End Sub

    <Fact>
    Public Sub PluginSettingsShowsAndSavesEachControl()
        Using ipod As New TestIPod, d As New Dialogs
            Run(Sub(main)
                    Dim shown As Integer = 0
                    Using d2 As New Dialogs(Sub(f)
                                                Dim panel As Panel = Dialogs.Find(Of Panel)(f, "pnlSettings")
                                                shown = panel.Controls.Count
                                                panel.Controls(0).Controls.OfType(Of CheckBox).First().Checked = True
                                                Dialogs.Find(Of Button)(f, "btnOK").PerformClick()
                                            End Sub)
                        Click(main, "PluginSettingsToolStripMenuItem")
                    End Using
                    Assert.Equal(1, shown)
                    Assert.Equal("True", New SettingsDB().GetSetting("FolderFile", "RemoveMissingFiles", "false"))
                End Sub, "FolderFile")
        End Using
    End Sub

    <Fact>
    Public Sub PreferencesAreSavedReadBackAndProxyUsed()
        Using ipod As New TestIPod, d As New Dialogs
            Run(Sub(main)
                    Using d2 As New Dialogs(Sub(f)
                                                Dialogs.Find(Of CheckBox)(f, "chkProxy").Checked = True
                                                Dialogs.Find(Of TextBox)(f, "txtAddress").Text = "127.0.0.1"
                                                Dialogs.Find(Of TextBox)(f, "txtPort").Text = "8765"
                                                Dialogs.Find(Of RadioButton)(f, "radNotesContacts").Checked = True
                                                Dialogs.Find(Of Button)(f, "btnOK").PerformClick()
                                            End Sub)
                        Click(main, "PreferencesToolStripMenuItem")
                    End Using
                    Dim proxyOn As Boolean, contacts As Boolean
                    Using d3 As New Dialogs(Sub(f)
                                                proxyOn = Dialogs.Find(Of CheckBox)(f, "chkProxy").Checked
                                                contacts = Dialogs.Find(Of RadioButton)(f, "radNotesContacts").Checked
                                                Dialogs.Find(Of Button)(f, "btnCancel").PerformClick()
                                            End Sub)
                        Click(main, "PreferencesToolStripMenuItem")
                    End Using
                    Assert.True(proxyOn)
                    Assert.True(contacts)
                    Assert.Equal("C", New SettingsDB().GetSetting("Notes Library", "NoteLocation", "N"))
                    Internet.SetupProxy()
                    Assert.Equal("http://127.0.0.1:8765/", CType(Net.WebRequest.DefaultWebProxy, Net.WebProxy).Address.ToString())
                End Sub, "FolderFile")
        End Using
    End Sub

    <Fact>
    Public Sub CloseXWithScheduleGoesToTrayWithMessage()
        Using ipod As New TestIPod, d As New Dialogs
            Call New SettingsDB().SetSetting(Application.ProductName, "SyncOnDock", "true")
            Run(Sub(main)
                    ' The close X sends SC_CLOSE, then closes the window.
                    Dim m As Message = Message.Create(main.Handle, &H112, New IntPtr(&HF060), IntPtr.Zero)
                    main.GetType().GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, New Object() {m})
                    Dim shown As String = ""
                    Using d2 As New Dialogs(Sub(f)
                                                shown = f.GetType().Name
                                                f.Close()
                                            End Sub)
                        main.Close()
                    End Using
                    Assert.Equal("TrayMessage", shown)
                    Assert.False(main.Visible)
                    Assert.True(Member(Of NotifyIcon)(main, "notifyIcon").Visible)
                    Member(Of MenuItem)(main, "mnuNotifySyncAll").PerformClick()
                    Assert.NotEqual("", New SettingsDB().GetSetting(Application.ProductName, "LastSync " & Member(Of ToolStripComboBox)(main, "tcbiPod").Text, ""))
                    Member(Of MenuItem)(main, "mnuNotifyOpen").PerformClick()
                    Assert.True(main.Visible)
                    Call New SettingsDB().SetSetting(Application.ProductName, "SyncOnDock", "false")
                End Sub, "FolderFile")
        End Using
    End Sub

    <Fact>
    Public Sub ProgressWindowCancelReachesThePlugin()
        Using ipod As New TestIPod, d As New Dialogs
            Run(Sub(main)
                    Invoke(main, "PlugIn_MessageStart", "Working", "Please wait", True)
                    Dim window As Form = Member(Of Form)(main, "myMessageWindow")
                    Assert.True(Dialogs.Find(Of Button)(window, "btnCancel").Visible)
                    Dialogs.Find(Of Button)(window, "btnCancel").PerformClick()
                    Assert.True(Member(Of BasePlugin)(main, "currentPlugin").ProgressCancelled)
                    Invoke(main, "PlugIn_MessageStop")
                    Assert.Null(Member(Of Form)(main, "myMessageWindow"))
                End Sub, "FolderFile")
        End Using
    End Sub

    <Fact>
    Public Sub CancelDuringASyncStopsIt()
        Using ipod As New TestIPod, d As New Dialogs
            File.Delete(Application.UserAppDataPath & "\Horoscope.xml")
            TestWeb.UseProxy()
            Run(Sub(main)
                    For Each li As ListViewItem In Dialogs.Find(Of ListView)(Member(Of ArrayList)(main, "plugins")(0), "lvwSigns").Items
                        li.Checked = True
                    Next
                    Using timer As New Timer With {.Interval = 50, .Enabled = True}
                        AddHandler timer.Tick, Sub()
                                                   Dim window As Form = Member(Of Form)(main, "myMessageWindow")
                                                   If window IsNot Nothing Then Dialogs.Find(Of Button)(window, "btnCancel").PerformClick()
                                               End Sub
                        Click(main, "SyncPluginToolStripMenuItem")
                    End Using
                    ' Each of the 12 signs has 3 days; the sync stops before the next sign.
                    Assert.InRange(Directory.GetFiles(Path.Combine(ipod.Root, "Notes", "Horoscopes"), "*", SearchOption.AllDirectories).Length, 3, 33)
                    Assert.Null(Member(Of Form)(main, "myMessageWindow"))
                End Sub, "Horoscope")
        End Using
    End Sub

    <Fact>
    Public Sub EachPluginsToolbarAndDescriptionFitTheWindow()
        Using ipod As New TestIPod, d As New Dialogs
            Dim all As String() = (New Plugin).GetPluginTable().Rows.Cast(Of DataRow).Select(Function(r) CStr(r("name"))).ToArray()
            Run(Sub(main)
                    Dim bar As ToolStrip = Member(Of ToolStrip)(main, "tstMain")
                    Dim description As LinkLabel = Member(Of LinkLabel)(main, "lnkDescription")
                    Dim shown As Integer = 0
                    For Each group As Button In Member(Of Panel)(main, "pnlPlugins").Controls.OfType(Of Button).ToList()
                        group.PerformClick()
                        For Each li As ListViewItem In Member(Of ListView)(main, "lvwPlugins").Items
                            li.Selected = True
                            bar.PerformLayout()
                            Assert.Equal(li.Text & ": ", li.Text & ": " & String.Join(", ", bar.Items.Cast(Of ToolStripItem).Where(Function(i) i.Placement = ToolStripItemPlacement.Overflow).Select(Function(i) i.Text)))
                            Assert.InRange(description.GetPreferredSize(New Size(description.Width, 0)).Height, 0, description.Height)
                            shown += 1
                        Next
                    Next
                    Assert.Equal(all.Length, shown)
                End Sub, all)
        End Using
    End Sub

    <Fact>
    Public Sub EjectStaysAtTheRightAfterAPluginWithItsOwnButton()
        Using ipod As New TestIPod, d As New Dialogs
            Run(Sub(main)
                    Dim list As ListView = Member(Of ListView)(main, "lvwPlugins")
                    Dim pick As Action(Of String()) = Sub(names)
                                                          For Each name As String In names
                                                              For Each group As Button In Member(Of Panel)(main, "pnlPlugins").Controls.OfType(Of Button).ToList()
                                                                  group.PerformClick()
                                                                  For Each li As ListViewItem In list.Items.Cast(Of ListViewItem).Where(Function(i) CType(i.Tag, BasePlugin).Name = name).ToList()
                                                                      li.Selected = True
                                                                  Next
                                                              Next
                                                              Application.DoEvents()
                                                          Next
                                                      End Sub
                    pick({"RSSNews", "WeatherChannel"})
                    Dim eject As ToolStripItem = Member(Of ToolStripItem)(main, "tbtEject")
                    Assert.Equal(ToolStripItemPlacement.Main, eject.Placement)
                    Assert.True(eject.Bounds.Left > Member(Of ToolStripItem)(main, "tbtSyncAll").Bounds.Right)
                    'in a narrower window, buttons that overflowed come back in order
                    main.Width = 980
                    pick({"RSSNews", "Horoscope"})
                    Dim before As ToolStripItem = Member(Of ToolStripItem)(main, "tbtSettings")
                    For Each name As String In {"tbtSyncPlugin", "tbtSyncAll", "tbtEject"}
                        Dim item As ToolStripItem = Member(Of ToolStripItem)(main, name)
                        Assert.Equal(ToolStripItemPlacement.Main, item.Placement)
                        Assert.True(item.Bounds.Left >= before.Bounds.Right, name)
                        before = item
                    Next
                End Sub, "RSSNews", "WeatherChannel", "Horoscope")
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsProductAndVersion()
        Using about As New About
            about.Show()
            Assert.Equal("About " & Application.ProductName, about.Text)
            Assert.Contains(Application.ProductVersion, Dialogs.Find(Of Label)(about, "lblVersion").Text)
            Assert.Contains(Application.ProductName, Dialogs.Find(Of LinkLabel)(about, "lnkWeb").Text)
        End Using
    End Sub

    <Fact>
    Public Sub SupportCopyOfTheIPodDatabaseInflatesToIt()
        Using ipod As New TestIPod, d As New Dialogs
            Dim db As String = Path.Combine(ipod.Root, "iPod_Control", "iTunes", "iTunesDB")
            File.WriteAllBytes(db, Enumerable.Range(0, 5000).Select(Function(i) CByte(i Mod 7)).ToArray())
            Run(Sub(main)
                    Click(main, "MakeCopyOfIPodiPhoneDatabaseToSendToSupportToolStripMenuItem")
                    Dim bytes As Byte() = File.ReadAllBytes(Path.Combine(Application.UserAppDataPath, "iTunesDB_copy.zlib"))
                    Using z As New IO.Compression.DeflateStream(New MemoryStream(bytes, 2, bytes.Length - 2), IO.Compression.CompressionMode.Decompress), out As New MemoryStream
                        z.CopyTo(out)
                        Assert.Equal(File.ReadAllBytes(db), out.ToArray())
                    End Using
                    Assert.Contains("iTunesDB_copy.zlib", d.Shown.Last())
                End Sub, "FolderFile")
        End Using
    End Sub

End Class
