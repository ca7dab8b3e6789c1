Imports SharePodLib
Imports Galsato.Mark.Springfield.Libraries.PluginLibrary

Partial Public Class MainForm
    Inherits Form

    ''' <summary>
    ''' Pairs the text a combo box shows with an arbitrary object behind it. SetupiPodList binds a
    ''' list of these to tcbiPod with DisplayMember "Display" and ValueMember "Value", and stores an
    ''' AvailableiPodInfo as the value. Readers get it back through the late-bound
    ''' tcbiPod.SelectedItem.Value, which reaches the lower-case property because Visual Basic late
    ''' binding ignores case.
    ''' </summary>
    Private Class AddValue
        Private m_Display As String
        Private m_Value As Object

        Public Sub New(ByVal Display As String, ByVal Value As Object)
            m_Display = Display
            m_Value = Value
        End Sub

        Public ReadOnly Property Display() As String
            Get
                Return m_Display
            End Get
        End Property

        Public ReadOnly Property value() As Object
            Get
                Return m_Value
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Every caption, menu text and message box string in the form is looked up by key from the
    ''' AppText resources embedded in this assembly. Adding a message therefore means adding a key
    ''' there as well.
    ''' </summary>
    Private textRes As New System.Resources.ResourceManager("Galsato.Mark.Springfield.Apps.Krusty.AppText", System.Reflection.Assembly.GetExecutingAssembly)

