Imports System.IO
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary
Imports Xunit

''' <summary>
''' The Outlook calendar plugin over an Outlook store file written by each test: days are
''' counted from today, appointments sit at fixed hours so the plugin's day ranges hold them
''' whatever the time of the run.
''' </summary>
<Collection("iPod")>
Public Class OutlookCalendarTests
    Implements IDisposable

    Private ReadOnly storeFile As String = Path.Combine(Path.GetTempPath(), "outlook-" & Guid.NewGuid().ToString("N") & ".xml")

    Public Sub New()
        Environment.SetEnvironmentVariable("OUTLOOK_STORE", storeFile)
        Dispose()
        Dim appts As String = Appt("Dentist", 1, 10, "location=""Main St"" body=""Bring card"" categories=""Health"" sensitivity=""olPrivate"" importance=""olImportanceHigh"" reminder=""15""") &
            Appt("Lunch", 2, 12, "") & Appt("Holiday", 5, 9, "") & Appt("Review", -5, 15, "") &
            Appt("Team meeting", -13, 12, "recurrence=""weekly""")
        File.WriteAllText(storeFile, "<outlook><profile name=""Home"" default=""true""><store name=""Personal Folders"">" &
            "<folder name=""Inbox"" type=""olMailItem"" /><folder name=""Calendar"" type=""olAppointmentItem"">" & appts & "</folder></store></profile>" &
            "<profile name=""Work""><store name=""Work Mailbox""><folder name=""Calendar"" type=""olAppointmentItem"">" & Appt("Standup", 1, 9, "") & "</folder></store></profile></outlook>")
    End Sub

    Private Shared Function Appt(ByVal subject As String, ByVal day As Integer, ByVal hour As Integer, ByVal more As String) As String
        Dim start As DateTime = DateTime.Today.AddDays(day).AddHours(hour)
        Return String.Format("<appointment subject=""{0}"" start=""{1:s}"" end=""{2:s}"" {3} />", subject, start, start.AddHours(1), more)
    End Function

    ' Removes the store and the folders the plugin keeps ticked.
    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(storeFile)
        File.Delete(Path.Combine(Application.UserAppDataPath, "CheckedFolders_olAppointmentItem.xml"))
    End Sub

    ''' <summary>The plugin as the program loads it, shown in a window so its Load runs.</summary>
    Private Shared Function Show(ByVal ipod As TestIPod) As Object
        Dim p As Object = TestPlugins.Shown("OutlookCalendar", ipod)
        Application.DoEvents()
        Return p
    End Function

    Private Shared Sub Close(ByVal p As Object)
        CType(p, Control).FindForm().Dispose()
    End Sub

    Private Shared Function Node(ByVal p As Object, ByVal store As String, ByVal folder As String) As TreeNode
        Dim storeNode As TreeNode = Dialogs.Find(Of TreeView)(CType(p, Control), "trvFolders").Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = store)
        storeNode.Expand()
        Return storeNode.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = folder)
    End Function

    Private Shared Function Preview(ByVal p As Object) As String()
        Dim dv As DataView = CType(Dialogs.Find(Of DataGrid)(CType(p, Control), "xdgAppointments").DataSource, DataView)
        Return dv.Cast(Of DataRowView).Select(Function(r) CStr(r("subject"))).ToArray()
    End Function

    Private Shared Function Ticked(ByVal ipod As TestIPod) As Object
        Dim p As Object = Show(ipod)
        Node(p, "Personal Folders", "Calendar").Checked = True
        Return p
    End Function

    <Fact>
    Public Sub TickedCalendarFolderIsKeptAcrossStarts()
        Using ipod As New TestIPod, d As New Dialogs
            Dim p As Object = Show(ipod)
            Dim tree As TreeView = Dialogs.Find(Of TreeView)(CType(p, Control), "trvFolders")
            Assert.Equal({"Personal Folders"}, tree.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
            Dim cal As TreeNode = Node(p, "Personal Folders", "Calendar")
            Assert.Single(cal.Parent.Nodes)
            cal.Checked = True
            Close(p)
            p = Show(ipod)
            Assert.True(Node(p, "Personal Folders", "Calendar").Checked)
            Assert.Equal({"Dentist (Main St)", "Team meeting", "Lunch"}, Preview(p))
            Node(p, "Personal Folders", "Calendar").Checked = False
            Close(p)
            p = Show(ipod)
            Assert.False(Node(p, "Personal Folders", "Calendar").Checked)
            Close(p)
            Assert.Empty(d.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub PreviewListsTheComingDaysAppointments()
        Using ipod As New TestIPod, d As New Dialogs
            Dim p As Object = Ticked(ipod)
            Dim dv As DataView = CType(Dialogs.Find(Of DataGrid)(CType(p, Control), "xdgAppointments").DataSource, DataView)
            Assert.Equal({"Dentist (Main St)", "Team meeting", "Lunch"}, Preview(p))
            Assert.Equal(DateTime.Today.AddDays(1).AddHours(10), dv(0)("starttime"))
            Assert.Equal(DateTime.Today.AddDays(1).AddHours(11), dv(0)("endtime"))
            p.ShowPreview = False
            Assert.False(Dialogs.Find(Of DataGrid)(CType(p, Control), "xdgAppointments").Visible)
            Assert.Equal(DockStyle.Fill, Dialogs.Find(Of OutlookFolderControl)(CType(p, Control), "ofcFolders").Dock)
            Close(p)
            Assert.Empty(d.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsControlSetsTheRangeAndRecurrences()
        Using ipod As New TestIPod, d As New Dialogs
            Dim p As Object = Ticked(ipod)
            Dim ctl As PluginSettingsControl = p.GetSettingsControl()
            Dim past As CheckBox = Dialogs.Find(Of CheckBox)(ctl, "chkIncludePastAppointments")
            Assert.False(past.Checked)
            Assert.False(Dialogs.Find(Of NumericUpDown)(ctl, "nudPastDays").Enabled)
            Assert.True(Dialogs.Find(Of CheckBox)(ctl, "chkIncludeRecurringAppointments").Checked)
            past.Checked = True
            Assert.True(Dialogs.Find(Of NumericUpDown)(ctl, "nudPastDays").Enabled)
            Dialogs.Find(Of NumericUpDown)(ctl, "nudPastDays").Value = 10
            Dialogs.Find(Of NumericUpDown)(ctl, "nudFutureDays").Value = 10
            Dialogs.Find(Of CheckBox)(ctl, "chkSingleFiles").Checked = True
            ctl.Save()
            Close(p)
            ' Weekly meetings from day -13: days -6, 1 and 8 are in range.
            p = Show(ipod)
            Assert.Equal({"Team meeting", "Review", "Dentist (Main St)", "Team meeting", "Lunch", "Holiday", "Team meeting"}, Preview(p))
            Dialogs.Find(Of CheckBox)(ctl, "chkIncludeRecurringAppointments").Checked = False
            ctl.Save()
            Close(p)
            ' Without recurrences the series is its first meeting, day -13: out of range.
            p = Show(ipod)
            Assert.Equal({"Review", "Dentist (Main St)", "Lunch", "Holiday"}, Preview(p))
            ctl = p.GetSettingsControl()
            Close(p)
            Assert.True(Dialogs.Find(Of CheckBox)(ctl, "chkSingleFiles").Checked)
            Assert.Equal(10D, Dialogs.Find(Of NumericUpDown)(ctl, "nudPastDays").Value)
            Assert.Empty(d.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub SynchronizeWritesOneCalendarFile()
        Using ipod As New TestIPod, d As New Dialogs
            Dim p As Object = Ticked(ipod)
            p.Synchronize()
            Dim lines As String() = File.ReadAllLines(Path.Combine(ipod.Root, "Calendars", "Calendar_" & Application.ProductName & ".ics")).Where(Function(l) l.Length > 0).ToArray()
            Assert.Equal("BEGIN:VCALENDAR", lines(0))
            Assert.Equal(1, lines.Count(Function(l) l = "BEGIN:VCALENDAR"))
            Assert.Equal("END:VCALENDAR", lines.Last())
            Assert.Equal({"SUMMARY:Dentist (Main St)", "SUMMARY:Team meeting", "SUMMARY:Lunch"}, lines.Where(Function(l) l.StartsWith("SUMMARY:")))
            Dim start As String = Utilities.ConvertToiCalDateTime(DateTime.Today.AddDays(1).AddHours(10))
            Assert.Contains("DTSTART:" & start, lines)
            Assert.Contains("DALARM:" & Utilities.ConvertToiCalDateTime(DateTime.Today.AddDays(1).AddHours(9.75)), lines)
            Assert.Contains("TRIGGER:-PT15M", lines)
            Assert.Contains("CLASS:PRIVATE", lines)
            Assert.Contains("PRIORITY:1", lines)
            Assert.Contains("CATEGORIES:Health", lines)
            Assert.Contains("DESCRIPTION;ENCODING=QUOTED-PRINTABLE:Location=20-=20Main=20St=0D=0ABring=20card", lines)
            Close(p)
            Assert.Empty(d.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub SynchronizeWritesOneFilePerAppointment()
        Using ipod As New TestIPod, d As New Dialogs
            Call New SettingsDB().SetSetting("Outlook Calendar", "SingleCalendarFiles", "True")
            Call New SettingsDB().SetSetting("Outlook Calendar", "IncludeFutureDays", "10")
            Dim p As Object = Ticked(ipod)
            p.Synchronize()
            Dim dir As String = Path.Combine(ipod.Root, "Calendars", Application.ProductName, "Calendars", "Personal Folders", "Calendar")
            Dim files As String() = Directory.GetFiles(dir, "*.ics")
            Dim summaries As String() = files.Select(Function(f) File.ReadAllLines(f).Single(Function(l) l.StartsWith("SUMMARY:"))).OrderBy(Function(s) s).ToArray()
            Assert.Equal({"SUMMARY:Dentist (Main St)", "SUMMARY:Holiday", "SUMMARY:Lunch", "SUMMARY:Team meeting", "SUMMARY:Team meeting"}, summaries)
            Assert.All(files, Sub(f) Assert.Equal("END:VCALENDAR", File.ReadAllLines(f).Last(Function(l) l.Length > 0)))
            Assert.False(File.Exists(Path.Combine(ipod.Root, "Calendars", "Calendar_" & Application.ProductName & ".ics")))
            Close(p)
            Assert.Empty(d.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub RemoveDataDeletesTheCalendars()
        Using ipod As New TestIPod, d As New Dialogs
            Dim p As Object = Ticked(ipod)
            p.Synchronize()
            Call New SettingsDB().SetSetting("Outlook Calendar", "SingleCalendarFiles", "True")
            p.Synchronize()
            Dim ics As String = Path.Combine(ipod.Root, "Calendars", "Calendar_" & Application.ProductName & ".ics")
            Assert.False(File.Exists(ics))
            Call New SettingsDB().SetSetting("Outlook Calendar", "SingleCalendarFiles", "False")
            p.Synchronize()
            Assert.True(File.Exists(ics))
            Assert.False(Directory.Exists(Path.Combine(ipod.Root, "Calendars", Application.ProductName, "Calendars")))
            p.RemoveDataFromiPod()
            Assert.False(File.Exists(ics))
            Assert.Empty(Directory.GetFileSystemEntries(Path.Combine(ipod.Root, "Calendars"), "*.ics", SearchOption.AllDirectories))
            Close(p)
            Assert.Empty(d.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub SessionOpensTheProfileThePreferencesName()
        Using ipod As New TestIPod, d As New Dialogs
            Call New SettingsDB().SetSetting(Application.ProductName, "OutlookProfilePrompt", "False")
            Call New SettingsDB().SetSetting(Application.ProductName, "OutlookProfile", "Work")
            Dim p As Object = Show(ipod)
            Node(p, "Work Mailbox", "Calendar").Checked = True
            Assert.Equal({"Standup"}, Preview(p))
            Close(p)
            Call New SettingsDB().SetSetting(Application.ProductName, "OutlookProfile", "Nobody")
            p = Show(ipod)
            Assert.Empty(Dialogs.Find(Of TreeView)(CType(p, Control), "trvFolders").Nodes)
            Close(p)
            Assert.Contains("Nobody", d.Shown.First())
        End Using
    End Sub

    <Fact>
    Public Sub ClickYesIsLaunchedOnlyWhenItIsToBeUsed()
        Using ipod As New TestIPod, d As New Dialogs
            Dim marker As String = Path.Combine(ipod.Root, "clickyes-ran")
            Dim helper As String = Path.Combine(ipod.Root, "ClickYes.sh")
            File.WriteAllText(helper, "#!/bin/sh" & vbLf & "touch '" & marker & "'" & vbLf)
            Process.Start("chmod", "+x " & helper).WaitForExit()
            Dim sett As New SettingsDB
            sett.SetSetting(Application.ProductName, "LaunchClickYes", "True")
            sett.SetSetting(Application.ProductName, "ClickYesLocation", helper & ".missing")
            sett.SetSetting(Application.ProductName, "UseClickYes", "True")
            Dim p As Object = Ticked(ipod)
            sett.SetSetting(Application.ProductName, "UseClickYes", "False")
            sett.SetSetting(Application.ProductName, "ClickYesLocation", helper)
            p.Synchronize()
            Threading.Thread.Sleep(500)
            Assert.False(File.Exists(marker))
            sett.SetSetting(Application.ProductName, "UseClickYes", "True")
            p.Synchronize()
            For i As Integer = 1 To 50
                If File.Exists(marker) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.True(File.Exists(marker))
            Close(p)
            Assert.Empty(d.Shown)
        End Using
    End Sub

End Class
