Imports Galsato.Mark.Springfield.Libraries.PluginLibrary

''' <summary>
''' The plugin's settings panel: whether Synchronize removes files from the iPod's files folder
''' that are no longer part of any synchronized entry.
''' </summary>
Public Class Settings

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AfterInitialize()
    End Sub

    Private Sub AfterInitialize()
        Dim db As SettingsDB = New SettingsDB()

        Try
            Me.chkRemoveMissingFiles.Checked = Boolean.Parse(db.GetSetting("FolderFile", "RemoveMissingFiles", "false"))
        Catch ex As Exception
            LogFile.WriteLog("FolderFilePlugin.Settings.AfterInitialize", ex.Message, True, True)
        End Try
    End Sub

    Public Overrides Sub Save()
        Dim db As SettingsDB = New SettingsDB()

        ' Written as "True"/"False", which Synchronize reads back with Boolean.Parse.
        db.SetSetting("FolderFile", "RemoveMissingFiles", Me.chkRemoveMissingFiles.Checked.ToString())
    End Sub

End Class
