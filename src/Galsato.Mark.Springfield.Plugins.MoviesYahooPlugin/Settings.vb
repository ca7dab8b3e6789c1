''' <summary>
''' Loads and stores this plugin's two settings under the "Movies - Yahoo" section: a day count and
''' a one-letter organization code. The constructor fills the controls from stored values right
''' after InitializeComponent, and Save writes the controls' current state back using the same keys
''' and codes.
''' </summary>
Public Class Settings
    Inherits Libraries.PluginLibrary.PluginSettingsControl

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AfterInitialize()

    End Sub

#End Region

    Private Sub AfterInitialize()

        Dim objSettingsDB As New Libraries.PluginLibrary.SettingsDB

        Try
            Cursor.Current = Cursors.WaitCursor

            ' Falls back to "7" when nothing is stored; a non-numeric value, or one outside the
            ' control's range, throws and is logged below, leaving the organization radios unset.
            nudDays.Value = Convert.ToDecimal(objSettingsDB.GetSetting("Movies - Yahoo", "Days", "7"))

            ' Upper-casing lets "m" or "t" match too; any other value, including the default "B",
            ' selects both.
            Dim org As String = objSettingsDB.GetSetting("Movies - Yahoo", "Orgnization", "B").ToUpper
            If org = "M" Then
                radByMovie.Checked = True
            ElseIf org = "T" Then
                radByTheater.Checked = True
            Else
                radBoth.Checked = True
            End If

        Catch ex As Exception

            Libraries.PluginLibrary.LogFile.WriteLog("MoviesYahooPlugin.Settings.Settings_Load", ex.Message, True, True)
        Finally
            ' Runs on success or failure, so the wait cursor never stays on.
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    Public Overrides Sub Save()

        Dim objSettingsDB As New Libraries.PluginLibrary.SettingsDB

        objSettingsDB.SetSetting("Movies - Yahoo", "Days", nudDays.Value.ToString)

        ' Uses the same letters AfterInitialize reads, so saving and reopening restores the same
        ' radio choice.
        Dim org As String
        If radByMovie.Checked Then
            org = "M"
        ElseIf radByTheater.Checked Then
            org = "T"
        Else
            org = "B"
        End If

        objSettingsDB.SetSetting("Movies - Yahoo", "Orgnization", org)

    End Sub

End Class
