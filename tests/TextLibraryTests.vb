Imports System.IO
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary
Imports Xunit

''' <summary>
''' The text library plugin: the notes in the categories of the iPod's "Library", added and
''' edited with NoteEditor, previewed and removed, kept as notes or (setting "C") as contact cards.
''' </summary>
<Collection("iPod")>
Public Class TextLibraryTests

    Private Shared Function Open(ByVal ipod As TestIPod, Optional ByVal location As String = "N") As Object
        Call New SettingsDB().SetSetting("Notes Library", "NoteLocation", location)
        Return TestPlugins.Shown("TextLibrary", ipod)
    End Function

    ''' <summary>Fills NoteEditor and saves.</summary>
    Private Shared Function Fill(ByVal name As String, ByVal category As String, ByVal text As String) As Action(Of Form)
        Return Sub(f)
                   Dialogs.Find(Of TextBox)(f, "txtName").Text = name
                   Dialogs.Find(Of ComboBox)(f, "cboCategory").Text = category
                   Dialogs.Find(Of TextBox)(f, "txtNote").Text = text
                   Dialogs.Find(Of Button)(f, "btnSave").PerformClick()
               End Sub
    End Function

    Private Shared Sub Add(ByVal plugin As Object, ByVal name As String, ByVal category As String, ByVal text As String)
        Using d As New Dialogs(Fill(name, category, text))
            plugin.AddButtonClicked()
        End Using
    End Sub

    Private Shared Function List(ByVal plugin As Object) As ListView
        Return Dialogs.Find(Of ListView)(plugin, "lvwNotes")
    End Function

    Private Shared Function Notes(ByVal plugin As Object) As String()
        Return List(plugin).Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(1).Text).OrderBy(Function(s) s).ToArray()
    End Function

    Private Shared Function InLibrary(ByVal ipod As TestIPod, ByVal ParamArray parts() As String) As String
        Return Path.Combine(ipod.Root, "Notes", "Library", Path.Combine(parts))
    End Function

    ''' <summary>Selects the note and returns the text its preview shows.</summary>
    Private Shared Function Preview(ByVal plugin As Object, ByVal name As String) As String
        List(plugin).Items.Cast(Of ListViewItem).First(Function(i) i.Text = name).Selected = True
        Return Dialogs.Find(Of TextBox)(plugin, "txtPreview").Text
    End Function

    <Fact>
    Public Sub AddedNotesAreListedByCategory()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Add(plugin, "Recipe", "Cooking", "Mix well")
            Add(plugin, "Loose", "", "No category")
            Assert.True(File.Exists(InLibrary(ipod, "Cooking", "Recipe.txt")))
            ' The category folder at the top of the library is not listed as a note.
            Assert.Equal({"Loose|", "Recipe|Cooking"}, Notes(plugin))
            Assert.Equal("No category", Preview(plugin, "Loose"))
        End Using
    End Sub

    <Fact>
    Public Sub EmptyNameOrTextIsRefused()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            ' Saved in the editor's own loop, so that its messages are answered (closed) in turn.
            Dim editor As Action(Of Form) = Sub(f) f.BeginInvoke(Sub()
                Dialogs.Find(Of Button)(f, "btnSave").PerformClick()
                Dialogs.Find(Of TextBox)(f, "txtNote").Text = "Text"
                Dialogs.Find(Of Button)(f, "btnSave").PerformClick()
                Fill("Named", "Misc", "Text")(f)
            End Sub)
            Using d As New Dialogs(editor)
                plugin.AddButtonClicked()
                Assert.Contains("text of the note", d.Shown(1))
                Assert.Contains("name for the note", d.Shown(2))
            End Using
            Assert.Equal({"Named|Misc"}, Notes(plugin))
        End Using
    End Sub

    <Fact>
    Public Sub LongNoteIsListedOnceAndPreviewedWhole()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Dim text As String = String.Join(" ", Enumerable.Repeat("word", 1000))
            Add(plugin, "Long", "Books", text)
            Assert.True(File.Exists(InLibrary(ipod, "Books", "Long", "Page 2.txt")))
            Assert.Equal({"Long|Books"}, Notes(plugin))
            Assert.Equal(text, Preview(plugin, "Long"))
        End Using
    End Sub

    <Fact>
    Public Sub EditMovesTheNoteToItsNewCategory()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Add(plugin, "Recipe", "Cooking", "Mix well")
            Preview(plugin, "Recipe")
            Dim shown As String = Nothing
            Using d As New Dialogs(Sub(f)
                                       shown = Dialogs.Find(Of TextBox)(f, "txtNote").Text
                                       Fill("Bread", "Baking", "Knead")(f)
                                   End Sub)
                plugin.EditButtonClicked()
            End Using
            Assert.Equal("Mix well", shown)
            Assert.False(File.Exists(InLibrary(ipod, "Cooking", "Recipe.txt")))
            Assert.Equal({"Bread|Baking"}, Notes(plugin))
            Assert.Equal("Knead", Preview(plugin, "Bread"))
        End Using
    End Sub

    <Fact>
    Public Sub RemoveAsksFirst()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod)
            Add(plugin, "Recipe", "Cooking", "Mix well")
            Preview(plugin, "Recipe")
            Using d As New Dialogs(Sub(f) Dialogs.Close(f, DialogResult.No), Sub(f) Dialogs.Close(f, DialogResult.Yes))
                plugin.RemoveButtonClicked()
                Assert.Equal(1, List(plugin).Items.Count)
                plugin.RemoveButtonClicked()
                Assert.Contains("""Recipe""", d.Shown(0))
            End Using
            Assert.Empty(List(plugin).Items)
            Assert.Empty(Directory.GetFiles(InLibrary(ipod, "Cooking")))
        End Using
    End Sub

    <Fact>
    Public Sub ContactCardsAreAddedPreviewedEditedAndRemoved()
        Using ipod As New TestIPod
            Dim plugin As Object = Open(ipod, "C")
            Dim card As String = Path.Combine(ipod.Root, "Contacts", Application.ProductName, "Library", "Cooking", "Card.vcf")
            Add(plugin, "Card", "Cooking", "Line one" & Environment.NewLine & "Line two")
            Assert.True(File.Exists(card))
            Assert.Equal({"Card|Cooking"}, Notes(plugin))
            Assert.Equal("Line one" & Environment.NewLine & "Line two" & Environment.NewLine, Preview(plugin, "Card"))
            Using d As New Dialogs(Fill("Card", "Cooking", "Changed"), Sub(f) Dialogs.Close(f, DialogResult.Yes))
                plugin.EditButtonClicked()
                Assert.Equal("Changed" & Environment.NewLine, Preview(plugin, "Card"))
                plugin.RemoveButtonClicked()
            End Using
            Assert.False(File.Exists(card))
        End Using
    End Sub

End Class
