Imports Galsato.Mark.Springfield.Libraries.PluginLibrary

Public Class Settings
    Inherits PluginSettingsControl

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AfterInitialize()
    End Sub

    Private Sub AfterInitialize()
        Dim dbSettings As SettingsDB

        dbSettings = New SettingsDB
        Try
            Cursor.Current = Cursors.WaitCursor

            'Read settings
            Dim country As String = dbSettings.GetSetting("Directions - Yahoo - US", "Country", "USA")

            ' Any stored value other than "USA", not only "CAN", selects Canada.
            If country = "USA" Then
                Me.radUSA.Checked = True
            Else
                Me.radCanada.Checked = True
            End If
        Catch ex As Exception
            ' A failed read is only logged, so the panel keeps the designer default with USA
            ' checked.
            LogFile.WriteLog("DirectionsYahooUSPlugin.Settings.AfterInitialize", ex.Message, True, True)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Public Overrides Sub Save()
        Dim dbSettings As SettingsDB
        Dim setting As String

        ' Takes the settings from the users active choices
        ' and saves them to the database
        dbSettings = New SettingsDB
        If radUSA.Checked = True Then
            setting = "USA"
        Else
            ' Loading treats every value except "USA" as Canada, so "CAN" restores the Canada
            ' choice.
            setting = "CAN"
        End If

        'Save settings
        dbSettings.SetSetting("Directions - Yahoo - US", "Country", setting)
    End Sub
End Class
