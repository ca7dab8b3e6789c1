' Defines the base class for plugins that a host lists, configures and drives. Design-time
' attributes describe its properties, which are backed by fields that derived classes set. Derived
' classes override the empty hook methods to respond to host actions. They report progress,
' messages and downloads by calling the protected On methods, which raise the matching events for
' the host to handle. Sync status is read from and written to a plugin table on each call, and log
' writes pass straight through to the shared log.
Option Explicit On
Option Strict On

Imports System.ComponentModel

''' <summary>
''' The Category, Description and Browsable attributes on its properties control how each one
''' appears in a property grid. Browsable(False) keeps runtime-only values such as the drive, name
''' and main form out of that grid.
''' </summary>
Public Class BasePlugin
    ''' <summary>
    ''' Tells listeners to show a progress display for the given range and starting value. The
    ''' plugin raises it through OnProgressStart, and ProgressUpdate and ProgressStop follow it.
    ''' </summary>
    Public Event ProgressStart(ByVal Title As String, ByVal Message As String, ByVal MinimumValue As Integer, ByVal MaximumValue As Integer, ByVal CurrentValue As Integer, ByVal DisplayCancelButton As Boolean)

    ''' <summary>
    ''' Carries a new message and position inside the range given by the last ProgressStart.
    ''' </summary>
    Public Event ProgressUpdate(ByVal Message As String, ByVal CurrentValue As Integer)

    Public Event ProgressStop()

    ''' <summary>
    ''' The text-only counterpart of ProgressStart. It is followed by MessageUpdate and closed by
    ''' MessageStop.
    ''' </summary>
    Public Event MessageStart(ByVal Title As String, ByVal Message As String, ByVal DisplayCancelButton As Boolean)

    Public Event MessageUpdate(ByVal Message As String)

    Public Event MessageStop()

    ''' <summary>
    ''' The size is an Integer, so it cannot carry values above Integer.MaxValue.
    ''' </summary>
    Public Event DownloadStart(ByVal FileSize As Integer)

    Public Event DownloadUpdate(ByVal Progress As Integer)

    ''' <summary>
    ''' InitializeComponent runs before any other setup, so designer-set property values are already
    ''' in place for anything added after it.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "AutomaticProperties"     ' Important for Option Explicit, Option Strict

    ''' <summary>
    ''' The icon is stored as given, and the sizes named in the description are not checked here.
    ''' </summary>
    <Category("Plugin"), Description("An icon used when showing this plugin in various lists - must include at least a 16x16, a 24x24, and a 32x32 version."), Browsable(True)> Public Property PluginIcon() As System.Drawing.Icon
        Get
            Return p_PluginIcon
        End Get
        Set(ByVal Value As System.Drawing.Icon)
            p_PluginIcon = Value
        End Set
    End Property
    ''' <summary>
    ''' The field is protected, so derived classes can assign it directly instead of going through
    ''' the property.
    ''' </summary>
    Protected p_PluginIcon As System.Drawing.Icon

    <Category("Plugin"), Description("Text to display when listing this plugin on various lists"), Localizable(True), Browsable(True)> Public Property Caption() As String
        Get
            Return p_Caption
        End Get
        Set(ByVal Value As String)
            p_Caption = Value
        End Set
    End Property
    ''' <summary>
    ''' A plugin that never sets a caption is listed under this default text.
    ''' </summary>
    Protected p_Caption As String = "Plugin"

    <Category("Plugin"), Description("A one-line description of what this plugin does - displayed in various lists to let the user know what it does"), Localizable(True), Browsable(True)> Public Property ShortDescription() As String
        Get
            Return p_ShortDescription
        End Get
        Set(ByVal Value As String)
            p_ShortDescription = Value
        End Set
    End Property
    Protected p_ShortDescription As String

    ''' <summary>
    ''' The flag is only stored here. This class never compares it with iPodMounted or iPod.
    ''' </summary>
    <Category("Plugin"), Description("Set to true if this plugin requires an iPod to be connected for it to be able to work"), Browsable(True)> Public Property RequiresiPod() As Boolean
        Get
            Return p_RequiresiPod
        End Get
        Set(ByVal Value As Boolean)
            p_RequiresiPod = Value
        End Set
    End Property
    Protected p_RequiresiPod As Boolean = False

    <Category("Plugin"), Description("Flag indicating if this plugin requires an iPod that has notes ability (i.e. not 1G, 2G or shuffle)"), Browsable(True)> Public Property RequiresiPodWithNotes() As Boolean
        Get
            Return p_RequiresiPodWithNotes
        End Get
        Set(ByVal Value As Boolean)
            p_RequiresiPodWithNotes = Value
        End Set
    End Property
    Protected p_RequiresiPodWithNotes As Boolean = False

    ''' <summary>
    ''' This is a runtime value, hidden from the designer grid, with no default, so it stays Nothing
    ''' until it is assigned.
    ''' </summary>
    <Browsable(False)> Public Property iPodDrive() As String
        Get
            Return p_iPodDrive
        End Get
        Set(ByVal Value As String)
            p_iPodDrive = Value
        End Set
    End Property
    Protected p_iPodDrive As String

    <Browsable(False)> Public Property iPodName() As String
        Get
            Return p_iPodName
        End Get
        Set(ByVal Value As String)
            p_iPodName = Value
        End Set
    End Property
    Protected p_iPodName As String

    ''' <summary>
    ''' The attribute on both the property and its field keeps this member out of CLS-compliance
    ''' checking, as needed when exposing the SharePodLib.IPod type.
    ''' </summary>
    <Browsable(False), CLSCompliant(False)> Public Property iPod() As SharePodLib.IPod
        Get
            Return p_iPod
        End Get
        Set(ByVal Value As SharePodLib.IPod)
            p_iPod = Value
        End Set
    End Property
    <CLSCompliant(False)> Protected p_iPod As SharePodLib.IPod

    <Category("Plugin"), Description("Set to true if this plugin should automatically be loaded if the user hasn't selected any plugins yet."), Browsable(True)> Public Property LoadByDefault() As Boolean
        Get
            Return p_LoadByDefault
        End Get
        Set(ByVal Value As Boolean)
            p_LoadByDefault = Value
        End Set
    End Property
    Protected p_LoadByDefault As Boolean = False

    ''' <summary>
    ''' This flag goes with Synchronize, which does nothing unless a derived class overrides it.
    ''' </summary>
    <Category("Plugin"), Description("Set this to true if this plugin has a synchronize method that can be called"), Browsable(True)> Public Property CanSync() As Boolean
        Get
            Return p_CanSync
        End Get
        Set(ByVal Value As Boolean)
            p_CanSync = Value
        End Set
    End Property
    Protected p_CanSync As Boolean

    <Category("Plugin"), Description("Set this to true if this plugin can work ok with an iPod shuffle"), Browsable(True)> Public Property WorksWithShuffle() As Boolean
        Get
            Return p_WorksWithShuffle
        End Get
        Set(ByVal Value As Boolean)
            p_WorksWithShuffle = Value
        End Set
    End Property
    Protected p_WorksWithShuffle As Boolean = False

    ''' <summary>
    ''' The version is kept as free text, and no comparison against the running application happens
    ''' in this class.
    ''' </summary>
    <Category("Plugin"), Description("The minimum version number of the main application that is required to use this plugin."), Browsable(True)> Public Property ApplicationVersionRequired() As String
        Get
            Return p_ApplicationVersionRequired
        End Get
        Set(ByVal Value As String)
            p_ApplicationVersionRequired = Value
        End Set
    End Property
    Protected p_ApplicationVersionRequired As String

    <Category("Plugin"), Description("Information about this plugin that will display below the toolbar to give the user an idea of what the plugin does and how to use it."), Localizable(True), Browsable(True)> Public Property Information() As String
        Get
            Return p_Information
        End Get
        Set(ByVal Value As String)
            p_Information = Value
        End Set
    End Property
    Protected p_Information As String

    ''' <summary>
    ''' Describes the connected device, while TouchCompatible states what the plugin supports. The
    ''' two are separate flags that this class never cross-checks.
    ''' </summary>
    <Browsable(False)> Public Property isTouch() As Boolean
        Get
            Return p_isTouch
        End Get
        Set(ByVal Value As Boolean)
            p_isTouch = Value
        End Set
    End Property
    Protected p_isTouch As Boolean

    <Browsable(False)> Public Property iPodMounted() As Boolean
        Get
            Return p_iPodMounted
        End Get
        Set(ByVal Value As Boolean)
            p_iPodMounted = Value
        End Set
    End Property
    Protected p_iPodMounted As Boolean

    ''' <summary>
    ''' Reads Application.UserAppDataPath on every access instead of caching it. That path comes
    ''' from the running application's company, product and version, so all plugins in one process
    ''' share the same folder.
    ''' </summary>
    <Browsable(False)> Public ReadOnly Property DataPath() As String
        Get
            Return Application.UserAppDataPath()
        End Get
    End Property

    ''' <summary>
    ''' The backing field is Private, unlike most others here, so derived classes must use this
    ''' property to reach the form.
    ''' </summary>
    <Browsable(False)> Public Property MainForm() As System.Windows.Forms.Form
        Get
            Return p_MainForm
        End Get
        Set(ByVal Value As System.Windows.Forms.Form)
            p_MainForm = Value
        End Set
    End Property
    Private p_MainForm As Form

    ''' <summary>
    ''' The setter calls CancelChanged on every assignment, even when the value is unchanged, so
    ''' overrides may run more than once for a single cancel.
    ''' </summary>
    <Browsable(False)> Public Property ProgressCancelled() As Boolean
        Get
            Return p_ProgressCancelled
        End Get
        Set(ByVal Value As Boolean)
            p_ProgressCancelled = Value
            CancelChanged()
        End Set
    End Property
    ''' <summary>
    ''' The field is private so that every change passes through the setter and reaches the
    ''' CancelChanged hook.
    ''' </summary>
    Private p_ProgressCancelled As Boolean = False
#End Region

#Region "User Settable Properties"
    'If all of these aren't on all classes derived
    'off of BasePlugin, then it doesn't appear they were all set,
    'even though they have default values (see ShowPreview for instance)
    <Category("Plugin"), Description("Does this plugin have a Settings control?"), Browsable(True)> Public Property HasSettingsControl() As Boolean
        Get
            Return p_HasSettingsControl
        End Get
        Set(ByVal Value As Boolean)
            p_HasSettingsControl = Value
        End Set
    End Property
    ''' <summary>
    ''' The default of False matches GetSettingsControl returning Nothing. A derived class that sets
    ''' this to True should also override GetSettingsControl to return a control.
    ''' </summary>
    Private p_HasSettingsControl As Boolean = False

    ''' <summary>
    ''' When set, this flag is paired with the AddButtonClicked override that handles the click.
    ''' </summary>
    <Category("Plugin"), Description("Set this to True if this plugin needs an Add button to be available."), Browsable(True)> Public Property RequiresAddButton() As Boolean
        Get
            Return p_RequiresAddButton
        End Get
        Set(ByVal Value As Boolean)
            p_RequiresAddButton = Value
        End Set
    End Property
    Private p_RequiresAddButton As Boolean = False

    <Category("Plugin"), Description("Set this to True if this plugin needs a Edit button to be available."), Browsable(True)> Public Property RequiresEditButton() As Boolean
        Get
            Return p_RequiresEditButton
        End Get
        Set(ByVal Value As Boolean)
            p_RequiresEditButton = Value
        End Set
    End Property
    Private p_RequiresEditButton As Boolean = False

    ''' <summary>
    ''' The Add, Edit and Remove flags are independent, so any combination can be requested, and
    ''' each one pairs with its own Clicked override.
    ''' </summary>
    <Category("Plugin"), Description("Set this to True if this plugin needs a Remove button to be available."), Browsable(True)> Public Property RequiresRemoveButton() As Boolean
        Get
            Return p_RequiresRemoveButton
        End Get
        Set(ByVal Value As Boolean)
            p_RequiresRemoveButton = Value
        End Set
    End Property
    Private p_RequiresRemoveButton As Boolean = False

    <Localizable(True), Category("Plugin"), Description("The 'noun' to use in the text for the various actions that can be performed on this plugin (add, remove, and/or edit). This noun will be included in the text after the action verb. For instance, if the noun is 'Folder', the Add button would read 'Add Folder'."), Browsable(True)> Public Property ActionNoun() As String
        Get
            Return p_ActionNoun
        End Get
        Set(ByVal Value As String)
            p_ActionNoun = Value
        End Set
    End Property
    ''' <summary>
    ''' The noun is localizable and has no default, so it stays Nothing until set.
    ''' </summary>
    Protected p_ActionNoun As String

    ''' <summary>
    ''' Works with CustomButton1Icon, CustomButton1Text and the CustomButton1Clicked override, which
    ''' together describe and handle the one custom button.
    ''' </summary>
    <Category("Plugin"), Description("Flag to indicate if this plugin requires a custom button in the main application toolbar in addition to the normal add/remove/edit buttons."), Browsable(True)> Public Property RequiresCustomButton1() As Boolean
        Get
            Return p_RequiresCustomButton1
        End Get
        Set(ByVal Value As Boolean)
            p_RequiresCustomButton1 = Value
        End Set
    End Property
    Protected p_RequiresCustomButton1 As Boolean

    <Browsable(True), Category("Plugin"), Description("An icon used to display on custom button #1 - must include at least a 16x16 and a 24x24 version.")> Public Property CustomButton1Icon() As System.Drawing.Icon
        Get
            Return p_CustomButton1Icon
        End Get
        Set(ByVal Value As System.Drawing.Icon)
            p_CustomButton1Icon = Value
        End Set
    End Property
    Protected p_CustomButton1Icon As System.Drawing.Icon

    <Localizable(True), Browsable(True), Category("Plugin"), Description("The text to display on custom button #1.")> Public Property CustomButton1Text() As String
        Get
            Return p_CustomButton1Text
        End Get
        Set(ByVal Value As String)
            p_CustomButton1Text = Value
        End Set
    End Property
    Protected p_CustomButton1Text As String


    ''' <summary>
    ''' This property shares its name with the Category attribute used throughout the class.
    ''' </summary>
    <Localizable(True), Category("Plugin"), Description("The category this plugin belongs to. This determines the Outlook Bar buttons that will be created."), Browsable(True)> Public Property Category() As String
        Get
            Return p_Category
        End Get
        Set(ByVal Value As String)
            p_Category = Value
        End Set
    End Property
    Protected p_Category As String

    ''' <summary>
    ''' The setter raises the hook only when the value actually changes. Because the default is
    ''' True, assigning True to a new instance triggers nothing, while assigning False calls
    ''' ShowPreviewChanged once.
    ''' </summary>
    <Browsable(False)> Public Property ShowPreview() As Boolean
        Get
            Return p_ShowPreview
        End Get
        Set(ByVal Value As Boolean)
            If p_ShowPreview <> Value Then
                p_ShowPreview = Value
                ShowPreviewChanged()
            End If
        End Set
    End Property
    Protected p_ShowPreview As Boolean = True

    ''' <summary>
    ''' A new instance reports trial mode until told otherwise. IsTrialVersion and
    ''' IsRegisteredVersion are set independently and are not kept consistent with each other here.
    ''' </summary>
    <Localizable(True), Category("Plugin"), Description("Flag indicating if we are in trial mode or not."), Browsable(True)> Public Property IsTrialVersion() As Boolean
        Get
            Return p_IsTrialVersion
        End Get
        Set(ByVal Value As Boolean)
            p_IsTrialVersion = Value
        End Set
    End Property
    Protected p_IsTrialVersion As Boolean = True

    <Localizable(True), Category("Plugin"), Description("Flag indicating if user has registered this copy or not."), Browsable(True)> Public Property IsRegisteredVersion() As Boolean
        Get
            Return p_IsRegisteredVersion
        End Get
        Set(ByVal Value As Boolean)
            p_IsRegisteredVersion = Value
        End Set
    End Property
    Protected p_IsRegisteredVersion As Boolean = False

    <Localizable(True), Category("Plugin"), Description("Flag indicating if this is a beta version."), Browsable(True)> Public Property IsBeta() As Boolean
        Get
            Return p_IsBeta
        End Get
        Set(ByVal Value As Boolean)
            p_IsBeta = Value
        End Set
    End Property
    ''' <summary>
    ''' Like the other flags in this region, this is only stored here, with no checks made by this
    ''' class.
    ''' </summary>
    Protected p_IsBeta As Boolean = False

    <Localizable(True), Category("Plugin"), Description("Flag indicating if this plugin can be used with Sideshow Bob."), Browsable(True)> Public Property SideshowBobEnabled() As Boolean
        Get
            Return p_SideshowBobEnabled
        End Get
        Set(ByVal Value As Boolean)
            p_SideshowBobEnabled = Value
        End Set
    End Property
    Protected p_SideshowBobEnabled As Boolean = False

    <Localizable(True), Category("Plugin"), Description("Flag indicating if this plugin can be used with iPod touch and iPhone."), Browsable(True)> Public Property TouchCompatible() As Boolean
        Get
            Return p_TouchCompatible
        End Get
        Set(ByVal Value As Boolean)
            p_TouchCompatible = Value
        End Set
    End Property
    Protected p_TouchCompatible As Boolean = False
#End Region


    ''' <summary>
    ''' Method to retrieve this plugin's sync status from the plugin database
    ''' </summary>
    ''' <returns>Boolean - True if plugins 'sync' status is set to sync into iPods, False if not.</returns>
    Public Function GetSyncStatus() As Boolean
        ' Builds a new Plugin and loads its table before looking up the status. The lookup depends
        ' on that load, and the key is this instance's Name, so two plugins sharing a Name share
        ' one status.
        Dim plug As New Plugin
        plug.GetPluginTable()
        Return plug.GetPluginSyncStatus(Me.Name)
    End Function

    ''' <summary>
    ''' Method to set this plugin's sync status in the plugin database
    ''' </summary>
    ''' <param name="IncludeInSync">Boolean - New 'sync' status for this plugin, True if this plugin should be included in sync, False if not.</param>
    Public Sub SetSyncStatus(ByVal IncludeInSync As Boolean)
        ' Loads the table the same way as GetSyncStatus before the update, keyed by Name. Nothing
        ' is cached between calls, so each call reloads the table.
        Dim plug As New Plugin
        plug.GetPluginTable()
        plug.UpdatePluginSyncStatus(Me.Name, IncludeInSync)
    End Sub

#Region "Methods to write to the log"
    ''' <summary>
    ''' Routine to call to write out new log entries
    ''' </summary>
    ''' <param name="Location">Calling method</param>
    ''' <param name="LogText">Text to log</param>
    ''' <param name="IsError">Boolean to indicate if this is an error or not</param>
    ''' <param name="DisplayMessageBox">Boolean to indicate if we will display a MessageBox</param>
    Protected Sub WriteLog(ByVal Location As String, ByVal LogText As String, ByVal IsError As Boolean, ByVal DisplayMessageBox As Boolean)
        ' Passes all four arguments through unchanged, so whether an error is flagged or a
        ' MessageBox is shown is decided entirely by LogFile.WriteLog.
        LogFile.WriteLog(Location, LogText, IsError, DisplayMessageBox)
    End Sub
