' Settings panel for the Outlook calendar plugin: on construction it reads five values from the
' "Outlook Calendar" section of the settings store into checkboxes and day-count spinners, and
' Save writes them back as text. Booleans round-trip through ToString and Boolean.Parse, and day
' counts through decimal conversion.
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary

Public Class Settings : Inherits Springfield.Libraries.PluginLibrary.PluginSettingsControl


    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Settings Setup
        AfterInitialize()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Private Methods "
    Private Sub AfterInitialize()
        Dim cSettingsDB As SettingsDB = New SettingsDB()

        ' Any parse or conversion failure is logged and ends loading there, so the controls after
        ' the failing one keep their designer values.
        Try
            Cursor.Current = Cursors.WaitCursor

            Me.chkIncludePastAppointments.Checked = Boolean.Parse(cSettingsDB.GetSetting("Outlook Calendar", "IncludePastAppointments", "false"))
            Me.chkIncludeRecurringAppointments.Checked = Boolean.Parse(cSettingsDB.GetSetting("Outlook Calendar", "IncludeRecurringAppointments", "true"))
            Me.chkSingleFiles.Checked = Boolean.Parse(cSettingsDB.GetSetting("Outlook Calendar", "SingleCalendarFiles", "false"))

            ' A value outside the spinner's Minimum or Maximum throws, and the catch below logs
            ' it.
            Me.nudFutureDays.Value = Convert.ToDecimal(cSettingsDB.GetSetting("Outlook Calendar", "IncludeFutureDays", "3"))
            Me.nudPastDays.Value = Convert.ToDecimal(cSettingsDB.GetSetting("Outlook Calendar", "IncludePastDays", "3"))

        Catch ex As Exception
            LogFile.WriteLog("OutlookCalendarPlugin.Settings.Settings_Load", ex.Message, True, True)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
#End Region

#Region " Public overriden Methods "
    ''' <summary>
    ''' Writes text in the form AfterInitialize parses back: a checked box is stored as "True" and
    ''' three days as "3".
    ''' </summary>
    Public Overrides Sub Save()
        Dim cSettingsDB As SettingsDB = New SettingsDB()

        cSettingsDB.SetSetting("Outlook Calendar", "IncludePastAppointments", Me.chkIncludePastAppointments.Checked.ToString())
        cSettingsDB.SetSetting("Outlook Calendar", "IncludeRecurringAppointments", Me.chkIncludeRecurringAppointments.Checked.ToString())
        cSettingsDB.SetSetting("Outlook Calendar", "SingleCalendarFiles", chkSingleFiles.Checked.ToString())
        cSettingsDB.SetSetting("Outlook Calendar", "IncludeFutureDays", Me.nudFutureDays.Value.ToString())
        cSettingsDB.SetSetting("Outlook Calendar", "IncludePastDays", Me.nudPastDays.Value.ToString())
    End Sub
#End Region

#Region " Private Event Handlers "
    ''' <summary>
    ''' The loading in AfterInitialize also raises this when it changes a checkbox's state, so the
    ''' spinner matches the stored setting.
    ''' </summary>
    Private Sub chkIncludePastAppointments_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncludePastAppointments.CheckedChanged
        Me.nudPastDays.Enabled = Me.chkIncludePastAppointments.Checked
    End Sub
#End Region

End Class
