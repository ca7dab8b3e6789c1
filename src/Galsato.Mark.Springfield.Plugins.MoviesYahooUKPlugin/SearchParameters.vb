Imports System.Resources

Public Class SearchParameters
    Private textRes As New System.Resources.ResourceManager("Galsato.Mark.Springfield.Plugins.MoviesYahooUKPlugin.AppText", System.Reflection.Assembly.GetExecutingAssembly())

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Property City() As String
        Get
            ' Callers get the text without surrounding spaces, but the box keeps them.
            Return (txtCity.Text.Trim())
        End Get
        Set(ByVal Value As String)
            txtCity.Text = Value
        End Set
    End Property

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' This lets ShowDialog callers tell Cancel from OK.
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' While the box is empty or holds only spaces, OK does nothing, so the dialog stays open and
        ' DialogResult stays unset.
        If txtCity.Text.Trim().Length > 0 Then
            DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

End Class
