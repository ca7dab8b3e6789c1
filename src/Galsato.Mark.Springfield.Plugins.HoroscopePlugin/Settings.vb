''' <summary>
''' The Horoscope settings page: how many days, from today, are downloaded for each checked sign.
''' Horoscope.ReadSettings reads the same "Horoscope"/"Days" setting.
''' </summary>
Public Class Settings
    Inherits Galsato.Mark.Springfield.Libraries.PluginLibrary.PluginSettingsControl

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Dim objSettingsDB As New Galsato.Mark.Springfield.Libraries.PluginLibrary.SettingsDB
        nudDays.Value = Convert.ToDecimal(objSettingsDB.GetSetting("Horoscope", "Days", "3"))
    End Sub

    Public Overrides Sub Save()

        Dim objSettingsDB As New Galsato.Mark.Springfield.Libraries.PluginLibrary.SettingsDB
        objSettingsDB.SetSetting("Horoscope", "Days", nudDays.Value.ToString)

    End Sub

End Class
