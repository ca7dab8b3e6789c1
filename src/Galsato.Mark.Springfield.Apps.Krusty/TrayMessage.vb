' A dialog that, on OK, stores under the product name whether the tray message should keep
' appearing, then closes.
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary

Public Class TrayMessage

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim settingsdb As New SettingsDB

        ' The checkbox is inverted, so ticking it saves "False"; Boolean.ToString writes "True" or
        ' "False".
        settingsdb.SetSetting(Application.ProductName, "DisplayTrayMessage", (Not chkDoNotDisplay.Checked).ToString)
        Me.Close()
    End Sub

    Private Sub TrayMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Application.ProductName
    End Sub
End Class
