''' <summary>
''' Startup dialog shown by AppMain.Main that saves DisplayiTunesSyncMsg as the inverse of the
''' do-not-display check box, ignores any failure to save, and always closes with OK.
''' </summary>
Public Class DisableiTunesSync

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            Dim displayMsg As Boolean = Not chkDoNotDisplay.Checked
            Dim appSettings As New Libraries.PluginLibrary.SettingsDB
            appSettings.SetSetting(Application.ProductName, "DisplayiTunesSyncMsg", displayMsg.ToString)
        Catch
        End Try
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub
End Class
