' Loads and saves one setting, how the Yahoo UK movie listings are organised, stored as a letter;
' construction shows it in three radio buttons and Save writes the checked one back.
Option Strict On
Option Explicit On 

Imports Galsato.Mark.Springfield.Libraries.PluginLibrary

Partial Public Class Settings

#Region " My Code "

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Must follow InitializeComponent, which creates the radio buttons this sets.
        AfterInitialize()
    End Sub

    Private Sub AfterInitialize()
        Dim settings As New SettingsDB

        Try
            Cursor.Current = Cursors.WaitCursor

            ' A missing or unknown value selects Both; ToUpper lets "m" or "t" match too.
            Select Case settings.GetSetting("Movies - Yahoo UK", "Orgnization", "B").ToUpper
                Case "M" : radByMovie.Checked = True
                Case "T" : radByTheater.Checked = True
                Case Else : radBoth.Checked = True
            End Select

        Catch ex As Exception
            LogFile.WriteLog("MoviesYahooUKPlugin.Settings.Settings_Load", ex.Message, True, True)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Public Overrides Sub Save()
        Dim settings As New SettingsDB

        Dim Org As String

        If radByMovie.Checked Then
            Org = "M"
        ElseIf radByTheater.Checked Then
            Org = "T"
        Else
            Org = "B"
        End If

        ' The key spelling must match the one AfterInitialize reads.
        settings.SetSetting("Movies - Yahoo UK", "Orgnization", Org)
    End Sub

#End Region

End Class
