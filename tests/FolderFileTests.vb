Imports System.IO
Imports System.Reflection
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary
Imports Xunit

''' <summary>
''' The Folders and Files plugin: entries added, dropped, edited, removed, ticked, previewed,
''' synchronized under the iPod's "&lt;product&gt; Files" folder and removed from it. Sources are
''' Windows paths (backslashes, which MONO_IOMAP resolves), as the plugin parses them.
''' </summary>
<Collection("iPod")>
Public Class FolderFileTests

    Private Shared ReadOnly Dest As String = "iPod\" & Application.ProductName & " Files"

    ''' <summary>The plugin as the program shows it. Its rules take the drive up to its first
    ''' backslash ("E:\"), so the test iPod's folder is handed over in that form.</summary>
    Private Shared Function Open(ByVal ipod As TestIPod, Optional ByVal keep As Boolean = False) As Object
        If Not keep Then File.Delete(Application.UserAppDataPath & "\FolderFile.xml")
        Return TestPlugins.Shown("FolderFile", ipod)
    End Function

    ''' <summary>A source file (with its text) or folder on the "PC", in the scratch folder.</summary>
    Private Shared Function Src(ByVal ipod As TestIPod, ByVal rel As String, Optional ByVal text As String = Nothing) As String
        Dim p As String = ipod.Root & "pc\" & rel
        Directory.CreateDirectory(p.Substring(0, p.LastIndexOf("\")))
        If text IsNot Nothing Then File.WriteAllText(p, text)
        Return p
    End Function

    Private Shared Function Docs(ByVal ipod As TestIPod) As String
        Src(ipod, "Docs\a.txt", "A")
        Src(ipod, "Docs\Sub\b.txt", "B")
        Return Src(ipod, "Docs")
    End Function

    Private Shared Function OnIPod(ByVal ipod As TestIPod, ByVal rel As String) As String
        Return Path.Combine(ipod.Root, Application.ProductName & " Files", rel)
    End Function

    Private Shared Function Items(ByVal plugin As Object) As ListView
        Return Dialogs.Find(Of ListView)(plugin, "lvwItems")
    End Function

    ''' <summary>Each entry's columns after the check box, joined with "|".</summary>
    Private Shared Function Rows(ByVal plugin As Object, Optional ByVal skip As Integer = 1) As String()
        Return Items(plugin).Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(skip).Select(Function(s) s.Text))).ToArray()
    End Function

    ''' <summary>Drops files on the list as Explorer would.</summary>
    Private Shared Sub Drop(ByVal plugin As Object, ByVal ParamArray files() As String)
        Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 0, 0, DragDropEffects.All, DragDropEffects.All)
        GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Items(plugin), {e})
    End Sub

    ''' <summary>Synchronizes, failing on any message (the sync reports its errors that way).</summary>
    Private Shared Sub Sync(ByVal plugin As Object)
        Using d As New Dialogs
            plugin.Synchronize()
            Assert.Empty(d.Shown)
        End Using
    End Sub

    Private Shared Function Answer(ByVal result As DialogResult) As Action(Of Form)
        Return Sub(f) Dialogs.Close(f, result)
    End Function

    Private Shared Function Press(ByVal name As String) As Action(Of Form)
        Return Sub(f) Dialogs.Find(Of Button)(f, name).PerformClick()
    End Function

    ''' <summary>Mono's file picker: names typed in its file name box, then Open.</summary>
    Private Shared Function PickFiles(ByVal ParamArray names() As String) As Action(Of Form)
        Return Sub(f)
                   f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = """" & String.Join(""" """, names) & """"
                   f.Controls.OfType(Of Button)().First(Function(c) c.Text = "Open").PerformClick()
               End Sub
    End Function

    ''' <summary>Mono's folder picker: the folder chosen, then OK.</summary>
    Private Shared Function PickFolder(ByVal folder As String) As Action(Of Form)
        Return Sub(f)
                   CType(f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), FolderBrowserDialog).SelectedPath = folder
                   f.Controls.OfType(Of Button)().First(Function(c) c.Text = "OK").PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub AddFilesAndFolderThroughPickers()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Dim a As String = ipod.Root & "a.txt", b As String = ipod.Root & "b.txt"
            File.WriteAllText(a, "a") : File.WriteAllText(b, "b")
            Using d As New Dialogs(Press("btnAddFiles"), PickFiles(a, b), Answer(DialogResult.Yes), Press("btnAddFolders"), PickFolder(ipod.Root & "Notes"))
                plugin.AddButtonClicked()
                plugin.AddButtonClicked()
                Assert.Contains("2 items", d.Shown(2))
            End Using
            Assert.Equal({a & "|True|False|" & Dest, b & "|True|False|" & Dest, ipod.Root & "Notes|False|True|" & Dest}, Rows(plugin, 3))
        End Using
    End Sub

    <Fact>
    Public Sub DroppedFilesAreAddedOnceAfterConfirmingSeveral()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Dim a As String = Src(ipod, "a.txt", "A"), folder As String = Docs(ipod)
            Drop(plugin, a)
            Using d As New Dialogs(Answer(DialogResult.No), Answer(DialogResult.Yes))
                Drop(plugin, a, folder)
                Assert.Equal(1, Items(plugin).Items.Count)
                Drop(plugin, folder, a)
            End Using
            Assert.Equal({"1|a.txt|" & a & "|True|False|" & Dest, "2|Docs|" & folder & "|False|True|" & Dest}, Rows(Open(ipod, True)))
        End Using
    End Sub

    <Fact>
    Public Sub EditSetsDescriptionAndAdvancedDestination()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Dim folder As String = Docs(ipod), shown As String = Nothing
            Drop(plugin, folder)
            Items(plugin).Items(0).Selected = True
            Dim edit As Action(Of Form) = Sub(f)
                Dialogs.Find(Of TextBox)(f, "txtName").Text = "Papers"
                Dialogs.Find(Of CheckBox)(f, "chkSubFolders").Checked = False
                ' Run in the dialog's own loop, so that the Advanced dialog is answered next.
                f.BeginInvoke(Sub()
                                  Press("btnAdvanced")(f)
                                  Press("btnOK")(f)
                              End Sub)
            End Sub
            Dim advanced As Action(Of Form) = Sub(f)
                Dim box As TextBox = Dialogs.Find(Of TextBox)(f, "txtDestination")
                shown = box.Text
                box.Text = "iPod\Papers"
                Press("btnOK")(f)
            End Sub
            Using d As New Dialogs(edit, advanced)
                plugin.EditButtonClicked()
            End Using
            Assert.Equal(Dest, shown)
            Assert.Equal({"1|Papers|" & folder & "|False|False|iPod\Papers"}, Rows(plugin))
            ' A destination of its own takes the files without the entry's folder.
            Sync(plugin)
            Assert.Equal("A", File.ReadAllText(Path.Combine(ipod.Root, "Papers", "a.txt")))
            Assert.False(Directory.Exists(Path.Combine(ipod.Root, "Papers", "Sub")))
        End Using
    End Sub

    <Fact>
    Public Sub RemoveAsksFirst()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Dim c As String = Src(ipod, "c.txt", "C")
            Drop(plugin, Src(ipod, "a.txt", "A")) : Drop(plugin, c)
            Items(plugin).Items(0).Selected = True
            Using d As New Dialogs(Answer(DialogResult.No), Answer(DialogResult.Yes))
                plugin.RemoveButtonClicked()
                Assert.Equal(2, Items(plugin).Items.Count)
                plugin.RemoveButtonClicked()
                Assert.Contains("""a.txt""", d.Shown(0))
            End Using
            Assert.Equal({"2|c.txt|" & c & "|True|False|" & Dest}, Rows(Open(ipod, True)))
        End Using
    End Sub

    <Fact>
    Public Sub SynchronizeCopiesNewAndChangedFilesOfTickedEntries()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Dim folder As String = Docs(ipod)
            Using d As New Dialogs(Answer(DialogResult.Yes))
                Drop(plugin, folder, Src(ipod, "c.txt", "C"))
            End Using
            Items(plugin).Items(1).Checked = False
            Items(plugin).Items(0).Selected = True
            Dim preview As ListView = Dialogs.Find(Of ListView)(plugin, "lvwPreview")
            Dim target As String = plugin.iPodDrive & Application.ProductName & " Files\Docs\"
            Assert.Equal({target & "a.txt", target & "Sub\b.txt"}, preview.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
            ' The progress window counts the ticked entries (it was given 0 as its maximum) and
            ' closes once, when the sync ends.
            Dim max As Integer = -1, stops As Integer = 0
            AddHandler CType(plugin, BasePlugin).ProgressStart, Sub(t, m, mn, mx, v, cancel) max = mx
            AddHandler CType(plugin, BasePlugin).ProgressStop, Sub() stops += 1
            Sync(plugin)
            Assert.Equal(1, max)
            Assert.Equal(1, stops)
            Assert.Equal("A", File.ReadAllText(OnIPod(ipod, "Docs/a.txt")))
            Assert.Equal("B", File.ReadAllText(OnIPod(ipod, "Docs/Sub/b.txt")))
            Assert.False(Directory.Exists(OnIPod(ipod, "c.txt")))
            Assert.Empty(preview.Items)
            Assert.False(Items(Open(ipod, True)).Items(1).Checked)

            ' Only a source newer than its copy is copied again.
            File.WriteAllText(OnIPod(ipod, "Docs/a.txt"), "kept")
            File.WriteAllText(folder & "\Sub\b.txt", "B2")
            File.SetLastWriteTime(folder & "\Sub\b.txt", Date.Now.AddMinutes(5))
            Sync(plugin)
            Assert.Equal("kept", File.ReadAllText(OnIPod(ipod, "Docs/a.txt")))
            Assert.Equal("B2", File.ReadAllText(OnIPod(ipod, "Docs/Sub/b.txt")))

            ' Cancel stops the copying after the file in hand.
            For Each f As String In {folder & "\a.txt", folder & "\Sub\b.txt"}
                File.WriteAllText(f, "new")
                File.SetLastWriteTime(f, Date.Now.AddMinutes(10))
            Next
            AddHandler CType(plugin, BasePlugin).ProgressUpdate, Sub(m, v) CType(plugin, BasePlugin).ProgressCancelled = True
            Sync(plugin)
            Assert.Equal("new", File.ReadAllText(OnIPod(ipod, "Docs/a.txt")))
            Assert.Equal("B2", File.ReadAllText(OnIPod(ipod, "Docs/Sub/b.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub SettingsControlTurnsOnRemovalOfFilesNoLongerSynchronized()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Drop(plugin, Docs(ipod))
            Dim stray As String = OnIPod(ipod, "Old/x.txt")
            Directory.CreateDirectory(Path.GetDirectoryName(stray))
            File.WriteAllText(stray, "x")
            Sync(plugin)
            Assert.True(File.Exists(stray))

            Dim ctl As PluginSettingsControl = plugin.GetSettingsControl()
            Assert.False(Dialogs.Find(Of CheckBox)(ctl, "chkRemoveMissingFiles").Checked)
            Dialogs.Find(Of CheckBox)(ctl, "chkRemoveMissingFiles").Checked = True
            ctl.Save()
            Assert.True(Dialogs.Find(Of CheckBox)(plugin.GetSettingsControl(), "chkRemoveMissingFiles").Checked)
            Sync(plugin)
            Assert.False(Directory.Exists(OnIPod(ipod, "Old")))
            Assert.Equal("B", File.ReadAllText(OnIPod(ipod, "Docs/Sub/b.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub SingleFileOfAMonoPathIsCopiedUnderItsOwnName()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Dim one As String = Path.Combine(ipod.Root, "one.txt")
            File.WriteAllText(one, "1")
            Drop(plugin, one)
            Sync(plugin)
            Assert.Equal("1", File.ReadAllText(OnIPod(ipod, "one.txt/one.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub FolderOfAMonoPathIsNamedAfterItAndOnlyADeletedSourceGoes()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Dim folder As String = Path.Combine(ipod.Root, "Alpha")
            Directory.CreateDirectory(Path.Combine(folder, "Sub"))
            File.WriteAllText(Path.Combine(folder, "a.txt"), "A")
            File.WriteAllText(Path.Combine(folder, "Sub", "b.txt"), "B")
            Call New SettingsDB().SetSetting("FolderFile", "RemoveMissingFiles", "True")
            Drop(plugin, folder)
            Assert.Equal("Alpha", Items(plugin).Items(0).SubItems(2).Text)
            Sync(plugin)
            File.Delete(Path.Combine(folder, "a.txt"))
            Sync(plugin)
            Assert.False(File.Exists(OnIPod(ipod, "Alpha/a.txt")))
            Assert.Equal("B", File.ReadAllText(OnIPod(ipod, "Alpha/Sub/b.txt")))
            ' A source that cannot be read, such as a folder on a drive that is not plugged in,
            ' takes nothing off the iPod.
            Directory.Move(folder, folder & "-away")
            Sync(plugin)
            Assert.Equal("B", File.ReadAllText(OnIPod(ipod, "Alpha/Sub/b.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub RemoveDataFromiPodDeletesTheFilesFolder()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Drop(plugin, Docs(ipod))
            Sync(plugin)
            File.SetAttributes(OnIPod(ipod, "Docs/a.txt"), FileAttributes.ReadOnly)
            plugin.RemoveDataFromiPod()
            Assert.False(Directory.Exists(OnIPod(ipod, "")))
        End Using
    End Sub

    <Fact>
    Public Sub DataOfAnOlderVersionGetsTheDefaultDestination()
        Using ipod As New TestIPod
            Dim dt As New DataTable("v1_0")
            dt.Columns.Add("id", GetType(Integer)) : dt.Columns.Add("sync", GetType(Boolean))
            dt.Columns.Add("description") : dt.Columns.Add("path")
            dt.Columns.Add("file", GetType(Boolean)) : dt.Columns.Add("includesubdirs", GetType(Boolean))
            dt.Rows.Add(3, True, "Docs", "C:\Docs", False, True)
            Dim ds As New DataSet
            ds.Tables.Add(dt)
            ds.WriteXml(Application.UserAppDataPath & "\FolderFile.xml", XmlWriteMode.WriteSchema)
            Assert.Equal({"3|Docs|C:\Docs|False|True|" & Dest}, Rows(Open(ipod, True)))
        End Using
    End Sub

End Class
