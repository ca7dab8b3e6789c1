' A modal editor for notes on an iPod drive, where the user creates a note or loads an existing
' one, and on saving writes it under the selected category folder beneath "Library". The
' constructor stores the drive letter and fills the category list. EditNote preloads the fields,
' records the note's original location and sets edit mode. Save validates the fields and, in edit
' mode, deletes the original note before transferring the new text. Browse fills the name and text
' from a local file.
Imports System.IO
Imports System.Text
Imports System.Resources

Imports Galsato.Mark.Springfield.Libraries.PluginLibrary

Public Class NoteEditor

  Dim textRes As New ResourceManager("Galsato.Mark.Springfield.Plugins.TextLibraryPlugin.AppText", System.Reflection.Assembly.GetExecutingAssembly())
  Dim settingsLib As New SettingsDB()
  Private iPodDrive As String

  Private originalAsContact As Boolean
  Private originalCategory As String
  Private originalNoteFileName As String
  ''' <summary>
  ''' False means Save only adds a new note; EditNote sets it True so Save removes the original
  ''' first.
  ''' </summary>
  Private editMode As Boolean = False

  Public Sub New(ByVal iPodDriveLetter As String)

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    Me.iPodDrive = iPodDriveLetter

    Me.AfterInitialize()

  End Sub

  Private Sub AfterInitialize()

    Me.RefreshCategories()

  End Sub

  ''' <summary>
  ''' Fills the form from the stored note and blocks in ShowDialog until the user closes it.
  ''' </summary>
  Public Sub EditNote(ByVal NoteName As String, ByVal NoteFileName As String, ByVal Category As String, ByVal AsContact As Boolean)

    Dim folderPath As String = "Library\" & Category
    Dim noteText As String = Note.GetEntireNoteText(iPodDrive, folderPath, NoteFileName, AsContact)

    Me.originalCategory = Category
    Me.originalAsContact = AsContact
    ' Kept apart from the editable fields so Save can still find and delete the old note after the
    ' user renames it or changes its category.
    Me.originalNoteFileName = NoteFileName

    Me.cboCategory.Text = Category
    Me.txtName.Text = NoteName
    Me.txtNote.Text = noteText

    Me.editMode = True
    Me.ShowDialog()

  End Sub

  Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
    Me.DialogResult = DialogResult.Cancel
    Me.Close()
  End Sub

  Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

    ' Empty note text is reported before the name is checked, and a name of only spaces counts as
    ' empty.
    If Me.txtNote.Text.Length > 0 Then

      If Me.txtName.Text.Trim.Length > 0 Then

        Try

          Dim category As String = Me.cboCategory.Text
          Dim folder As String = "Library\" & category

          Dim okToTransfer As Boolean = True

          ' A False result from the delete skips the transfer and leaves the dialog open with its
          ' fields unchanged.
          If Me.editMode Then
            Dim originalFolder As String = "Library\" & originalCategory
            okToTransfer = Note.DeleteNoteFromiPod(iPodDrive, originalFolder, Me.originalNoteFileName, Me.originalAsContact)
          End If

          If okToTransfer Then
            ' The name is trimmed at both ends but the note text only at its end, so leading
            ' indentation survives.
            Note.TransferNoteToiPod(Me.iPodDrive, Me.txtName.Text.Trim, Me.txtNote.Text.TrimEnd, folder)

            Me.DialogResult = DialogResult.OK
            Me.Close()
          End If

        Catch ex As Exception
          ' On any failure the error is logged and the dialog stays open for another try.
          LogFile.WriteLog("Library.NoteEditor. btnSave_Click", ex.Message, True, True)
        End Try

      Else
        MessageBox.Show(textRes.GetString("MSG_NO_NAME"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If

    Else
      MessageBox.Show(textRes.GetString("MSG_NO_TEXT"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End If

  End Sub

  Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.Click

    If Me.dlgOpenFile.ShowDialog() = DialogResult.OK Then

      Try

        Dim fullFileName As String = Me.dlgOpenFile.FileName
        Dim noteName As String

        Dim position As Integer = fullFileName.LastIndexOf("\")

        If position > -1 Then
          noteName = fullFileName.Substring(position + 1)
        Else
          noteName = fullFileName
        End If

        position = noteName.LastIndexOf(".")

        If position > -1 Then
          noteName = noteName.Substring(0, position)
        End If

        Me.txtName.Text = noteName

        Dim currentEncoding As System.Text.Encoding = Utilities.GetFileEncoding(fullFileName)
        ' The text is read using the system's default ANSI code page.
        Dim fileReader As New StreamReader(fullFileName, System.Text.Encoding.Default)

        Me.txtNote.Text = fileReader.ReadToEnd()

        fileReader.Close()

      Catch ex As Exception
        MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
      End Try

    End If

  End Sub

  Private Sub RefreshCategories()

    Try

      Dim noteLocation As String = settingsLib.GetSetting("Notes Library", "NoteLocation", "N")
      ' Only the stored value "C" turns categories on; a missing setting defaults to "N".
      Dim useCategories As Boolean = (noteLocation = "C")

      Dim folders As DataTable = Note.GetFolderList(iPodDrive, "Library", useCategories)

      Me.cboCategory.DisplayMember = "foldername"
      Me.cboCategory.ValueMember = "folderpath"
      Me.cboCategory.DataSource = folders

    Catch ex As Exception
      LogFile.WriteLog("NoteEditor.RefreshCategories", ex.Message, True, True)
    End Try

  End Sub

End Class
