Imports Galsato.Mark.Springfield.Libraries.PluginLibrary

Public Class Settings

#Region "Constructors"
    Public Sub New()
        '-------------------------------------------------------------------------------
        ' The constructor is called everytime a new object is created from this class.
        InitializeComponent()
        '-------------------------------------------------------------------------------
        ' Do extra control initialization that needs to be done AFTER InitializeComponent
        AfterInitialize()
    End Sub
#End Region

#Region "Code"
    Private Sub AfterInitialize()
        'After the InitializeComponent, you can fill in combo boxes etc.
        Dim oSettings As New SettingsDB
        Try
            Cursor.Current = Cursors.WaitCursor
            ' A stored value outside 0 to 180, or one that is not a number, throws here; it is
            ' logged and the box keeps its designer value.
            Me.nudDays.Value = Convert.ToDecimal(oSettings.GetSetting("RSS News", "RetentionDays", "5"))
        Catch ex As Exception
            LogFile.WriteLog("OutlookMailPlugin.Settings.Settings_Load", ex.Message, True, True)
        Finally
            ' Reset in Finally so a failed load never leaves the wait cursor showing.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

#End Region

#Region "Methods"
    Public Overloads Overrides Sub Save()
        Dim oSettings As New SettingsDB
        oSettings.SetSetting("RSS News", "RetentionDays", Me.nudDays.Value.ToString)
    End Sub
#End Region

End Class