#End Region

    ''' <summary>
    ''' This is a hook called from the ProgressCancelled setter. The base version does nothing, so a
    ''' derived class overrides it to stop long-running work.
    ''' </summary>
    Protected Overridable Sub CancelChanged()

    End Sub

    ''' <summary>
    ''' Called only from the ShowPreview setter, and only when the value really changes.
    ''' </summary>
    Protected Overridable Sub ShowPreviewChanged()

    End Sub

    ''' <summary>
    ''' The base version does nothing, so a plugin that sets CanSync to True needs to override this
    ''' to do any work.
    ''' </summary>
    Public Overridable Sub Synchronize()

    End Sub

    ''' <summary>
    ''' This is a hook with an empty base version. Overrides can read iPod, iPodDrive, iPodName and
    ''' isTouch to react to the new device.
    ''' </summary>
    Public Overridable Sub iPodChanged()

    End Sub

    Public Overridable Sub RemoveDataFromiPod()

    End Sub

    ''' <summary>
    ''' Returning Nothing here means the plugin offers no settings control unless a derived class
    ''' overrides it.
    ''' </summary>
    Public Overridable Function GetSettingsControl() As PluginSettingsControl
        Return Nothing
    End Function

    ''' <summary>
    ''' This is an empty hook for derived classes to override when their settings change.
    ''' </summary>
    Public Overridable Sub SettingsChanged()

    End Sub

    ''' <summary>
    ''' This and the three Clicked hooks below are empty by default. Each matters only when its
    ''' Requires flag is set.
    ''' </summary>
    Public Overridable Sub AddButtonClicked()

    End Sub

    Public Overridable Sub EditButtonClicked()

    End Sub

    Public Overridable Sub RemoveButtonClicked()

    End Sub

    Public Overridable Sub CustomButton1Clicked()

    End Sub


    ''' <summary>
    ''' Visual Basic only allows an event to be raised from the class that declares it, so derived
    ''' plugins must call these protected wrappers. Raising an event that has no handlers does
    ''' nothing.
    ''' </summary>
    Protected Sub OnProgressStart(ByVal Title As String, ByVal Message As String, ByVal MinimumValue As Integer, ByVal MaximumValue As Integer, ByVal CurrentValue As Integer, ByVal DisplayCancelButton As Boolean)
        RaiseEvent ProgressStart(Title, Message, MinimumValue, MaximumValue, CurrentValue, DisplayCancelButton)
    End Sub

    ''' <summary>
    ''' The value passed is forwarded unchanged and is not checked against the range from
    ''' ProgressStart.
    ''' </summary>
    Protected Sub OnProgressUpdate(ByVal Message As String, ByVal CurrentValue As Integer)
        RaiseEvent ProgressUpdate(Message, CurrentValue)
    End Sub

    Protected Sub OnProgressStop()
        RaiseEvent ProgressStop()
    End Sub

    Protected Sub OnMessageStart(ByVal Title As String, ByVal Message As String, ByVal DisplayCancelButton As Boolean)
        RaiseEvent MessageStart(Title, Message, DisplayCancelButton)
    End Sub

    Protected Sub OnMessageUpdate(ByVal Message As String)
        RaiseEvent MessageUpdate(Message)
    End Sub

    Protected Sub OnMessageStop()
        RaiseEvent MessageStop()
    End Sub

    ''' <summary>
    ''' The download pair works like the progress pair but has no stop event, so the end of a
    ''' download is not signalled through these events.
    ''' </summary>
    Protected Sub OnDownloadStart(ByVal FileSize As Integer)
        RaiseEvent DownloadStart(FileSize)
    End Sub

    ''' <summary>
    ''' Forwards the Progress value as given, without any scaling or range checks.
    ''' </summary>
    Protected Sub OnDownloadUpdate(ByVal Progress As Integer)
        RaiseEvent DownloadUpdate(Progress)
    End Sub
End Class
