Public Class SuperRecoveryPlaylistInfo

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'save the setting to the DB
        Try
            ' The stored value is True when the box is unchecked, so the setting reads as "show
            ' this message".
            Dim DoNotShow As Boolean = chkDoNotShow.Checked = False
            'save the setting in the database
            Dim sDB As New SettingsDB
            sDB.SetSetting(Application.ProductName, "DisplaySuperRecoveryPlaylistMsg", DoNotShow.ToString)
        Catch ex As Exception
        End Try
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