#Region "Variables"
    ''' <summary>
    ''' Holds every loaded plugin across all categories, while lvwPlugins lists only the plugins of
    ''' the open group. Each list item's Tag points at an instance kept here. SyncAll, settings,
    ''' preferences and registration changes all walk this list rather than the visible one.
    ''' </summary>
    Private plugins As New ArrayList                    'list of available plugins to load into screen
    ''' <summary>
    ''' Set whenever a list item is selected. tstMain_ItemClicked, myMessageWindow_CancelClicked and
    ''' PlugIn_ProgressStart dereference it without a check, so they rely on a plugin having been
    ''' selected first. LoadPlugins points it at the new instance whose type matches the previous
    ''' selection.
    ''' </summary>
    Private currentPlugin As Libraries.PluginLibrary.BasePlugin     'the current plugin showing
    ''' <summary>
    ''' Set from the SyncOnDock setting by iPodSelectionChanged, but only on the first selection
    ''' after a dock or at start-up. The next timSchedule tick sees it in CheckAutoSync, runs
    ''' AutoSync and clears it once the form can take focus.
    ''' </summary>
    Private doiPodDockSync As Boolean = False           'true is doing a sync when an iPod docks
    Private iPodMounted As Boolean = False              'true if iPod is mounted and available to act on
    ''' <summary>
    ''' iPodSelectionChanged clears this flag as it reads it, so one dock can trigger at most one
    ''' dock sync.
    ''' </summary>
    Private iPodJustMounted As Boolean = False          'true when app is starting and an iPod is already docked, or while an iPod that was just docked is listed - used to help activate sync on dock
    ''' <summary>
    ''' Date.MinValue means no scheduled sync is pending. CheckAutoSync recomputes the schedule
    ''' whenever it finds this value, and AutoSync resets it before syncing.
    ''' </summary>
    Private nextAutoSync As Date = Date.MinValue        'the next scheduled auto synchronization
    Private nextAutoSyncEject As Boolean = False        'says if the next auto sync should eject the iPod when it is done
    Private closeXClicked As Boolean = False            'records if the close X was clicked to close
    Private restoreClientSize As Size                   'the client size of the screen
    Private WithEvents myMessageWindow As MessageWindow 'the progress window
    ''' <summary>
    ''' SyncAll sets this to True so that each plugin's own ProgressStop or MessageStop leaves the
    ''' shared window open between plugins. SyncAll's Finally clears it and then closes the window
    ''' itself.
    ''' </summary>
    Private keepMessageWindow As Boolean = False        'used to know when to close or not close the plugin progress window
    Private splashScreen As Splash                      'splash screen while loading
    ''' <summary>
    ''' CheckForiPods fills this list and SetupiPodList reads it, so every caller runs the two in
    ''' that order.
    ''' </summary>
    Private iPodsConnected As New ArrayList             'list of iPod objects currently connected to the USB ports
    Private selectediPod As AvailableiPodInfo           'iPod currently selected
#End Region

    ' Delegate called by invoke
    Public Delegate Sub InvokeDelegate()

    ''' <summary>
    ''' Being a value type, this structure is never Nothing itself. Assigning Nothing gives a
    ''' default whose Name and iPod fields are Nothing, and code recognises "no iPod selected" by
    ''' the iPod field being Nothing.
    ''' </summary>
    Private Structure AvailableiPodInfo
        Public Name As String
        Public isTouch As Boolean
        Public iPod As IPod
    End Structure

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent so that the menu items and the notify icon it relabels
        ' already exist.
        AfterInitialize()
    End Sub

    ''' <summary>
    ''' Fills the auto-sync status panels, puts the product name into the window, tray and About
    ''' captions, then shows the License dialog modally. That dialog appears only when the copy is
    ''' neither registered nor beta, and the constructor does not return until it is closed.
    ''' </summary>
    Private Sub AfterInitialize()
        DetermineNextAutoSync()

        'set caption
        mnuNotifyOpen.Text = String.Format(textRes.GetString("CTX_OPEN_APP"), Application.ProductName)
        Me.Text = Application.ProductName
        notifyIcon.Text = Application.ProductName
        AboutToolStripMenuItem.Text = String.Format(textRes.GetString("MNU_ABOUT"), Application.ProductName)

        'load registration form if not registered already
        If Not AppMain.IsRegistered AndAlso Not AppMain.IsBeta Then
            Dim reg As New License
            reg.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Start-up runs in this order: toolbar icons, iPod detection (which also loads the plugins
    ''' through iPodSelectionChanged), device events, preferences, default plugin, then window
    ''' position. Any exception goes to one message box, and the form still opens with whatever was
    ''' reached. The splash is closed in Finally either way.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'show splash
        splashScreen = New Splash
        Try
            splashScreen.Show()
            splashScreen.Refresh()

            'load icons
            splashScreen.Message = textRes.GetString("SPL_LOADING_ICONS")
            ' Each toolbar item whose Tag holds a name gets its icon from the embedded resource of
            ' that name. The icon is loaded at the image list size and appended, and the item
            ' takes the index of that last image. Items without a Tag get no image.
            tstMain.ImageList = imlToolbar
            For Each ItemTag As ToolStripItem In tstMain.Items
                If Not ItemTag.Tag Is Nothing Then
                    Dim nextFile As String = ItemTag.Tag.ToString
                    Dim ico As New Drawing.Icon(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("Galsato.Mark.Springfield.Apps.Krusty." & nextFile), imlToolbar.ImageSize.Width, imlToolbar.ImageSize.Height)
                    imlToolbar.Images.Add(ico)
                    Dim iNdEx As Integer = imlToolbar.Images.Count - 1
                    ItemTag.ImageIndex = iNdEx
                End If
            Next

            'check for iPods
            splashScreen.Message = textRes.GetString("SPL_CHECK_FOR_IPODS")
            ' Clearing the selection first makes SetupiPodList treat this as a fresh list with
            ' nothing to reselect. iPodJustMounted is then True only if an iPod was already docked
            ' at start, so that first selection can trigger sync on dock.
            selectediPod = Nothing
            CheckForiPods()
            iPodJustMounted = iPodsConnected.Count > 0
            SetupiPodList()

            'register for events about iPods connecting and disconnecting
            AddHandler Device.IPodConnected, AddressOf Device_IPodConnected
            AddHandler Device.IPodDisconnected, AddressOf Device_IPodDisconnected
            Device.ListenForDeviceChanges(Handle)

            'load preferences
            CheckPreferences()

            'load first Category
            OpenButtonGroup("Device Information")
            ' The default plugin is found by its caption text within the Device Information group.
            ' If that plugin is renamed, absent or unloaded, the first listed item is selected
            ' instead, and selecting an item displays it through lvwPlugins_SelectedIndexChanged.
            Dim selectedTransfer As Boolean = False
            For Each li As ListViewItem In lvwPlugins.Items
                If CType(li.Tag, Libraries.PluginLibrary.BasePlugin).Caption = "Transfer Tracks from Device" Then
                    li.Selected = True
                    selectedTransfer = True
                    Exit For
                End If
            Next

            'select first plugin if plugin not found
            If Not selectedTransfer AndAlso lvwPlugins.Items.Count > 0 Then
                If Not lvwPlugins.Items(0).Tag Is Nothing Then
                    lvwPlugins.Items(0).Selected = True
                End If
            End If
            ' A stored position that does not parse as an integer throws here and ends in the
            ' catch below, after the plugin selection has already been made.
            RestoreScreenPosition()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            splashScreen.Close()
            splashScreen.Dispose()
            splashScreen = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Both settings default to True. Convert.ToBoolean accepts only text such as "True" or "False"
    ''' and throws on anything else. The ShowPreview value is pushed to every loaded plugin, and
    ''' this runs at start-up and again after the Preferences dialog returns OK. The region panel
    ''' shows the current culture's name, and clicking it opens Preferences.
    ''' </summary>
    Private Sub CheckPreferences()
        'check to see if plugin descriptions should be shown
        Dim sDB As New Libraries.PluginLibrary.SettingsDB
        Dim pluginNames As Boolean = Convert.ToBoolean(sDB.GetSetting(Application.ProductName, "PluginDescriptions", Boolean.TrueString))
        Dim showPreview As Boolean = Convert.ToBoolean(sDB.GetSetting(Application.ProductName, "ShowPreview", Boolean.TrueString))
        lnkDescription.Visible = pluginNames
        For Each p As Libraries.PluginLibrary.BasePlugin In plugins
            p.ShowPreview = showPreview
        Next

        'set any region specifics
        sbpRegion.Text = System.Threading.Thread.CurrentThread.CurrentCulture.DisplayName
    End Sub

    ''' <summary>
    ''' Rebuilds the plugin set from the plugin table. It first remembers the selected plugin's type
    ''' name, unhooks and disposes the listed plugins, and clears the list, its images and the group
    ''' buttons. Then it adds plugins row by row, opens the first group, re-points currentPlugin at
    ''' the new instance of the remembered type, and starts tmrReselect so SelectCurrentPlugin
    ''' selects it on a later tick.
    ''' </summary>
    Private Sub LoadPlugins()
        Try
            ' During start-up progress text goes to the splash screen, because the message window
            ' would open over a form that is not yet shown. Otherwise progress goes to the plugin
            ' message window.
            If splashScreen Is Nothing Then
                PlugIn_MessageStart(textRes.GetString("MSG_LOADING_PLUGINS"), textRes.GetString("MSG_GETTING_SELECTED_PLUGINS"), False)
            Else
                splashScreen.Message = textRes.GetString("MSG_LOADING_PLUGINS") & Environment.NewLine & textRes.GetString("MSG_GETTING_SELECTED_PLUGINS")
            End If
            Dim pluginTbl As DataTable = (New Libraries.PluginLibrary.Plugin).GetPluginTable

            'count the loaded plugins for the unregistered limit
            Dim trialCount As Integer = 0
            Dim selectedPlugin As String = ""
            ' The type name, not the instance, is kept because every plugin object is disposed and
            ' recreated below.
            If lvwPlugins.Items.Count > 0 AndAlso lvwPlugins.SelectedItems.Count > 0 Then
                selectedPlugin = CType(lvwPlugins.SelectedItems(0).Tag, Libraries.PluginLibrary.BasePlugin).GetType.ToString()
            End If
            'remove all event handlers for current plugins
            For Each li As ListViewItem In lvwPlugins.Items
                ' Handlers are removed before Dispose so the old instances can no longer raise
                ' progress events into this form.
                RemoveHandler CType(li.Tag, Libraries.PluginLibrary.BasePlugin).ProgressStart, AddressOf PlugIn_ProgressStart
                RemoveHandler CType(li.Tag, Libraries.PluginLibrary.BasePlugin).ProgressUpdate, AddressOf PlugIn_ProgressUpdate
                RemoveHandler CType(li.Tag, Libraries.PluginLibrary.BasePlugin).ProgressStop, AddressOf PlugIn_ProgressStop
                RemoveHandler CType(li.Tag, Libraries.PluginLibrary.BasePlugin).MessageStart, AddressOf PlugIn_MessageStart
                RemoveHandler CType(li.Tag, Libraries.PluginLibrary.BasePlugin).MessageUpdate, AddressOf PlugIn_MessageUpdate
                RemoveHandler CType(li.Tag, Libraries.PluginLibrary.BasePlugin).MessageStop, AddressOf PlugIn_MessageStop
                RemoveHandler CType(li.Tag, Libraries.PluginLibrary.BasePlugin).DownloadStart, AddressOf PlugIn_DownloadStart
                RemoveHandler CType(li.Tag, Libraries.PluginLibrary.BasePlugin).DownloadUpdate, AddressOf PlugIn_DownloadUpdate
                CType(li.Tag, Libraries.PluginLibrary.BasePlugin).Dispose()
            Next
            'remove current plugins
            lvwPlugins.Items.Clear()
            imlPlugins.Images.Clear()
            ' The loop runs backwards because RemoveAt shifts later controls down, and a forward
            ' loop would skip the control after each removal. Only controls of type Button are
            ' removed, so the panel's other controls stay.
            For counter As Integer = pnlPlugins.Controls.Count - 1 To 0 Step -1
                If pnlPlugins.Controls(counter).GetType.Name = "Button" Then
                    pnlPlugins.Controls.RemoveAt(counter)
                End If
            Next
            If Not currentPlugin Is Nothing Then currentPlugin.Dispose()
            plugins.Clear()

            'load new plugins
            For Each pluginRow As DataRow In pluginTbl.Rows
                ' Each row has its own Try, so a row with a bad type, a bad load flag or a failing
                ' load does not stop the rows after it. Such failures are dropped without a log
                ' entry.
                Try
                    Dim pluginType As Libraries.PluginLibrary.Plugin.PluginType = CType(pluginRow("plugintype"), Libraries.PluginLibrary.Plugin.PluginType)
                    ' Only these three plugin types are hosted by this form; rows of any other
                    ' type are passed over.
                    If pluginType = Libraries.PluginLibrary.Plugin.PluginType.DeviceInformation _
                    OrElse pluginType = Libraries.PluginLibrary.Plugin.PluginType.SoftwareTools _
                    OrElse pluginType = Libraries.PluginLibrary.Plugin.PluginType.CustomFolders Then
                        If Convert.ToBoolean(pluginRow("load")) Then
                            trialCount += 1
                            If Not AppMain.IsRegistered AndAlso Not AppMain.IsTrial AndAlso Not AppMain.IsBeta AndAlso trialCount > 3 Then
                                MessageBox.Show(String.Format(textRes.GetString("MSG_UNREG_PLUGIN_LIMIT"), Application.ProductName), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                                Exit For
                            Else
                                If splashScreen Is Nothing Then
                                    PlugIn_MessageUpdate(pluginRow("name").ToString)
                                Else
                                    splashScreen.Message = textRes.GetString("MSG_LOADING_PLUGINS") & Environment.NewLine & pluginRow("name").ToString
                                End If
                                AddPlugin(pluginRow("assemblypath").ToString, pluginRow("classname").ToString)
                            End If
                        End If
                    End If
                Catch ex As Exception

                End Try
            Next

            'select first plugin in the list
            Dim selectedGroupButton As Button = Nothing
            ' AddPlugin gives each new group button a TabIndex equal to the panel's control count
            ' at that moment. The lowest TabIndex is therefore the first category created, and
            ' that group is opened.
            For Each ctrl As Control In pnlPlugins.Controls
                If TypeOf ctrl Is Button Then
                    If selectedGroupButton Is Nothing OrElse selectedGroupButton.TabIndex > ctrl.TabIndex Then
                        selectedGroupButton = CType(ctrl, Button)
                    End If
                End If
            Next
            If Not selectedGroupButton Is Nothing Then
                GroupButton_Click(selectedGroupButton, New EventArgs)
            End If

            'reselect any previously selected plugin
            For Each p As Libraries.PluginLibrary.BasePlugin In plugins
                If p.GetType.ToString() = selectedPlugin Then
                    currentPlugin = p
                End If
            Next
            tmrReselect.Enabled = True

        Catch ex As Exception
            LogFile.WriteLog("LoadPlugins", ex.Message)
        Finally
            ' PlugIn_MessageStop is safe to call when no window exists. When LoadPlugins was
            ' called after a caller opened the window, this call is the one that closes it, so the
            ' caller's own stop call finds nothing left to close.
            PlugIn_MessageStop()
            Focus()
        End Try
    End Sub

    ''' <summary>
    ''' Loads one plugin from its assembly, as SelectPlugin does, hands it the program's state and
    ''' the selected iPod, wires its events to the progress window and lists it under the group
    ''' button of its Category (one button per Category, in pnlPlugins).
    ''' </summary>
    Private Sub AddPlugin(ByVal AssemblyPath As String, ByVal ClassName As String)
        Try
            ' The assembly is loaded from its path and the named class is created by reflection.
            ' CreateInstance returns Nothing when the class is not found, so the next line then
            ' throws and the error is logged below.
            Dim p As Libraries.PluginLibrary.BasePlugin = CType(System.Reflection.Assembly.LoadFrom(AssemblyPath).CreateInstance(ClassName), Libraries.PluginLibrary.BasePlugin)
            ' The version check happens before any event is wired or the plugin is listed, so a
            ' plugin needing a newer application is dropped without a trace in the list.
            If Not PluginVersionCheck(p.ApplicationVersionRequired) Then Exit Sub
            AddHandler p.ProgressStart, AddressOf PlugIn_ProgressStart
            AddHandler p.ProgressUpdate, AddressOf PlugIn_ProgressUpdate
            AddHandler p.ProgressStop, AddressOf PlugIn_ProgressStop
            AddHandler p.MessageStart, AddressOf PlugIn_MessageStart
            AddHandler p.MessageUpdate, AddressOf PlugIn_MessageUpdate
            AddHandler p.MessageStop, AddressOf PlugIn_MessageStop
            AddHandler p.DownloadStart, AddressOf PlugIn_DownloadStart
            AddHandler p.DownloadUpdate, AddressOf PlugIn_DownloadUpdate
            p.IsRegisteredVersion = AppMain.IsRegistered
            p.IsTrialVersion = AppMain.IsTrial
            p.IsBeta = AppMain.IsBeta
            ' The preview preference is read from settings afresh for each plugin, so new plugins
            ' follow the stored value even before CheckPreferences runs.
            p.ShowPreview = Convert.ToBoolean(New Libraries.PluginLibrary.SettingsDB().GetSetting(Application.ProductName, "ShowPreview", Boolean.TrueString))
            p.MainForm = Me
            p.iPodMounted = iPodMounted
            ' The iPod fields are only set when one is mounted, so a plugin loaded with no iPod
            ' keeps its defaults. iPodSelectionChanged reloads all plugins on each selection
            ' change, which is how they pick up a new iPod.
            If iPodMounted Then
                p.iPod = selectediPod.iPod
                p.iPodName = selectediPod.Name
                p.iPodDrive = selectediPod.iPod.FileSystem.DriveLetter
                p.isTouch = selectediPod.isTouch
            End If
            plugins.Add(p)

            ' There is one group button per distinct Category. If a button with this caption
            ' already exists, the plugin joins that group and no button is created.
            For Each ctrl As Control In pnlPlugins.Controls
                If TypeOf ctrl Is Button AndAlso ctrl.Text = p.Category Then Exit Sub
            Next
            Dim groupButton As New Button
            groupButton.Text = p.Category
            groupButton.Dock = DockStyle.Top
            ' Numbering buttons in creation order is what lets OpenButtonGroup split them into the
            ' buttons above the open group and those below it.
            groupButton.TabIndex = pnlPlugins.Controls.Count
            AddHandler groupButton.Click, AddressOf GroupButton_Click
            pnlPlugins.Controls.Add(groupButton)
        Catch ex As Exception
            LogFile.WriteLog("AddPlugin", ex.Message)
        End Try
    End Sub

    Private Sub GroupButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenButtonGroup(CType(sender, Button))
    End Sub

    ''' <summary>
    ''' Looks up the group button whose caption equals Category exactly. If there is none, the first
    ''' button in the panel's control order is opened instead. With no group buttons at all, nothing
    ''' changes and the list keeps its old items.
    ''' </summary>
    Private Sub OpenButtonGroup(ByVal Category As String)
        Try
            'get button matching category
            Dim Opened As Boolean = False
            For Each ctrl As Control In pnlPlugins.Controls
                If TypeOf ctrl Is Button AndAlso ctrl.Text = Category Then
                    OpenButtonGroup(CType(ctrl, Button))
                    Opened = True
                    Exit For
                End If
            Next

            'if the button wasn't found within the current button list, default to the first one
            If Not Opened Then
                For Each ctrl As Control In pnlPlugins.Controls
                    If TypeOf ctrl Is Button Then
                        OpenButtonGroup(CType(ctrl, Button))
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            LogFile.WriteLog("OpenButtonGroup(category)", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lays the groups out as an accordion. Buttons numbered up to the clicked one dock to the top
    ''' and later ones dock to the bottom, with the list brought to the front between them, and the
    ''' list is refilled with the clicked group's plugins. For example, with buttons numbered 1, 2
    ''' and 3, clicking 2 leaves 1 and 2 on top and 3 at the bottom. Only buttons whose dock changes
    ''' are brought to the front.
    ''' </summary>
    Private Sub OpenButtonGroup(ByVal ClickedButton As Button)
        Try
            Dim MyTabIndex As Integer = ClickedButton.TabIndex
            For Each ctrl As Control In pnlPlugins.Controls
                If TypeOf ctrl Is Button Then
                    Dim myCtrl As Button = CType(ctrl, Button)
                    If myCtrl.TabIndex > MyTabIndex Then
                        If myCtrl.Dock <> DockStyle.Bottom Then
                            myCtrl.Dock = DockStyle.Bottom
                            myCtrl.BringToFront()
                        End If
                    Else
                        If myCtrl.Dock <> DockStyle.Top Then
                            myCtrl.Dock = DockStyle.Top
                            myCtrl.BringToFront()
                        End If
                    End If
                End If
            Next
            lvwPlugins.Items.Clear()
            imlPlugins.Images.Clear()
            For Each p As Libraries.PluginLibrary.BasePlugin In plugins
                If p.Category = ClickedButton.Text Then
                    ' Each plugin's icon is rebuilt at the image list's size, and the item uses
                    ' the index of the image just appended. Because the image list is cleared at
                    ' the same time as the items, the indexes stay aligned.
                    Dim ico As Icon = New Icon(p.PluginIcon, imlPlugins.ImageSize)
                    imlPlugins.Images.Add(ico)
                    ico.Dispose()
                    Dim icoIndex As Integer = imlPlugins.Images.Count - 1
                    Dim li As ListViewItem = New ListViewItem(p.Caption)
                    li.ImageIndex = icoIndex
                    li.Tag = p
                    lvwPlugins.Items.Add(li)
                End If
            Next
            lvwPlugins.BringToFront()
        Catch ex As Exception
            LogFile.WriteLog("OpenButtonGroup(button)", ex.Message)
        End Try
    End Sub

    Private Function PluginVersionCheck(ByVal RequiredVersion As String) As Boolean
        Dim myanswer As Boolean = False
        Dim myversion As String = Application.ProductVersion
        Try
            If myversion <> RequiredVersion Then
                Try
                    Dim versionparts() As String = myversion.Split(".")
                    Dim requiredparts() As String = RequiredVersion.Split(".")
                    For counter As Integer = 0 To versionparts.GetLength(0)
                        Dim versionvalue As Integer = Convert.ToInt32(versionparts(counter), 10)
                        Dim requiredvalue As Integer = Convert.ToInt32(requiredparts(counter), 10)
                        If versionvalue > requiredvalue Then
                            myanswer = True
                            Exit For
                        ElseIf versionvalue < requiredvalue Then
                            Exit For
                        End If
                    Next
                Catch ex As Exception

                End Try
            Else
                myanswer = True
            End If
        Catch ex As Exception
            LogFile.WriteLog("PluginVersionCheck", ex.Message)
        End Try
        Return myanswer
    End Function

