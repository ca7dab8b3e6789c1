''' <summary>
''' A dialog form for editing one entry's description, path and subfolder flag, whose properties
''' read and write its controls directly. Destination folder, the file flag and the drive are plain
''' fields that the caller sets before showing the form. OK and Cancel set the dialog result and
''' close the form. The advanced button passes the drive and destination folder to a nested Advanced
''' dialog and keeps its folder only if that dialog returns OK.
''' </summary>
Public Class Edit
    Public Property Description() As String
        Get
            ' The getter trims, so a value set with surrounding spaces reads back without them.
            Return txtName.Text.Trim()
        End Get
        Set(ByVal value As String)
            txtName.Text = value
        End Set
    End Property
    Public Property Path() As String
        Get
            Return txtPath.Text.Trim()
        End Get
        Set(ByVal value As String)
            txtPath.Text = value
        End Set
    End Property
    Public Property IncludeSubFolders() As Boolean
        Get
            Return chkSubFolders.Checked
        End Get
        Set(ByVal value As Boolean)
            chkSubFolders.Checked = value
        End Set
    End Property
    ''' <summary>
    ''' This value is held outside the form's controls, and the advanced button can replace it.
    ''' </summary>
    Private _DestinationFolder As String
    Public Property DestinationFolder() As String
        Get
            Return _DestinationFolder
        End Get
        Set(ByVal value As String)
            _DestinationFolder = value
        End Set
    End Property
    Private _IsFile As Boolean
    Public Property IsFile() As Boolean
        Get
            Return _IsFile
        End Get
        Set(ByVal value As Boolean)
            _IsFile = value
        End Set
    End Property
    Private _iPodDrive As String
    Public Property iPodDrive() As String
        Get
            Return _iPodDrive
        End Get
        Set(ByVal value As String)
            _iPodDrive = value
        End Set
    End Property

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


    Private Sub btnAdvanced_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdvanced.Click
        Dim v As New Advanced
        v.iPodDrive = iPodDrive
        v.DestinationFolder = DestinationFolder
        ' Cancelling the Advanced dialog leaves DestinationFolder unchanged.
        If v.ShowDialog() = DialogResult.OK Then
            DestinationFolder = v.DestinationFolder
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        v.Dispose()
    End Sub
End Class
