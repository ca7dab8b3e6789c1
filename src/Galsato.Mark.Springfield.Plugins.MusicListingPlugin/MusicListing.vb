' Hosts a song browser control inside a plugin, keeping it in step with the plugin's device state
' and passing its progress messages on to the plugin host. The constructor must run
' InitializeComponent before AfterInitialize, because the handlers attach to the browser control
' that InitializeComponent creates. The drive, mount flag, touch flag and device are copied to the
' browser on Load and again on each device change, followed by the browser's own refresh. The
' custom button sends the selected songs to a Parameters dialog.
Imports System.Data.OleDb
Imports SharePodLib

Public Class MusicListing
Inherits Galsato.Mark.Springfield.Libraries.PluginLibrary.BasePlugin
#Region " Global Definitions and Application Startup / Shutdown Routines "
    ''' <summary>
    ''' Supplies localized text, here the message shown when no songs are selected.
    ''' </summary>
    Dim textRes As New System.Resources.ResourceManager("Galsato.Mark.Springfield.Plugins.MusicListingPlugin.AppText", System.Reflection.Assembly.GetExecutingAssembly)

    ' This sub is necessary in order to add code to the Intialization of the form
    ' without the Visual Studio designer deleting it.
    Private Sub AfterInitialize()
        ' control events
        AddHandler sbcBrowser.MessageStart, AddressOf Control_MessageStart
        ' Each handler passes the event on to the matching base On method, so the host sees the
        ' browser's messages as the plugin's own.
        AddHandler sbcBrowser.MessageUpdate, AddressOf Control_MessageUpdate
        AddHandler sbcBrowser.MessageStop, AddressOf Control_MessageStop
    End Sub

    Private Sub MusicListing_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' All four values are set before sbcBrowser.iPodChanged runs, so the browser refreshes
        ' with the current state.
        sbcBrowser.iPodDrive = Me.iPodDrive
        sbcBrowser.iPodMounted = Me.iPodMounted
        sbcBrowser.isTouch = Me.isTouch
        sbcBrowser.iPod = Me.iPod
        sbcBrowser.iPodChanged()
    End Sub
#End Region

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        AfterInitialize()
    End Sub

    Public Overrides Sub iPodChanged()
        ' The copy is skipped until the control sits on a form, and Load does the same copy then;
        ' the base call still runs either way.
        If Me.FindForm() Is Nothing = False Then
            sbcBrowser.iPodDrive = Me.iPodDrive
            sbcBrowser.iPodMounted = Me.iPodMounted
            sbcBrowser.isTouch = Me.isTouch
            sbcBrowser.iPod = Me.iPod
            sbcBrowser.iPodChanged()
        End If
        MyBase.iPodChanged()
    End Sub

#Region " Handle Communication with Songbrowser "
    Private Sub Control_MessageStart(ByVal Title As String, ByVal Message As String, ByVal DisplayCancelButton As Boolean)
        MyBase.OnMessageStart(Title, Message, DisplayCancelButton)
    End Sub

    Private Sub Control_MessageUpdate(ByVal Message As String)
        MyBase.OnMessageUpdate(Message)
    End Sub

    Private Sub Control_MessageStop()
        MyBase.OnMessageStop()
    End Sub

#End Region

    Public Overrides Sub CustomButton1Clicked()

        Dim frmParameters As New Parameters

        'get and store selected table rows
        frmParameters.SongTable = sbcBrowser.SelectedSongs()

        ' When the selection returns zero rows, the information box appears instead of the dialog.
        If frmParameters.SongTable.Rows.Count > 0 Then

            'display parameters form
            frmParameters.ShowDialog()
            frmParameters.Dispose()

        Else

            'no rows selected

            MessageBox.Show(textRes.GetString("MSG_NO_SONGS_SELECTED"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If


    End Sub

End Class
