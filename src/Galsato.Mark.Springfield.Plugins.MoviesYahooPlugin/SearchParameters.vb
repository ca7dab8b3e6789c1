''' <summary>
''' Asks for the zip code to search for theaters and a description to show beside the theaters
''' found. MoviesYahoo.AddButtonClicked reads Description and ZipCode after an OK.
''' </summary>
Public Class SearchParameters

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Property Description() As String
        Get
            Return txtDescription.Text.Trim()
        End Get
        Set(ByVal Value As String)
            txtDescription.Text = Value
        End Set
    End Property

    Public Property ZipCode() As String
        Get
            Return txtZipCode.Text.Trim()
        End Get
        Set(ByVal Value As String)
            txtZipCode.Text = Value
        End Set
    End Property

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' While either box is empty, OK does nothing and the dialog stays open.
        If Description.Length > 0 AndAlso ZipCode.Length > 0 Then
            DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

End Class