#Region "Plugin Progress Windows"
    ''' <summary>
    ''' Reuses the open message window or creates one, and shows the overall bar only. It disables
    ''' the main form so nothing else can start during the operation. Unlike PlugIn_MessageStart, it
    ''' resets the cancel flag on currentPlugin without a null check.
    ''' </summary>
    Private Sub PlugIn_ProgressStart(ByVal Title As String, ByVal Message As String, ByVal MinimumValue As Integer, ByVal MaximumValue As Integer, ByVal CurrentValue As Integer, ByVal DisplayCancelButton As Boolean)
        If myMessageWindow Is Nothing Then
            myMessageWindow = New MessageWindow
        End If
        currentPlugin.ProgressCancelled = False
        Enabled = False
        myMessageWindow.Owner = Me
        myMessageWindow.DisplayOverallProgressBar = True
        myMessageWindow.DisplayCurrentProgressBar = False
        myMessageWindow.DisplayCancelButton = DisplayCancelButton
        myMessageWindow.OverallProgressMin = MinimumValue
        myMessageWindow.OverallProgressMax = MaximumValue
        myMessageWindow.OverallProgressValue = CurrentValue
        myMessageWindow.Title = Title
        myMessageWindow.Message = Message
        myMessageWindow.Show()
        myMessageWindow.Refresh()
    End Sub

    ''' <summary>
    ''' DoEvents lets the window repaint and process a Cancel click while the plugin is in its own
    ''' long loop. That click reaches myMessageWindow_CancelClicked, which sets ProgressCancelled.
    ''' Values below the maximum are shown as given, and values at or above it are pinned to it, for
    ''' example maximum 100 and value 120 show 100.
    ''' </summary>
    Private Sub PlugIn_ProgressUpdate(ByVal Message As String, ByVal CurrentValue As Integer)
        If Not myMessageWindow Is Nothing Then
            myMessageWindow.Message = Message
            Application.DoEvents()
            If CurrentValue < myMessageWindow.OverallProgressMax Then
                myMessageWindow.OverallProgressValue = CurrentValue
            ElseIf CurrentValue < myMessageWindow.OverallProgressMin Then
                myMessageWindow.OverallProgressValue = myMessageWindow.OverallProgressMin
            Else
                myMessageWindow.OverallProgressValue = myMessageWindow.OverallProgressMax
            End If
            myMessageWindow.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Closes the window and re-enables the form, unless SyncAll is holding the window open across
    ''' several plugins. The window is disposed and set to Nothing so the next start builds a fresh
    ''' one.
    ''' </summary>
    Private Sub PlugIn_ProgressStop()
        If Not myMessageWindow Is Nothing AndAlso Not keepMessageWindow Then
            Enabled = True
            myMessageWindow.Close()
            myMessageWindow.Dispose()
            myMessageWindow = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Opens a text-only window with both bars hidden, reusing an existing window if there is one.
    ''' The cancel flag is reset only when a plugin is current, so this can run during start-up and
    ''' plugin loading before any plugin exists.
    ''' </summary>
    Private Sub PlugIn_MessageStart(ByVal Title As String, ByVal Message As String, ByVal DisplayCancelButton As Boolean)
        If myMessageWindow Is Nothing Then
            myMessageWindow = New MessageWindow
        End If
        If Not currentPlugin Is Nothing Then currentPlugin.ProgressCancelled = False
        Enabled = False
        myMessageWindow.Owner = Me
        myMessageWindow.Title = Title
        myMessageWindow.Message = Message
        myMessageWindow.DisplayCurrentProgressBar = False
        myMessageWindow.DisplayOverallProgressBar = False
        myMessageWindow.DisplayCancelButton = DisplayCancelButton
        myMessageWindow.Show()
        myMessageWindow.Refresh()
    End Sub

    Private Sub PlugIn_MessageUpdate(ByVal Message As String)
        If Not myMessageWindow Is Nothing Then
            myMessageWindow.Message = Message
            ' DoEvents here also keeps the window responsive while a long plugin step sends a
            ' series of messages.
            Application.DoEvents()
            myMessageWindow.Refresh()
        End If
    End Sub

    Private Sub PlugIn_MessageStop()
        If Not myMessageWindow Is Nothing AndAlso Not keepMessageWindow Then
            Enabled = True
            myMessageWindow.Close()
            myMessageWindow.Dispose()
            myMessageWindow = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Sets up the second bar's range as 0 to FileSize and resets it to 0. It does not make that
    ''' bar visible, and it is ignored when no window is open.
    ''' </summary>
    Private Sub PlugIn_DownloadStart(ByVal FileSize As Integer)
        If Not myMessageWindow Is Nothing Then
            myMessageWindow.CurrentProgressMin = 0
            myMessageWindow.CurrentProgressMax = FileSize
            myMessageWindow.CurrentProgressValue = 0
        End If
    End Sub

    Private Sub PlugIn_DownloadUpdate(ByVal Progress As Integer)
        If Not myMessageWindow Is Nothing Then
            myMessageWindow.CurrentProgressValue = Progress
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Plugins are only reloaded when the dialog returns OK and reports changes, since a reload
    ''' disposes and recreates every plugin.
    ''' </summary>
    Private Sub SelectPluginsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectPluginsToolStripMenuItem.Click
        Try
            Dim pSelect As New SelectPlugin
            Dim myanswer As DialogResult = pSelect.ShowDialog()
            If myanswer = DialogResult.OK AndAlso pSelect.ChangesMade Then
                PlugIn_MessageStart(textRes.GetString("MSG_LOADING_PLUGINS"), textRes.GetString("MSG_PLEASE_WAIT"), False)
                LoadPlugins()
                PlugIn_MessageStop()
            End If
        Catch ex As Exception
            LogFile.WriteLog("mnuPluginSelection_Check", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows a plugin in the content area. It sets the header caption, description and icon,
    ''' reparents the plugin control into pnlContent, and sets the toolbar and menu items from its
    ''' capabilities. The previous header image is disposed only after the new one is in place.
    ''' SyncAll and RemoveAllData call this for each plugin in turn, then for currentPlugin again.
    ''' </summary>
    Private Sub DisplayPlugin(ByVal Plugin As Libraries.PluginLibrary.BasePlugin)
        Try
            lblPluginInfo.Text = Plugin.Caption
            lnkDescription.Text = Plugin.Information
            lnkDescription.Links.Clear()
            Dim oldImage As Image = lblPluginInfo.Image
            Using headerIcon As New Icon(Plugin.PluginIcon, lblPluginInfo.Height, lblPluginInfo.Height)
                lblPluginInfo.Image = headerIcon.ToBitmap
            End Using
            If oldImage IsNot Nothing Then oldImage.Dispose()
            Plugin.Parent = pnlContent
            Plugin.BringToFront()
            Plugin.Show()

            'set buttons
            tbtAdd.Visible = Plugin.RequiresAddButton
            tbtEdit.Visible = Plugin.RequiresEditButton
            tbtRemove.Visible = Plugin.RequiresRemoveButton
            tbtAdd.Text = textRes.GetString("BTN_ADD")
            tbtEdit.Text = textRes.GetString("BTN_EDIT")
            tbtRemove.Text = textRes.GetString("BTN_REMOVE")
            ' Plugin sync and data removal are offered only when the plugin can sync and an iPod
            ' is mounted. The menu caption then names the plugin, and the toolbar button copies
            ' the menu's state and text.
            SyncPluginToolStripMenuItem.Enabled = Plugin.CanSync AndAlso iPodMounted
            If SyncPluginToolStripMenuItem.Enabled Then
                SyncPluginToolStripMenuItem.Text = textRes.GetString("MNU_SYNC") & " " & Plugin.Caption
            Else
                SyncPluginToolStripMenuItem.Text = textRes.GetString("MNU_SYNC_PLUGIN")
            End If
            tbtSyncPlugin.Enabled = SyncPluginToolStripMenuItem.Enabled
            tbtSyncPlugin.Text = SyncPluginToolStripMenuItem.Text
            RemovePluginDataFromIPodToolStripMenuItem.Enabled = Plugin.CanSync AndAlso iPodMounted
            If RemovePluginDataFromIPodToolStripMenuItem.Enabled Then
                RemovePluginDataFromIPodToolStripMenuItem.Text = String.Format(textRes.GetString("MNU_REMOVE_PLUGIN_DATA"), Plugin.Caption)
            Else
                RemovePluginDataFromIPodToolStripMenuItem.Text = textRes.GetString("MNU_REMOVE_DATA")
            End If
            tbtCustom1.Visible = False
            ' The custom button is shown only when the plugin asks for it and supplies text. Each
            ' display appends the plugin's icon to imlToolbar and points the button at the last
            ' index.
            If Plugin.RequiresCustomButton1 _
            AndAlso Plugin.CustomButton1Text.Length > 0 Then
                tbtCustom1.Text = Plugin.CustomButton1Text
                Dim ico As New Icon(Plugin.CustomButton1Icon, imlToolbar.ImageSize.Width, imlToolbar.ImageSize.Height)
                imlToolbar.Images.Add(ico)
                ico.Dispose()
                Dim iNdEx As Integer = imlToolbar.Images.Count - 1
                tbtCustom1.ImageIndex = iNdEx
                tbtCustom1.Visible = True
            End If
            tstMain.PerformLayout()
        Catch ex As Exception
            LogFile.WriteLog("DisplayPlugin", ex.Message)
        End Try
    End Sub

    Private Sub DisplayPlugin()
        DisplayPlugin(currentPlugin)
    End Sub

    ''' <summary>
    ''' A change that leaves no item selected, as when the list is cleared, is ignored, so
    ''' currentPlugin keeps its previous plugin.
    ''' </summary>
    Private Sub lvwPlugins_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwPlugins.SelectedIndexChanged
        Try
            If lvwPlugins.SelectedItems.Count > 0 Then
                currentPlugin = CType(lvwPlugins.SelectedItems(0).Tag, Libraries.PluginLibrary.BasePlugin)
                DisplayPlugin()
            End If
        Catch ex As Exception
            LogFile.WriteLog("lvwPlugins_SelectedIndexChanged", ex.Message)
        End Try
    End Sub
#Region "iPod Availability and Selection"
    ''' <summary>
    ''' Device events may arrive off the UI thread, so both steps run on it through Invoke, which
    ''' waits for each to finish. iPodJustMounted is True only while SetupiPodList runs, so the
    ''' selection change it causes can start a dock sync. A disconnect never sets the flag.
    ''' </summary>
    Private Sub Device_IPodConnected(ByVal iPod As SharePodLib.IPod)
        Me.Invoke(New InvokeDelegate(AddressOf CheckForiPods))
        iPodJustMounted = True
        Me.Invoke(New InvokeDelegate(AddressOf SetupiPodList))
        iPodJustMounted = False
    End Sub

    Private Sub Device_IPodDisconnected(ByVal args As System.EventArgs)
        Me.Invoke(New InvokeDelegate(AddressOf CheckForiPods))
        Me.Invoke(New InvokeDelegate(AddressOf SetupiPodList))
    End Sub

    ''' <summary>
    ''' Replaces iPodsConnected with the iPods SharePodLib reports as connected, loaded with
    ''' IPodLoadAction.LoadDevice. The query runs before the list is cleared, so if it throws, the
    ''' previous list stays as it was. The debug log lines trace each step.
    ''' </summary>
    Private Sub CheckForiPods()
        Try
            LogFile.WriteDebugLog("start of CheckForiPods")
            Dim filesys As Integer = SharePodLib.SharePodLib.RegisteredFileSystems.Count
            LogFile.WriteDebugLog("registered file systems count: " & filesys.ToString)
            Dim connectedipods As List(Of SharePodLib.IPod) = SharePodLib.IPod.GetAllConnectedIPods(SharePodLib.IPodLoadAction.LoadDevice)
            LogFile.WriteDebugLog("got list of iPods")

            iPodsConnected.Clear()
            LogFile.WriteDebugLog("cleared old list of iPods connected")
            For Each ipod As SharePodLib.IPod In connectedipods

                LogFile.WriteDebugLog("in for loop of connectedipods")
                iPodsConnected.Add(ipod)
                LogFile.WriteDebugLog("just added iPod with drive letter: " & ipod.FileSystem.DriveLetter)
            Next
        Catch ex As Exception
            LogFile.WriteDebugLog("checkforipods error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the iPod combo box from iPodsConnected and enables the iPod menus only when at
    ''' least one iPod is connected. It tries to keep the previous selection by name. The
    ''' SelectedIndexChanged handler is detached while the data source is replaced, and
    ''' iPodSelectionChanged is called directly when the selection has to change. With no iPods, the
    ''' header shows a message whose link text opens EnableDiskUse.
    ''' </summary>
    Private Sub SetupiPodList()
        Try
            Dim oldipod As AvailableiPodInfo = Nothing
            If tcbiPod.SelectedIndex <> -1 Then
                oldipod = tcbiPod.SelectedItem.Value
            End If

            Dim iPodList As New ArrayList
            For Each ipod As IPod In iPodsConnected
                ' The first playlist's name serves as the iPod's name. It is what the combo shows,
                ' what reselection matches on, and part of the LastSync settings key. isTouch is
                ' True when the drive letter text is shorter than two characters; "E:" gives
                ' False.
                Dim ipodName As String = ipod.Playlists(0).Name
                Dim aval As New AddValue(ipodName, New AvailableiPodInfo With { _
                    .Name = ipodName, .isTouch = ipod.FileSystem.DriveLetter.Length < 2, .iPod = ipod})
                iPodList.Add(aval)
            Next
            tstMain.Enabled = iPodsConnected.Count > 0
            SyncAllToolStripMenuItem.Enabled = tstMain.Enabled
            SyncPluginToolStripMenuItem.Enabled = tstMain.Enabled
            RemoveAllDataFromIPodToolStripMenuItem.Enabled = tstMain.Enabled
            RemovePluginDataFromIPodToolStripMenuItem.Enabled = tstMain.Enabled
            EjectIPodToolStripMenuItem.Enabled = tstMain.Enabled
            PluginSettingsToolStripMenuItem.Enabled = tstMain.Enabled

            If iPodsConnected.Count = 0 Then
                lblPluginInfo.Text = textRes.GetString("INFO_NO_IPODS")
                lnkDescription.Text = textRes.GetString("MSG_NO_IPODS")
                lnkDescription.Links.Clear()
                Dim linkText As String = textRes.GetString("LNK_NO_IPODS")
                ' The link covers the first occurrence of the link text inside the message. If the
                ' translated message lacks that text, no link is added.
                Dim startLinkLoc As Integer = lnkDescription.Text.IndexOf(linkText)
                If startLinkLoc > -1 Then
                    lnkDescription.Links.Add(startLinkLoc, linkText.Length, "EnableDiskUse")
                End If
                lblPluginInfo.Image = Nothing
            End If

            'set the ibod list box
            RemoveHandler tcbiPod.SelectedIndexChanged, AddressOf tcbiPod_SelectedIndexChanged
            tcbiPod.ComboBox.DataSource = iPodList
            tcbiPod.ComboBox.DisplayMember = "Display"
            tcbiPod.ComboBox.ValueMember = "Value"

            If tcbiPod.Items.Count > 0 Then
                ' For example, with "A" previously selected and a new list [B, A], "A" is
                ' reselected and no further call is made, so the plugins are not reloaded. If "A"
                ' is gone, the index is forced to -1 and then to 0, and iPodSelectionChanged runs
                ' for "B".
                If Not IsNothing(oldipod.iPod) Then
                    For Each aval As AddValue In iPodList
                        If CType(aval.value, AvailableiPodInfo).Name = oldipod.Name Then tcbiPod.SelectedItem = aval
                    Next
                    If CType(tcbiPod.SelectedItem.Value, AvailableiPodInfo).Name <> oldipod.Name Then
                        tcbiPod.SelectedIndex = -1  'had to do this so the iPodSelectionChanged fires
                    End If
                Else
                    ' With nothing previously selected, the selection the binding made is applied
                    ' by calling the handler directly.
                    iPodSelectionChanged()
                End If
                If tcbiPod.SelectedIndex = -1 Then
                    tcbiPod.SelectedIndex = 0
                    iPodSelectionChanged()
                End If
            Else
                'disable everything
                iPodSelectionChanged()
            End If
            AddHandler tcbiPod.SelectedIndexChanged, AddressOf tcbiPod_SelectedIndexChanged
        Catch ex As Exception
            LogFile.WriteDebugLog("exception: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Applies a new combo selection. It sets selectediPod and iPodMounted, refreshes the last-sync
    ''' panel, decides whether this is a dock sync, reloads every plugin so each gets the new iPod,
    ''' and then sets the iPod-dependent menus. timSchedule is paused so CheckAutoSync cannot start
    ''' a sync mid-reload, and it is re-enabled even after a logged error.
    ''' </summary>
    Private Sub iPodSelectionChanged()
        timSchedule.Enabled = False
        Try
            selectediPod = Nothing
            iPodMounted = tcbiPod.SelectedIndex <> -1
            If iPodMounted Then
                selectediPod = tcbiPod.SelectedItem.Value
            End If

            'reset next sync info
            'get sync date
            GetLastSyncInfo()
            Me.Invalidate()

            Dim SyncOnDock As Boolean = False
            If iPodJustMounted Then
                iPodJustMounted = False
                ' The stored SyncOnDock text must be "true" or "false" in any case, or
                ' Boolean.Parse throws into the catch below.
                SyncOnDock = Boolean.Parse(New Libraries.PluginLibrary.SettingsDB().GetSetting(Application.ProductName, "SyncOnDock", "false"))
            End If
            doiPodDockSync = SyncOnDock

            LoadPlugins()

            EjectIPodToolStripMenuItem.Enabled = iPodMounted
            SyncAllToolStripMenuItem.Enabled = iPodMounted
            mnuNotifyEject.Enabled = iPodMounted
            mnuNotifyEjectExit.Enabled = iPodMounted
            ' currentPlugin may still be Nothing here, because tmrReselect selects the plugin only
            ' after LoadPlugins has returned.
            SyncPluginToolStripMenuItem.Enabled = Not currentPlugin Is Nothing AndAlso currentPlugin.CanSync AndAlso iPodMounted
            tbtSyncPlugin.Enabled = SyncPluginToolStripMenuItem.Enabled
            tbtSyncAll.Enabled = SyncAllToolStripMenuItem.Enabled
            tbtEject.Enabled = EjectIPodToolStripMenuItem.Enabled
            RemoveAllDataFromIPodToolStripMenuItem.Enabled = iPodMounted
            If RemoveAllDataFromIPodToolStripMenuItem.Enabled Then
                RemoveAllDataFromIPodToolStripMenuItem.Text = String.Format(textRes.GetString("MNU_REMOVE_ALL_APP_DATA"), Application.ProductName)
            Else
                RemoveAllDataFromIPodToolStripMenuItem.Text = textRes.GetString("MNU_REMOVE_ALL_DATA")
            End If
        Catch ex As Exception
            LogFile.WriteLog("MainForm.iPodSelectionChanged", ex.Message, True, True)
        Finally
            sbpMessage.Text = ""
        End Try
        timSchedule.Enabled = True
        LogFile.WriteDebugLog("end of ipodselectionchanged")
    End Sub

    ''' <summary>
    ''' Shows the last sync time stored for the selected iPod. The key is "LastSync " plus the
    ''' iPod's name with apostrophes turned into underscores; a name such as My 'Nano' gives
    ''' "LastSync My _Nano_". SyncAll writes the same key, and this also runs on every form
    ''' activation.
    ''' </summary>
    Private Sub GetLastSyncInfo()
        Try
            If Not IsNothing(selectediPod) AndAlso Not IsNothing(selectediPod.iPod) Then
                Dim LastSync As String = New Libraries.PluginLibrary.SettingsDB().GetSetting(Application.ProductName, "LastSync " & selectediPod.Name.Replace("'", "_"), "")
                If LastSync.Length > 0 Then
                    sbpSync.Text = textRes.GetString("MSG_LAST_SYNC") & " " & LastSync
                Else
                    sbpSync.Text = textRes.GetString("MSG_LAST_SYNC") & " " & textRes.GetString("MSG_NEVER")
                End If
            Else
                sbpSync.Text = textRes.GetString("MSG_IPOD_NOT_FOUND")
            End If
        Catch ex As Exception
            LogFile.WriteLog("GetLastSyncInfo", ex.Message)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Collects only plugins that have a settings control and marks the current one when passing it
    ''' to the Settings dialog. After OK, each of those plugins is told through SettingsChanged.
    ''' With no such plugin, only a notice is shown.
    ''' </summary>
    Private Sub ShowPluginSettings()
        Try
            Dim newSettings As New Settings
            Dim foundsetting As Boolean = False
            For Each plugin As Libraries.PluginLibrary.BasePlugin In plugins
                If plugin.HasSettingsControl Then
                    foundsetting = True
                    newSettings.AddPlugin(plugin, (plugin Is currentPlugin))
                End If
            Next
            If foundsetting Then
                If newSettings.ShowDialog() = DialogResult.OK Then
                    For Each plugin As Libraries.PluginLibrary.BasePlugin In plugins
                        If plugin.HasSettingsControl Then
                            plugin.SettingsChanged()
                        End If
                    Next
                End If
            Else
                MessageBox.Show(textRes.GetString("MSG_NO_PLUGIN_SETTINGS"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            LogFile.WriteLog("ShowPluginSettings", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The menu and toolbar states already follow CanSync, but this checks again because the tray
    ''' and timer paths do not go through those controls.
    ''' </summary>
    Private Sub SyncPlugin()
        If Not currentPlugin Is Nothing _
        AndAlso currentPlugin.CanSync Then
            currentPlugin.Synchronize()
        End If
    End Sub

    Private Sub PluginSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PluginSettingsToolStripMenuItem.Click
        ShowPluginSettings()
    End Sub

    Private Sub CheckForIPodsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForIPodsToolStripMenuItem.Click
        CheckForiPods()
        SetupiPodList()
    End Sub

    ''' <summary>
    ''' Returns True only when an iPod is selected and Eject was called. mnuNotifyEjectExit relies
    ''' on this to close the application only after an eject.
    ''' </summary>
    Private Function EjectiPod() As Boolean
        If Not IsNothing(selectediPod.iPod) Then
            selectediPod.iPod.Eject()
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Only plugins that can sync are offered to the Preferences dialog. After OK, the schedule
    ''' text is recomputed and CheckPreferences pushes the preview and description settings to the
    ''' plugins.
    ''' </summary>
    Private Sub EditPreferences()
        Dim pref As New Preferences
        For Each p As Libraries.PluginLibrary.BasePlugin In plugins
            If p.CanSync Then
                pref.AddPlugin(p)
            End If
        Next
        If pref.ShowDialog() = DialogResult.OK Then
            DetermineNextAutoSync()
            CheckPreferences()
        End If
    End Sub

    Private Sub EjectIPodToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EjectIPodToolStripMenuItem.Click
        EjectiPod()
    End Sub

    Private Sub SyncPluginToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SyncPluginToolStripMenuItem.Click
        SyncPlugin()
    End Sub

    Private Sub RemovePluginDataFromIPodToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemovePluginDataFromIPodToolStripMenuItem.Click
        If Not currentPlugin Is Nothing AndAlso currentPlugin.CanSync Then
            ' The confirmation defaults to No, so pressing Enter does not remove anything.
            Dim myanswer As DialogResult = MessageBox.Show(String.Format(textRes.GetObject("MSG_CONFIRM_REMOVE_DATA"), currentPlugin.Caption), Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If myanswer = Windows.Forms.DialogResult.Yes Then
                currentPlugin.RemoveDataFromiPod()
            End If
        End If
    End Sub

    Private Sub PreferencesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreferencesToolStripMenuItem.Click
        EditPreferences()
    End Sub

    ''' <summary>
    ''' Add, Edit, Remove and the custom button act on currentPlugin directly; the other buttons
    ''' call the same routines as their menu items.
    ''' </summary>
    Private Sub tstMain_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tstMain.ItemClicked
        If e.ClickedItem Is tbtAdd Then
            currentPlugin.AddButtonClicked()
        ElseIf e.ClickedItem Is tbtEdit Then
            currentPlugin.EditButtonClicked()
        ElseIf e.ClickedItem Is tbtRemove Then
            currentPlugin.RemoveButtonClicked()
        ElseIf e.ClickedItem Is tbtSettings Then
            ShowPluginSettings()
        ElseIf e.ClickedItem Is tbtPreference Then
            EditPreferences()
        ElseIf e.ClickedItem Is tbtSyncAll Then
            SyncAll()
        ElseIf e.ClickedItem Is tbtSyncPlugin Then
            SyncPlugin()
        ElseIf e.ClickedItem Is tbtEject Then
            EjectiPod()
        ElseIf e.ClickedItem Is tbtCustom1 Then
            currentPlugin.CustomButton1Clicked()
        End If
    End Sub

    Private Sub myMessageWindow_CancelClicked() Handles myMessageWindow.CancelClicked
        currentPlugin.ProgressCancelled = True
    End Sub

    Private Sub SyncAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SyncAllToolStripMenuItem.Click
        SyncAll()
    End Sub

    ''' <summary>
    ''' Syncs every plugin that can sync and is marked IncludeInSyncAll, a per-plugin setting that
    ''' defaults to True, but only while an iPod is mounted. Previews are switched off for the run
    ''' and restored only if they were on. No new plugin starts once the message window reports
    ''' Cancel. At the end it stores the LastSync time, redisplays the current plugin and closes the
    ''' held window.
    ''' </summary>
    Private Sub SyncAll()
        Dim sDB As New Libraries.PluginLibrary.SettingsDB
        Dim showPreview As Boolean = Convert.ToBoolean(sDB.GetSetting(Application.ProductName, "ShowPreview", Boolean.TrueString))
        If iPodMounted Then
            Try
                keepMessageWindow = True
                If showPreview Then
                    For Each P As Libraries.PluginLibrary.BasePlugin In plugins
                        P.ShowPreview = False
                    Next
                End If
                For Each P As Libraries.PluginLibrary.BasePlugin In plugins
                    If myMessageWindow Is Nothing OrElse Not myMessageWindow.Cancel Then
                        If P.CanSync Then
                            ' The include flag is read under the plugin's Name, not the
                            ' application name.
                            If Convert.ToBoolean((New Libraries.PluginLibrary.SettingsDB).GetSetting(P.Name, "IncludeInSyncAll", Boolean.TrueString)) Then
                                DisplayPlugin(P)
                                P.Synchronize()
                            End If
                        End If
                    End If
                Next
                ' The timestamp is saved as current-culture short date and short time text, and
                ' GetLastSyncInfo shows it back unchanged.
                sDB.SetSetting(Application.ProductName, "LastSync " & selectediPod.Name.Replace("'", "_"), Date.Now.ToShortDateString & " " & Date.Now.ToShortTimeString)
                GetLastSyncInfo()
            Catch ex As Exception
                LogFile.WriteLog("MainForm.SyncAll", ex.Message, True, True)
            Finally
                If showPreview Then
                    For Each P As Libraries.PluginLibrary.BasePlugin In plugins
                        P.ShowPreview = True
                    Next
                End If
                DisplayPlugin(currentPlugin)
                keepMessageWindow = False
                PlugIn_ProgressStop()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Finds the first enabled weekday sync that is still ahead. It walks day by day from now
    ''' through the same weekday next week, eight days in all. Each day looks up "Sync" and
    ''' "SyncTime" keys suffixed with the first three letters of the English DayOfWeek name, such as
    ''' "Wed". For example, at Wednesday 15:00 with Wednesday set to 09:00 and Friday to 08:00,
    ''' Wednesday has passed, so Friday 08:00 is chosen.
    ''' </summary>
    Public Sub DetermineNextAutoSync()
        Try
            sbpNextSync.Text = ""
            Dim sDB As New Libraries.PluginLibrary.SettingsDB
            nextAutoSync = Date.MinValue
            Dim nextSync As Date = Date.Now
            Do While nextSync < Date.Today.AddDays(8)
                Dim dayofWeek As String = nextSync.DayOfWeek.ToString.Substring(0, 3)
                If Boolean.Parse(sDB.GetSetting(Application.ProductName, "Sync" & dayofWeek, "false")) Then
                    ' The date of the day being checked is joined with the stored time text, which
                    ' defaults to midnight, and the result is parsed with the current culture.
                    nextAutoSync = Date.Parse(nextSync.ToShortDateString & " " & sDB.GetSetting(Application.ProductName, "SyncTime" & dayofWeek, "12:00 AM"))
                    If nextAutoSync < Date.Now Then
                        nextAutoSync = Date.MinValue
                    Else
                        ' The eject choice comes from the same weekday as the chosen sync, and
                        ' AutoSync uses it afterwards.
                        nextAutoSyncEject = Boolean.Parse(sDB.GetSetting(Application.ProductName, "SyncEject" & dayofWeek, "false"))
                        sbpNextSync.Text = String.Format(textRes.GetString("MSG_NEXT_AUTO_SYNC"), nextAutoSync.ToShortDateString, nextAutoSync.ToString("h:mm tt"))
                        If nextAutoSyncEject Then
                            sbpNextSync.Text &= " " & textRes.GetString("MSG_NEXT_AUTO_SYNC_WITH_EJECT")
                        End If
                        Exit Do
                    End If
                End If
                nextSync = nextSync.AddDays(1)
            Loop
            ' The SyncOnDock panel is updated here too, so the status bar reflects Preferences as
            ' soon as it closes.
            If nextAutoSync = Date.MinValue Then sbpNextSync.Text = textRes.GetString("MSG_NO_AUTO_SYNC")

            'set the sync on dock information
            If Boolean.Parse(sDB.GetSetting(Application.ProductName, "SyncOnDock", "false")) Then
                sbpOnDock.Text = textRes.GetString("MSG_DOCK_SYNC_ON")
            Else
                sbpOnDock.Text = textRes.GetString("MSG_DOCK_SYNC_OFF")
            End If
        Catch ex As Exception
            LogFile.WriteLog("DetermineNextAutoSync", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every timSchedule tick. A sync is due when the scheduled time has passed or a dock
    ''' sync is pending. A hidden form is shown for the sync and hidden again afterwards. CanFocus
    ''' is False while the form is disabled, for example under a progress window, and then the sync
    ''' and the dock flag wait for a later tick.
    ''' </summary>
    Private Sub CheckAutoSync()
        Try
            If nextAutoSync = Date.MinValue Then DetermineNextAutoSync()
            'If NextAutoSync tag has been set, check if it is time to sync yet.  If so, perform synch.
            If nextAutoSync <> Date.MinValue OrElse doiPodDockSync = True Then
                If nextAutoSync < Date.Now OrElse doiPodDockSync = True Then
                    Dim appvis As Boolean = Not [Visible]
                    'If I used [visible], I got "Ambiguous access in class module or structure"
                    If Not Visible Then Visible = True
                    'reset nextAutoSync so it isn't called again
                    If CanFocus Then
                        AutoSync(doiPodDockSync)
                        doiPodDockSync = False
                    End If
                    If appvis Then
                        Visible = False
                    End If
                End If
            End If
        Catch ex As Exception
            LogFile.WriteLog("CheckAutoSync", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Pauses the timer so no second tick starts a sync during this one, and clears nextAutoSync.
    ''' SyncAll does nothing when no iPod is mounted, but the schedule still moves on. Ejecting
    ''' after the sync happens only for scheduled syncs whose day asks for it, never for a dock
    ''' sync.
    ''' </summary>
    Private Sub AutoSync(ByVal OnDock As Boolean)
        timSchedule.Enabled = False
        sbpNextSync.Text = "Auto synchronizing now..."
        nextAutoSync = Date.MinValue
        SyncAll()
        If nextAutoSyncEject AndAlso Not OnDock Then EjectiPod()
        'figure out next auto sync
        DetermineNextAutoSync()
        timSchedule.Enabled = True
    End Sub

    Private Sub RemoveAllDataFromIPodToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveAllDataFromIPodToolStripMenuItem.Click
        If iPodMounted Then
            Try
                ' The prompt defaults to No. Exit Sub inside the Try still runs the Finally, so
                ' the current plugin is redisplayed and PlugIn_MessageStop runs on No as well.
                Dim myanswer As DialogResult = MessageBox.Show(String.Format(textRes.GetString("MSG_CONFIRM_REMOVE_ALL"), Application.ProductName), Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If myanswer = Windows.Forms.DialogResult.Yes Then
                    Application.DoEvents()
                    PlugIn_MessageStart(textRes.GetString("MSG_REMOVING_ALL_DATA"), textRes.GetString("MSG_REMOVING_ALL_DATA"), False)
                    ' Each plugin that can sync is shown while its data is removed, so any dialog
                    ' it raises appears over its own page. The loop does not check for cancel.
                    For Each P As Libraries.PluginLibrary.BasePlugin In plugins
                        If P.CanSync Then
                            PlugIn_MessageUpdate(String.Format(textRes.GetString("MSG_REMOVING_DATA"), P.Name))
                            DisplayPlugin(P)
                            P.RemoveDataFromiPod()
                        End If
                    Next
                Else
                    Exit Sub
                End If
            Catch ex As Exception
                LogFile.WriteLog("MainForm.mnuRemoveAllData", ex.Message, True, True)
            Finally
                DisplayPlugin(currentPlugin)
                PlugIn_MessageStop()
            End Try
        End If
    End Sub

    Private Sub timSchedule_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timSchedule.Tick
        CheckAutoSync()
    End Sub

    ''' <summary>
    ''' Notes a close through the window's close X (WM_SYSCOMMAND, SC_CLOSE), which the Closing
    ''' handler tells apart from Exit.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        ' The low four bits of a WM_SYSCOMMAND wParam are used by the system, so the command is
        ' masked before it is compared with SC_CLOSE.
        If m.Msg = &H112 AndAlso (m.WParam.ToInt32() And &HFFF0) = &HF060 Then closeXClicked = True
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' The application stays alive in the tray when sync on dock or any weekday sync is on, since
    ''' those need the form's timer and device events. In that case a close from the X optionally
    ''' shows TrayMessage, cancels the close, clears the flag so Exit still works, and hides the
    ''' window. Any other close saves the window state, and saves the geometry only in the Normal
    ''' state. Errors are ignored so closing is never blocked.
    ''' </summary>
    Private Sub MainForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim sDB As New Libraries.PluginLibrary.SettingsDB
        Try
            'check to see if app needs to remain open and display the tray message
            Dim dontClose As Boolean = False
            ' Each line runs only while no earlier setting has asked to stay open.
            dontClose = Boolean.Parse(sDB.GetSetting(Application.ProductName, "SyncOnDock", "false"))
            If Not dontClose Then dontClose = Boolean.Parse(sDB.GetSetting(Application.ProductName, "SyncSun", "false"))
            If Not dontClose Then dontClose = Boolean.Parse(sDB.GetSetting(Application.ProductName, "SyncMon", "false"))
            If Not dontClose Then dontClose = Boolean.Parse(sDB.GetSetting(Application.ProductName, "SyncTue", "false"))
            If Not dontClose Then dontClose = Boolean.Parse(sDB.GetSetting(Application.ProductName, "SyncWed", "false"))
            If Not dontClose Then dontClose = Boolean.Parse(sDB.GetSetting(Application.ProductName, "SyncThu", "false"))
            If Not dontClose Then dontClose = Boolean.Parse(sDB.GetSetting(Application.ProductName, "SyncFri", "false"))
            If Not dontClose Then dontClose = Boolean.Parse(sDB.GetSetting(Application.ProductName, "SyncSat", "false"))

            If closeXClicked AndAlso dontClose Then
                If Convert.ToBoolean(sDB.GetSetting(Application.ProductName, "DisplayTrayMessage", Boolean.TrueString)) Then
                    Dim trayMsg As New TrayMessage
                    trayMsg.ShowDialog()
                End If
                e.Cancel = True
                closeXClicked = False
                Hide()
                WindowState = FormWindowState.Minimized
            Else

                ' Saving size only in the Normal state means a window closed while maximized keeps
                ' the normal geometry from an earlier session.
                sDB.SetSetting(Application.ProductName, "position state", WindowState.ToString)
                If WindowState = FormWindowState.Normal Then
                    sDB.SetSetting(Application.ProductName, "position top", Top.ToString)
                    sDB.SetSetting(Application.ProductName, "position left", Left.ToString)
                    sDB.SetSetting(Application.ProductName, "position height", Height.ToString)
                    sDB.SetSetting(Application.ProductName, "position width", Width.ToString)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Restores the saved geometry, defaulting to the primary working area's corner and the current
    ''' size. It then clamps the window onto the primary screen, because the resolution may have
    ''' shrunk since it was saved. For example, in a working area 984 high with saved top 900 and
    ''' height 600, the window is moved up to top 384. The maximized state is applied last.
    ''' </summary>
    Private Sub RestoreScreenPosition()
        Dim sDB As New Libraries.PluginLibrary.SettingsDB
        Top = Integer.Parse(sDB.GetSetting(Application.ProductName, "position top", Windows.Forms.Screen.PrimaryScreen.WorkingArea.Top.ToString))
        Left = Integer.Parse(sDB.GetSetting(Application.ProductName, "position left", Windows.Forms.Screen.PrimaryScreen.WorkingArea.Left.ToString))
        Height = Integer.Parse(sDB.GetSetting(Application.ProductName, "position height", Height.ToString))
        Width = Integer.Parse(sDB.GetSetting(Application.ProductName, "position width", Width.ToString))


        'correct top/left coordinates if screen has been resized and out of bounds
        If Top < 0 Then Top = 0
        If Left < 0 Then Left = 0

        'correct height/width in case screen has been resized
        If Height > Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height Then
            Height = Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height
        End If
        If Width > Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width Then
            Width = Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width
        End If

        'correct screen position if screen has been resolutioned smaller
        If Top + Height > Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height Then
            Top = Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - Height
        End If
        If Left + Width > Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width Then
            Left = Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - Width
        End If
        If Top < Windows.Forms.Screen.PrimaryScreen.WorkingArea.Top Then Top = Windows.Forms.Screen.PrimaryScreen.WorkingArea.Top
        If Left < Windows.Forms.Screen.PrimaryScreen.WorkingArea.Left Then Left = Windows.Forms.Screen.PrimaryScreen.WorkingArea.Left

        'set state
        If sDB.GetSetting(Application.ProductName, "position state", "Normal") = "Maximized" Then
            WindowState = FormWindowState.Maximized
        End If
    End Sub

    Private Sub mnuNotifyAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNotifyAbout.Click
        Dim myabout As New About
        myabout.Show()
    End Sub

    Private Sub mnuNotifyPref_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNotifyPref.Click
        EditPreferences()
    End Sub

    Private Sub mnuNotifyExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNotifyExit.Click
        Close()
    End Sub

    Private Sub notifyIcon_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles notifyIcon.DoubleClick
        DisplayMe()
    End Sub

    ''' <summary>
    ''' Restoring the Normal state and activating also bring the form back when it was hidden and
    ''' minimized by a tray close.
    ''' </summary>
    Private Sub DisplayMe()
        Visible = True
        WindowState = FormWindowState.Normal
        Activate()
    End Sub

    Private Sub mnuNotifyOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNotifyOpen.Click
        DisplayMe()
    End Sub

    Private Sub mnuNotifySyncAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNotifySyncAll.Click
        SyncAll()
    End Sub

    Private Sub mnuNotifyEject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNotifyEject.Click
        EjectiPod()
    End Sub

    Private Sub mnuNotifyEjectExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNotifyEjectExit.Click
        ' Closing only after a successful eject leaves the application running when no iPod is
        ' selected.
        If EjectiPod() Then Close()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim myabout As New About
        myabout.ShowDialog()
    End Sub

    Private Sub MainForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        GetLastSyncInfo()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click

        If AppMain.IsRegistered Then
            Try
                ' Opens the update page in the default browser, passing the running version.
                System.Diagnostics.Process.Start("http://www.software-vendor.example/checkforupdates.php?&sc=PGSIGREG&ver=" & Application.ProductVersion)
            Catch ex As Exception
                MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        Else
            MessageBox.Show(String.Format(textRes.GetString("MSG_UPDATE_CHECK_REG_REQ"), Application.ProductName), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub

    ''' <summary>
    ''' Downloads a four-field, pipe-separated version file: site, latest version, minimum version
    ''' for a free upgrade, and the installer's location. When the latest version differs and this
    ''' copy is at or above the minimum, the FreeDownload dialog may download the installer into the
    ''' Updates folder under the common application data path. Returns True only when a download
    ''' succeeded and the user chose to restart.
    ''' </summary>
    Public Function DownloadUpdates() As Boolean
        Dim installedupdates As Boolean = False
        Dim restartnow As Boolean = False
        Dim mywebutility As New Libraries.PluginLibrary.Internet
        Dim myfound As Boolean = False
        Try
            PlugIn_MessageStart(textRes.GetString("MSG_CHECKING_FOR_UPDATES"), String.Format(textRes.GetString("MSG_CONTACTING_UPDATE_WEBSITE"), Application.ProductName), False)
            Dim updateurl As String = "http://www.software-vendor.example/files/" & Application.ProductName & "/AppVersion.txt"
            Dim fileinfo As String = mywebutility.WebDownloadToString(updateurl)
            PlugIn_MessageStop()
            If fileinfo.Length > 0 Then
                Dim versionparts() As String = fileinfo.Split("|")
                ' A version file without exactly four fields is ignored, and the user is then told
                ' no updates are available.
                If versionparts.Length = 4 Then
                    Dim website As String = versionparts(0)
                    Dim latestversion As String = versionparts(1)
                    Dim latestminversion As String = versionparts(2)
                    Dim fileurl As String = versionparts(3)
                    If Application.ProductVersion <> latestversion Then
                        myfound = True
                        Dim checkversions As Integer = CompareVersionNumbers(Application.ProductVersion, latestminversion)
                        ' A result of 0 or 1 means this copy is the same as or newer than the
                        ' minimum. Because CompareVersionNumbers also returns 0 for unreadable
                        ' input, such input is treated as eligible.
                        If checkversions = 1 OrElse checkversions = 0 Then
                            Dim upgradechoice As New FreeDownload
                            If upgradechoice.ShowDialog() = Windows.Forms.DialogResult.Yes Then
                                PlugIn_MessageStart(String.Format(textRes.GetString("MSG_DOWNLOADING_UPGRADE"), Application.ProductName), String.Format(textRes.GetString("MSG_DOWNLOADING_UPGRADE"), Application.ProductName), False)
                                Dim filename As String
                                ' The file name is whatever follows the last slash or backslash,
                                ' so a location ending in /Setup.msi gives Setup.msi.
                                Dim slashlocation As Integer = fileurl.LastIndexOfAny(New Char() {"\", "/"})
                                If slashlocation > -1 Then
                                    filename = fileurl.Substring(slashlocation + 1)
                                Else
                                    filename = fileurl
                                End If
                                Dim localfile As String = Application.CommonAppDataPath & "\Updates\" & filename
                                Dim answer As String = mywebutility.WebDownloadToFile(fileurl, localfile)
                                If answer <> "OK" Then
                                    LogFile.WriteLog("Main.CheckForUpdates.CheckVersions", answer)
                                Else
                                    installedupdates = True
                                End If
                                PlugIn_MessageStop()
                            End If
                            upgradechoice.Dispose()
                        Else
                            MessageBox.Show(String.Format(textRes.GetString("MSG_UPGRADE_NOT_FREE"), Application.ProductName), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        End If
                    End If
                End If
            End If
            If installedupdates Then
                Dim mRestart As New RestartNow
                If mRestart.ShowDialog(Me) = DialogResult.Yes Then
                    restartnow = True
                End If
                mRestart.Dispose()
            ElseIf Not myfound Then
                MessageBox.Show(textRes.GetString("MSG_NO_UPDATES_AVAILABLE"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
        Catch ex As Exception
            LogFile.WriteLog("Main.DownloadUpdates", ex.Message)
        Finally
            PlugIn_MessageStop()
        End Try
        Return restartnow
    End Function

    Private Function CompareVersionNumbers(ByVal Version1 As String, ByVal Version2 As String) As Integer
        '0 - same version
        '1 - version 1 is newer
        '2 - version 2 is newer
        Dim myanswer As Integer = 0
        Try

            Dim version1parts() As String = Version1.Split(".")
            Dim version2parts() As String = Version2.Split(".")
            If version1parts.Length > 0 AndAlso version2parts.Length > 0 AndAlso version1parts.Length = 4 AndAlso version2parts.Length = 4 Then
                Dim majorversion1 As Integer = Val(version1parts(0))
                Dim minorversion1 As Integer = Val(version1parts(1))
                Dim revisionversion1 As Integer = Val(version1parts(2))
                Dim buildversion1 As Integer = Val(version1parts(3))
                Dim majorversion2 As Integer = Val(version2parts(0))
                Dim minorversion2 As Integer = Val(version2parts(1))
                Dim revisionversion2 As Integer = Val(version2parts(2))
                Dim buildversion2 As Integer = Val(version2parts(3))
                If majorversion1 = majorversion2 Then
                    If minorversion1 = minorversion2 Then
                        If revisionversion1 = revisionversion2 Then
                            If buildversion1 = buildversion2 Then
                                myanswer = 0
                            ElseIf buildversion1 > buildversion2 Then
                                myanswer = 1
                            Else
                                myanswer = 2
                            End If
                        ElseIf revisionversion1 > revisionversion2 Then
                            myanswer = 1
                        Else
                            myanswer = 2
                        End If
                    ElseIf minorversion1 > minorversion2 Then
                        myanswer = 1
                    Else
                        myanswer = 2
                    End If
                ElseIf majorversion1 > majorversion2 Then
                    myanswer = 1
                Else
                    myanswer = 2
                End If
            End If
        Catch ex As Exception
            myanswer = 0
        End Try
        Return myanswer
    End Function

    Private Sub ContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentsToolStripMenuItem.Click
        ' Each help call gets a new, unshown Form as its parent.
        Help.ShowHelp(New Form, AppMain.AppHelp.HelpNamespace)
    End Sub

    Private Sub IndexToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndexToolStripMenuItem.Click
        Help.ShowHelpIndex(New Form, AppMain.AppHelp.HelpNamespace)
    End Sub

    Private Sub SearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchToolStripMenuItem.Click
        Help.ShowHelp(New Form, AppMain.AppHelp.HelpNamespace, HelpNavigator.Find, "")
    End Sub

    Private Sub BuyRegisterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuyRegisterToolStripMenuItem.Click
        ' Beta builds only see a notice. After the License dialog, the loaded plugins get the new
        ' registered and trial flags only if the copy is now registered, without a reload.
        If Not AppMain.IsBeta Then
            Dim reg As New License
            reg.ShowDialog()
            If AppMain.IsRegistered Then
                For Each p As Libraries.PluginLibrary.BasePlugin In plugins
                    p.IsRegisteredVersion = AppMain.IsRegistered
                    p.IsTrialVersion = AppMain.IsTrial
                Next
            End If
        Else
            MessageBox.Show(String.Format(textRes.GetString("MSG_BETA"), Application.ProductName), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub

    ''' <summary>
    ''' One-shot timer started by LoadPlugins. It defers reselection until the current event has
    ''' finished, and it turns itself off after one run.
    ''' </summary>
    Private Sub tmrReselect_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrReselect.Tick
        SelectCurrentPlugin()
        tmrReselect.Enabled = False
    End Sub

    ''' <summary>
    ''' Reopens currentPlugin's group and selects the list item whose plugin has the same runtime
    ''' type. Failing that, it tries the Transfer Tracks from Device plugin in the Device
    ''' Information group, then the first listed item. Selecting an item raises
    ''' lvwPlugins_SelectedIndexChanged, which sets currentPlugin and displays it.
    ''' </summary>
    Private Sub SelectCurrentPlugin()
        Try
            tmrReselect.Enabled = False
            'reselect the opened plugin
            '...open group
            Dim lookforotherplugin As Boolean = False
            If Not currentPlugin Is Nothing Then
                OpenButtonGroup(currentPlugin.Category)
                '...open plugin group
                For Each li As ListViewItem In lvwPlugins.Items
                    If CType(li.Tag, Libraries.PluginLibrary.BasePlugin).GetType Is currentPlugin.GetType Then
                        li.Focused = True
                        li.Selected = True
                        lookforotherplugin = True
                        Exit For
                    End If
                Next
            End If
            If Not lookforotherplugin Then
                '...nope, no matching plugin, let's look for the first plugin to clear this mess up
                OpenButtonGroup("Device Information")
                For Each li As ListViewItem In lvwPlugins.Items
                    If CType(li.Tag, Libraries.PluginLibrary.BasePlugin).Caption = "Transfer Tracks from Device" Then
                        li.Selected = True
                        lookforotherplugin = True
                        Exit For
                    End If
                Next
            End If
            If Not lookforotherplugin AndAlso lvwPlugins.Items.Count > 0 Then
                lvwPlugins.Items(0).Focused = True
                lvwPlugins.Items(0).Selected = True
            End If
        Catch ex As Exception
            LogFile.WriteLog("SelectCurrentPlugin", ex.Message)
        End Try
    End Sub

    Private Sub stbStatusBar_PanelClick(ByVal sender As Object, ByVal e As System.Windows.Forms.StatusBarPanelClickEventArgs) Handles stbStatusBar.PanelClick
        If e.StatusBarPanel Is sbpRegion Then
            EditPreferences()
        End If
    End Sub

    ''' <summary>
    ''' The Handles clause wires this handler once. SetupiPodList detaches and reattaches it around
    ''' rebinding so that setting the data source does not trigger a plugin reload.
    ''' </summary>
    Private Sub tcbiPod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcbiPod.SelectedIndexChanged
        iPodSelectionChanged()
    End Sub

    Private Sub PriteVelSoftwareTechSupportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PriteVelSoftwareTechSupportToolStripMenuItem.Click
        Try
            System.Diagnostics.Process.Start("http://software-vendor.example/support.php")
        Catch ex As Exception
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub MakeCopyOfIPodiPhoneDatabaseToSendToSupportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MakeCopyOfIPodiPhoneDatabaseToSendToSupportToolStripMenuItem.Click
        ' CompressiTunesDB writes into the user application data folder. The message appears only
        ' when it returns a non-empty list of files, which is placed in the text.
        If Not IsNothing(selectediPod) Then
            Dim badfiles As String = ""
            badfiles = Libraries.PluginLibrary.iTunesDB.CompressiTunesDB(selectediPod.iPod, Application.UserAppDataPath)
            If badfiles.Length > 0 Then
                MessageBox.Show(String.Format(textRes.GetString("MSG_DB_COMPRESSION_COMPLETED"), Environment.NewLine, badfiles), textRes.GetString("MSG_DB_COMPRESSION_COMPLETED_CAPTION"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    Private Sub OpenDirectoryContainingFilesToEmailToSupportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenDirectoryContainingFilesToEmailToSupportToolStripMenuItem.Click
        Try
            System.Diagnostics.Process.Start(Application.UserAppDataPath)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Ends the device notifications started in MainForm_Load.
        Device.StopListeningForDeviceChanges()
    End Sub

    Private Sub lnkDescription_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDescription.LinkClicked
        ' "EnableDiskUse" is the link data SetupiPodList attaches when no iPod is found.
        If e.Link.LinkData = "EnableDiskUse" Then
            Dim mydiskreset As New EnableDiskUse
            mydiskreset.ShowDialog()
        End If
    End Sub

End Class
