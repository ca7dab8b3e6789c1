Imports System.IO
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary
Imports Xunit

<Collection("iPod")>
Public Class LibraryTests

    <Fact>
    Public Sub NoteWrittenToIPodReadsBack()
        Using ipod As New TestIPod
            Note.TransferNoteToiPod(ipod.Drive, "Shopping", "milk<br>bread", "Lists")
            Assert.True(Directory.Exists(Path.Combine(ipod.Root, "Notes", "Lists")))
            Dim text As String = Note.GetEntireNoteText(ipod.Drive, "Lists", "Shopping.txt", False)
            Assert.Contains("milk", text)
            Assert.Contains("bread", text)
            ' An empty note file reads back empty, with no error.
            File.WriteAllText(Path.Combine(ipod.Root, "Notes", "Lists", "Empty.txt"), "")
            Using d As New Dialogs
                Assert.Equal("", Note.GetEntireNoteText(ipod.Drive, "Lists", "Empty.txt", False))
                Assert.Empty(d.Shown)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub MissingNoteIsReported()
        Using ipod As New TestIPod, d As New Dialogs
            Assert.Equal("", Note.GetEntireNoteText(ipod.Drive, "Lists", "None.txt", False))
            Assert.Contains("None.txt", d.Shown.Single())
        End Using
    End Sub

End Class
