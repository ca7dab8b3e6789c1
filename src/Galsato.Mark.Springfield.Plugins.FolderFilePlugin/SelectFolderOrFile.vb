' Dialog that asks whether to add files or folders: the caller checks DialogResult for OK versus
' Cancel, then reads AddFolders to learn which add button closed it.
Option Strict On

Public Class SelectFolderOrFile

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Set only by the two add buttons, so after a cancel it still holds the default or an earlier
    ''' choice.
    ''' </summary>
    Private _AddFolders As Boolean = False
    Public ReadOnly Property AddFolders() As Boolean
        Get
            Return Me._AddFolders
        End Get
    End Property

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnAddFiles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddFiles.Click
        ' Reset explicitly so a reused form instance never reports an earlier folders choice.
        Me._AddFolders = False
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnAddFolders_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddFolders.Click
        Me._AddFolders = True
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
