Imports System.IO
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary
Imports Xunit

''' <summary>
''' The Driving Directions plugin: routes fetched from the web stand-in's maps pages, kept in
''' its data file and written to the iPod as notes.
''' </summary>
<Collection("iPod")>
Public Class DirectionsTests

    Private Const Folder As String = "Directions - US + Canada"

    ''' <summary>The plugin loaded as the main window shows it; fresh: with no saved routes.</summary>
    Private Shared Function Plugin(ByVal ipod As TestIPod, Optional ByVal fresh As Boolean = True) As Object
        TestWeb.UseProxy()
        If fresh Then File.Delete(Path.Combine(Application.UserAppDataPath, "Directions_USA_CAN.xml"))
        Dim p As Object = TestPlugins.Load("DirectionsYahooUS", ipod)
        p.CreateControl()
        Return p
    End Function

    ''' <summary>Answers the route dialog as a user does: description, both addresses, then OK.</summary>
    Private Shared Function Route(ByVal desc As String, ByVal fromCsz As String, ByVal toCsz As String, Optional ByVal toCanada As Boolean = False) As Action(Of Form)
        ' The clicks run after the answer returns, so a message box that OK opens is answered in turn.
        Return Sub(f) f.BeginInvoke(CType(
               Sub()
                   Dialogs.Find(Of TextBox)(f, "txtDescription").Text = desc
                   Dialogs.Find(Of TextBox)(f, "txtFromAddress").Text = "123 Main St"
                   Dialogs.Find(Of TextBox)(f, "txtFromCSZ").Text = fromCsz
                   Dialogs.Find(Of TextBox)(f, "txtToAddress").Text = "1 Yonge St"
                   Dialogs.Find(Of TextBox)(f, "txtToCSZ").Text = toCsz
                   Dialogs.Find(Of RadioButton)(f, If(toCanada, "radToCanada", "radToUSA")).Checked = True
                   Dialogs.Find(Of Button)(f, "btnOK").PerformClick()
                   If f.DialogResult <> DialogResult.OK Then Dialogs.Find(Of Button)(f, "btnCancel").PerformClick()
               End Sub, MethodInvoker))
    End Function

    ''' <summary>Closes a message box the route dialog opened, let go of its owner first: under Mono an
    ''' owned form left to the finalizer lays out its owner's finalized controls.</summary>
    Private Shared Sub Dismiss(ByVal f As Form)
        f.Owner = Nothing
        f.Close()
    End Sub

    Private Shared Function Items(ByVal p As Object) As ListView
        Return Dialogs.Find(Of ListView)(p, "lvwItems")
    End Function

    <Fact>
    Public Sub AddFetchesRouteAndPreviewShowsIt()
        Using ipod As New TestIPod, d As New Dialogs(Route("Work", "Springfield, IL 62701", "Toronto, ON M5H 2N2", True))
            Dim p As Object = Plugin(ipod)
            p.AddButtonClicked()
            Assert.Equal("Work", Items(p).Items(0).SubItems(2).Text)
            Items(p).Items(0).Selected = True
            Dim text As String = Dialogs.Find(Of TextBox)(p, "txtPreview").Text
            Assert.Contains("Starting from: 123 Main St, Springfield, IL 62701" & vbCrLf & "Arriving at: 1 Yonge St, Toronto, ON M5H 2N2", text)
            Assert.Contains("Distance: 711.9 mi" & vbCrLf & "Travel Time: 11 hrs 53 mins", text)
            Assert.Contains("1. Head northeast on Main St toward I-55 - 0.8 mi" & vbCrLf & vbCrLf & "2. Take I-55 NORTHEAST - 284.2 mi", text)
        End Using
    End Sub

    <Fact>
    Public Sub EditKeepsAddressesAndFetchesNewRoute()
        Dim before As String = ""
        Using ipod As New TestIPod, d As New Dialogs(Route("Home", "Springfield, IL 62701", "62704"),
                Sub(f)
                    before = Dialogs.Find(Of TextBox)(f, "txtFromCSZ").Text & "|" & Dialogs.Find(Of RadioButton)(f, "radToUSA").Checked
                    Route("Chicago", "Springfield, IL 62701", "Chicago, IL")(f)
                End Sub)
            Dim p As Object = Plugin(ipod)
            p.AddButtonClicked()
            Items(p).Items(0).Selected = True
            p.EditButtonClicked()
            Assert.Equal("Springfield, IL 62701|True", before)
            p = Plugin(ipod, False)
            Assert.Equal("Chicago", Items(p).Items(0).SubItems(2).Text)
            Items(p).Items(0).Selected = True
            Assert.Contains("Arriving at: 1 Yonge St, Chicago, IL 60601", Dialogs.Find(Of TextBox)(p, "txtPreview").Text)
        End Using
    End Sub

    <Fact>
    Public Sub RemoveAsksThenDeletesRoute()
        Using ipod As New TestIPod, d As New Dialogs(Route("Work", "Springfield, IL", "Chicago, IL"), Sub(f) Dialogs.Close(f, DialogResult.Yes))
            Dim p As Object = Plugin(ipod)
            p.AddButtonClicked()
            Items(p).Items(0).Selected = True
            p.RemoveButtonClicked()
            Assert.Contains("'Work'", d.Shown(1))
            Assert.Equal(0, Items(Plugin(ipod, False)).Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub SynchronizeWritesCheckedRoutesAndRemoveDataDeletesThem()
        Using ipod As New TestIPod, d As New Dialogs(Route("Work", "Springfield, IL", "Chicago, IL"), Route("Gym", "62701", "62704"))
            Dim p As Object = Plugin(ipod)
            p.AddButtonClicked()
            p.AddButtonClicked()
            Items(p).Items(1).Checked = False
            p = Plugin(ipod, False)
            Assert.False(Items(p).Items(1).Checked)
            p.Synchronize()
            Dim text As String = Note.GetEntireNoteText(ipod.Drive, Folder, "Work.txt", False)
            Assert.Contains("Starting from: 123 Main St, Springfield, IL 62701" & vbCrLf & vbCrLf & "Arriving at: 1 Yonge St, Chicago, IL 60601", text)
            Assert.Contains("------------------------------" & vbCrLf & "Start: Start at 123 Main St", text)
            Assert.False(File.Exists(Path.Combine(ipod.Root, "Notes", Folder, "Gym.txt")))
            p.RemoveDataFromiPod()
            Assert.False(Directory.Exists(Path.Combine(ipod.Root, "Notes", Folder)))
        End Using
    End Sub

    <Fact>
    Public Sub SettingsCountryIsTheDialogsDefault()
        Dim fromCanada As Boolean
        Using ipod As New TestIPod, d As New Dialogs(Sub(f)
                                                         fromCanada = Dialogs.Find(Of RadioButton)(f, "radFromCAN").Checked
                                                         Dialogs.Close(f, DialogResult.Cancel)
                                                     End Sub)
            Dim p As Object = Plugin(ipod)
            Dim sc As PluginSettingsControl = p.GetSettingsControl()
            Dialogs.Find(Of RadioButton)(sc, "radCanada").Checked = True
            sc.Save()
            Assert.True(Dialogs.Find(Of RadioButton)(p.GetSettingsControl(), "radCanada").Checked)
            p.AddButtonClicked()
            Assert.True(fromCanada)
            Assert.Equal(0, Items(p).Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub AddressNotFoundShowsSitesWarningAndAddsNothing()
        Using ipod As New TestIPod, d As New Dialogs(Route("Lost", "Nowhere, ZZ", "Chicago, IL"), AddressOf Dismiss, Route("", "62701", "60601"), AddressOf Dismiss)
            Dim p As Object = Plugin(ipod)
            p.AddButtonClicked()
            p.AddButtonClicked()
            Assert.Contains("We could not find the starting address:" & vbCrLf & "123 Main St, Nowhere, ZZ, United States" & vbCrLf & "Please check", d.Shown(1))
            Assert.Contains("Please enter a description", d.Shown(3))
            Assert.Equal(0, Items(p).Items.Count)
        End Using
    End Sub

End Class
