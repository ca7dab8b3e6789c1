Imports Galsato.Mark.Springfield.Libraries.PluginLibrary

''' <summary>
''' The notes of the iPod's text library: each category is a folder under "Library" in the notes
''' library (or, in contacts mode, cards under the product's contacts folder), edited with
''' NoteEditor.
''' </summary>
Public Class TextLibrary

    Private textRes As System.Resources.ResourceManager = New System.Resources.ResourceManager("Galsato.Mark.Springfield.Plugins.TextLibraryPlugin.AppText", System.Reflection.Assembly.GetExecutingAssembly)

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Notes are kept as contact cards when the library's location setting is "C", as NoteEditor
    ''' and Note.TransferNoteToiPod read it.
    ''' </summary>
    Private Function AsContacts() As Boolean
        Return New SettingsDB().GetSetting("Notes Library", "NoteLocation", "N") = "C"
    End Function

    Private Sub RefreshData()
        lvwNotes.Items.Clear()
        txtPreview.Text = ""
        If Not iPodMounted Then Exit Sub

        Dim asContact As Boolean = AsContacts()
        ' Notes saved without a category sit at the top of the library.
        AddNotes("", asContact)
        For Each folder As DataRow In Note.GetFolderList(iPodDrive, "Library", asContact).Rows
            AddNotes(folder.Item("foldername").ToString(), asContact)
        Next
    End Sub

    Private Sub AddNotes(ByVal Category As String, ByVal AsContact As Boolean)
        For Each dr As DataRow In Note.GetNoteList(iPodDrive, "Library\" & Category, AsContact).Rows
            ' At the top of the library the folders are the categories, not paged notes.
            If Category.Length > 0 OrElse CType(dr.Item("multipart"), Boolean) = False Then
                ' Subitem 1 is the category; the Tag holds the file (or paged note folder) name.
                Dim lItem As ListViewItem = New ListViewItem(dr.Item("title").ToString())
                lItem.SubItems.Add(Category)
                lItem.Tag = dr.Item("filename").ToString()
                lvwNotes.Items.Add(lItem)
            End If
        Next
    End Sub

    Private Sub DisplayPreview()
        If txtPreview.Visible = True AndAlso lvwNotes.SelectedItems.Count > 0 Then
            With lvwNotes.SelectedItems(0)
                txtPreview.Text = Note.GetEntireNoteText(iPodDrive, "Library\" & .SubItems(1).Text, .Tag.ToString(), AsContacts())
            End With
        Else
            txtPreview.Text = ""
        End If
    End Sub

    Public Overrides Sub iPodChanged()
        RefreshData()
    End Sub

    Public Overrides Sub AddButtonClicked()
        If iPodMounted Then
            Dim frm As New NoteEditor(iPodDrive)
            frm.ShowDialog()
            frm.Dispose()
            RefreshData()
        End If
    End Sub

    Public Overrides Sub EditButtonClicked()
        If lvwNotes.SelectedItems.Count > 0 Then
            With lvwNotes.SelectedItems(0)
                Dim frm As New NoteEditor(iPodDrive)
                frm.EditNote(.Text, .Tag.ToString(), .SubItems(1).Text, AsContacts())
                frm.Dispose()
            End With
            RefreshData()
        End If
    End Sub

    Public Overrides Sub RemoveButtonClicked()
        If lvwNotes.SelectedItems.Count > 0 Then
            With lvwNotes.SelectedItems(0)
                If MessageBox.Show(String.Format(textRes.GetString("MSG_VERIFY_REMOVE"), .Text), Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Note.DeleteNoteFromiPod(iPodDrive, "Library\" & .SubItems(1).Text, .Tag.ToString(), AsContacts())
                    RefreshData()
                End If
            End With
        End If
    End Sub

    Protected Overrides Sub ShowPreviewChanged()
        txtPreview.Visible = ShowPreview
        splSplitter.Visible = ShowPreview
        If ShowPreview = True Then
            lvwNotes.Dock = DockStyle.Top
        Else
            lvwNotes.Dock = DockStyle.Fill
        End If
        DisplayPreview()
    End Sub

    Private Sub TextLibrary_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshData()
    End Sub

    Private Sub lvwNotes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwNotes.SelectedIndexChanged
        DisplayPreview()
    End Sub

    Private Sub lvwNotes_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwNotes.Resize
        Utilities.ResizeLastListViewColumn(lvwNotes)
    End Sub

End Class
