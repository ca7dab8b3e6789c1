Imports Galsato.Mark.Springfield.Libraries.PluginLibrary

Public Class Settings

    'Constructor
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows.Forms Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AfterInitialize()
    End Sub

    Private Sub AfterInitialize()
        Dim setting As SettingsDB = New SettingsDB
        Dim strOrganization As String

        'Get the organization setting
        strOrganization = setting.GetSetting("Movies - Tribute", "Orgnization", "B").ToUpper

        ' M and T pick one view. Any other value selects both, including the "B" default used when
        ' nothing is stored.
        Select Case strOrganization
            Case "M"
                radByMovie.Checked = True
            Case "T"
                radByTheater.Checked = True
            Case Else
                radBoth.Checked = True
        End Select

    End Sub

    Public Overrides Sub Save()
        Dim setting As SettingsDB = New SettingsDB
        Dim strOrganization As String

        'Save the org to the settings table
        If radByMovie.Checked Then
            strOrganization = "M"
        ElseIf radByTheater.Checked Then
            strOrganization = "T"
        Else
            strOrganization = "B"
        End If

        ' The section and key, spelling included, must match AfterInitialize or the choice is not
        ' read back.
        setting.SetSetting("Movies - Tribute", "Orgnization", strOrganization)

    End Sub
End Class
