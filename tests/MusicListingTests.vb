Imports System.IO
Imports Xunit

''' <summary>
''' The Music Listing plugin over an iPod whose track database is written by the SharePodLib
''' stand-in's make-ipod.py: its song browser (playlists and songs of the iPod), and the listing
''' of the selected songs as text, CSV, HTML and tree HTML, with the Style Editor and its preview.
''' </summary>
<Collection("iPod")>
Public Class MusicListingTests

    Private Const Songs As String = "{'name':'Test Pod','tracks':[" &
        "{'title':'Blue Train','artist':'John Coltrane','album':'Blue Train','genre':'Jazz','track':1,'year':1957,'stars':5,'playcount':12,'size':10240000}," &
        "{'title':'Locomotion','artist':'John Coltrane','album':'Blue Train','genre':'Jazz','track':4,'year':1957,'stars':3,'playcount':2}," &
        "{'title':'Paranoid Android','artist':'Radiohead','album':'OK Computer','genre':'Rock','track':2,'year':1997,'stars':4,'playcount':7,'lastplayed':'2024-05-01 20:15:00'}]," &
        "'playlists':[{'name':'Mixes','folder':true},{'name':'Trains','parent':'Mixes','tracks':['Locomotion','Blue Train']}]}"

    ''' <summary>
    ''' Lays out the iPod folder with the track database of the JSON spec (see make-ipod.py).
    ''' </summary>
    Public Shared Sub MakeIPod(ByVal root As String, ByVal spec As String)
        Dim script As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "stubs", "SharePodLib", "make-ipod.py")
        Dim psi As New ProcessStartInfo("python3", """" & script & """ """ & root & """ -")
        psi.UseShellExecute = False
        psi.RedirectStandardInput = True
        Using p As Process = Process.Start(psi)
            p.StandardInput.Write(spec)
            p.StandardInput.Close()
            p.WaitForExit()
            Assert.Equal(0, p.ExitCode)
        End Using
    End Sub

    ''' <summary>The plugin as the program shows it, its browser listing the test iPod.</summary>
    Private Shared Function Open(ByVal ipod As TestIPod) As Object
        MakeIPod(ipod.Root, Songs.Replace("'", """"))
        Return TestPlugins.Shown("MusicListing", ipod)
    End Function

    Private Shared Function SongList(ByVal plugin As Object) As ListView
        Return Dialogs.Find(Of ListView)(plugin, "lvwSongs")
    End Function

    Private Shared Function Titles(ByVal plugin As Object) As String()
        Return SongList(plugin).Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
    End Function

    ''' <summary>
    ''' An answer run from the window's message loop rather than from the Dialogs timer, so the
    ''' message boxes its clicks open are answered too.
    ''' </summary>
    Private Shared Function Later(ByVal answer As Action(Of Form)) As Action(Of Form)
        Return Sub(f) f.BeginInvoke(New MethodInvoker(Sub() answer(f)))
    End Function

    ''' <summary>Selects the songs at these rows, then lists them in the given format.</summary>
    Private Shared Function Export(ByVal plugin As Object, ByVal format As String, ByVal file As String, ParamArray rows() As Integer) As String
        For Each r As Integer In rows
            SongList(plugin).Items(r).Selected = True
        Next
        Using d As New Dialogs(Later(Sub(f)
                                         Dialogs.Find(Of RadioButton)(f, format).Checked = True
                                         Dialogs.Find(Of TextBox)(f, "txtDestination").Text = file
                                         Dialogs.Find(Of Button)(f, "btnOK").PerformClick()
                                         Dialogs.Close(f, DialogResult.OK)
                                     End Sub))
            plugin.CustomButton1Clicked()
            Assert.Contains("The music listing has been created.", d.Shown(1))
        End Using
        Return IO.File.ReadAllText(file)
    End Function

    <Fact>
    Public Sub BrowserListsThePlaylistsAndTheirSongs()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Dim playlists As ComboBox = Dialogs.Find(Of ComboBox)(plugin, "cboPlaylists")
            Assert.Equal({"Test Pod", "Mixes", "Trains"}, playlists.Items.Cast(Of String))
            Assert.Equal({"Blue Train", "Locomotion", "Paranoid Android"}, Titles(plugin))
            Dim android As ListViewItem = SongList(plugin).Items(2)
            Assert.Equal({"Paranoid Android", "Radiohead", "OK Computer", "Rock", "* * * * ", "7", New DateTime(2024, 5, 1, 20, 15, 0).ToString("g")},
                         android.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
            playlists.SelectedIndex = 2
            Assert.Equal({"Locomotion", "Blue Train"}, Titles(plugin))
            playlists.SelectedIndex = 1
            Assert.Empty(Titles(plugin))
        End Using
    End Sub

    <Fact>
    Public Sub TextListingOfTheSelectedSongs()
        Using ipod As New TestIPod
            Dim text As String = Export(Open(ipod), "radFormatText", Path.Combine(ipod.Root, "list.txt"), 0, 2)
            Assert.Contains("Number of Songs: 2", text)
            Assert.Contains("Genre: Jazz" & Environment.NewLine, text)
            Assert.Contains("    01  Blue Train  1957  192 kbps  " & (10000.0).ToString("#,###,##0") & " KB  *****  Played: 12", text)
            Assert.Contains("Radiohead" & Environment.NewLine & "OK Computer", text)
            Assert.DoesNotContain("Locomotion", text)
        End Using
    End Sub

    <Fact>
    Public Sub CsvListingOfTheSelectedSongs()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Dim lines As String() = Export(plugin, "radFormatCSV", Path.Combine(ipod.Root, "list.csv"), 1, 2).TrimEnd().Split(New String() {Environment.NewLine}, StringSplitOptions.None)
            Assert.Equal({"""Genre"",""Artist"",""Album"",""Track"",""Title"",""Year"",""Bit Rate (kbps)"",""Size (KB)"",""Rating"",""Play Count""",
                          """Jazz"",""John Coltrane"",""Blue Train"",4,""Locomotion"",""1957"",""192"",""" & (4000000 / 1024).ToString("#,###,##0") & """,""***"",""2""",
                          """Rock"",""Radiohead"",""OK Computer"",2,""Paranoid Android"",""1997"",""192"",""" & (4000000 / 1024).ToString("#,###,##0") & """,""****"",""7"""}, lines)
            ' The choices are kept for the next listing.
            Dim csv As Boolean, dest As String = Nothing
            Using d As New Dialogs(Sub(f)
                                       csv = Dialogs.Find(Of RadioButton)(f, "radFormatCSV").Checked
                                       dest = Dialogs.Find(Of TextBox)(f, "txtDestination").Text
                                       Dialogs.Close(f, DialogResult.Cancel)
                                   End Sub)
                plugin.CustomButton1Clicked()
            End Using
            Assert.True(csv)
            Assert.Equal(Path.Combine(ipod.Root, "list.csv"), dest)
        End Using
    End Sub

    <Fact>
    Public Sub HtmlListingOfTheSelectedSongs()
        Using ipod As New TestIPod
            Dim html As String = Export(Open(ipod), "radFormatHTMLStatic", Path.Combine(ipod.Root, "list.html"), 0, 1, 2)
            Assert.Contains("<td colspan=8 align=center class=title>iPod Music Listing</td>", html)
            Assert.Contains("<td class=genre colspan=8>Rock<br><hr></td>", html)
            Assert.Contains("<td class=song>&nbsp;&nbsp;Locomotion</td>", html)
            Assert.Contains("<td class=playcount>&nbsp;&nbsp;played: 12</td>", html)
            Assert.EndsWith("</html>", html.TrimEnd())
        End Using
    End Sub

    <Fact>
    Public Sub TreeHtmlListingOfTheSelectedSongs()
        Using ipod As New TestIPod
            Dim html As String = Export(Open(ipod), "radFormatHTMLTree", Path.Combine(ipod.Root, "tree.html"), 2)
            Assert.Contains("javascript:expandAll()"">Expand All</a>", html)
            Assert.Contains("Paranoid Android", html)
            Assert.Contains("OK Computer", html)
            Assert.DoesNotContain("Coltrane", html)
        End Using
    End Sub

    <Fact>
    Public Sub StyleEditorPreviewsAndKeepsTheStyle()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Dim preview As String = Path.Combine(Path.GetTempPath(), "ExportPreview.html")
            File.Delete(preview)
            SongList(plugin).Items(0).Selected = True
            Using d As New Dialogs(Later(Sub(f)
                                             Dialogs.Find(Of Button)(f, "btnStyleEditor").PerformClick()
                                             Dialogs.Close(f, DialogResult.Cancel)
                                         End Sub),
                                   Later(Sub(f)
                                             Dialogs.Find(Of TextBox)(f, "txtListTitle").Text = "Road Songs"
                                             Dialogs.Find(Of Button)(f, "btnPreview").PerformClick()
                                             Dialogs.Find(Of Button)(f, "btnOK").PerformClick()
                                         End Sub))
                plugin.CustomButton1Clicked()
                Assert.Equal("Style Editor: ", d.Shown(1))
            End Using
            Assert.Contains("class=title>Road Songs</td>", File.ReadAllText(preview))
            Assert.Contains("class=title>Road Songs</td>", Export(plugin, "radFormatHTMLStatic", Path.Combine(ipod.Root, "list.html")))
        End Using
    End Sub

    <Fact>
    Public Sub NoSongsSelectedIsReported()
        Using ipod As New TestIPod, d As New Dialogs
            Open(ipod).CustomButton1Clicked()
            Assert.EndsWith(": Please select the songs you want in the listing first.", d.Shown.Single())
        End Using
    End Sub

End Class
