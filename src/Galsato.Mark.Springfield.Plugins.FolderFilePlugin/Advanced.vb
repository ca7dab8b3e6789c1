''' <summary>
''' Dialog for choosing a destination folder on the iPod, which the user sees with the word "iPod"
''' in place of the drive part of the path. The caller sets iPodDrive before showing the dialog and
''' reads DestinationFolder after it closes with OK. The Browse button converts the displayed path
''' to a real drive path for the folder picker, then converts the chosen path back. OK and Cancel
''' only set DialogResult and close the form.
''' </summary>
Public Class Advanced
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public Property DestinationFolder() As String
        Get
            ' Trimmed, so spaces the user typed around the path are not passed back to the caller.
            Return Me.txtDestination.Text.Trim
        End Get
        Set(ByVal Value As String)
            Me.txtDestination.Text = Value
        End Set
    End Property

    Private _iPodDrive As String

    Public Property iPodDrive() As String
        Get
            Return _iPodDrive
        End Get
        Set(ByVal Value As String)
            _iPodDrive = Value
        End Set
    End Property

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel

        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = DialogResult.OK

        Me.Close()
    End Sub

    Private Sub btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click
        Me.txtDestination.Text = "iPod\" & Application.ProductName & " Files"
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim strFolder As String = Me.txtDestination.Text
        Dim intLocation As Integer = strFolder.IndexOf("\")
        ' Everything up to and including the first backslash is replaced by the drive, so with
        ' iPodDrive "E:\" the text "iPod\Music" becomes "E:\Music"; if there is no backslash,
        ' IndexOf gives -1 and the whole text is appended.
        strFolder = Me.iPodDrive & strFolder.Substring(intLocation + 1)

        Me.fbdBrowse.SelectedPath = strFolder

        If Me.fbdBrowse.ShowDialog = DialogResult.OK Then
            'Set the text that we'll display to the user
            strFolder = Me.fbdBrowse.SelectedPath
            intLocation = strFolder.IndexOf("\")

            If intLocation > -1 Then
                ' This is the reverse mapping: "E:\Music\Rock" has its first backslash at index 2,
                ' giving "iPod\Music\Rock"; a path with no backslash leaves the text unchanged.
                Me.txtDestination.Text = "iPod" & strFolder.Substring(intLocation)
            End If
        End If

        Me.fbdBrowse.Dispose()
    End Sub
End Class
