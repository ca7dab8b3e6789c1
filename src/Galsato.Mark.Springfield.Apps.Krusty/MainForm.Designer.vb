Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.imlToolbar = New System.Windows.Forms.ImageList(Me.components)
        Me.imlPlugins = New System.Windows.Forms.ImageList(Me.components)
        Me.tipTooltips = New System.Windows.Forms.ToolTip(Me.components)
        Me.lvwPlugins = New System.Windows.Forms.ListView
        Me.caption = New System.Windows.Forms.ColumnHeader
        Me.pnlContent = New System.Windows.Forms.Panel
        Me.pnlPlugins = New System.Windows.Forms.Panel
        Me.pnlBackground = New System.Windows.Forms.Panel
        Me.lnkDescription = New System.Windows.Forms.LinkLabel
        Me.lblPluginInfo = New System.Windows.Forms.Label
        Me.stbStatusBar = New System.Windows.Forms.StatusBar
        Me.sbpSync = New System.Windows.Forms.StatusBarPanel
        Me.sbpOnDock = New System.Windows.Forms.StatusBarPanel
        Me.sbpNextSync = New System.Windows.Forms.StatusBarPanel
        Me.sbpMessage = New System.Windows.Forms.StatusBarPanel
        Me.sbpRegion = New System.Windows.Forms.StatusBarPanel
        Me.ctxNotify = New System.Windows.Forms.ContextMenu
        Me.mnuNotifyOpen = New System.Windows.Forms.MenuItem
        Me.menuItem13 = New System.Windows.Forms.MenuItem
        Me.mnuNotifySyncAll = New System.Windows.Forms.MenuItem
        Me.mnuNotifyEjectLine = New System.Windows.Forms.MenuItem
        Me.mnuNotifyAbout = New System.Windows.Forms.MenuItem
        Me.mnuNotifyPref = New System.Windows.Forms.MenuItem
        Me.menuItem11 = New System.Windows.Forms.MenuItem
        Me.mnuNotifyEject = New System.Windows.Forms.MenuItem
        Me.mnuNotifyEjectExit = New System.Windows.Forms.MenuItem
        Me.menuItem10 = New System.Windows.Forms.MenuItem
        Me.mnuNotifyExit = New System.Windows.Forms.MenuItem
        Me.timSchedule = New System.Windows.Forms.Timer(Me.components)
        Me.notifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.tmrReselect = New System.Windows.Forms.Timer(Me.components)
        Me.tstMain = New System.Windows.Forms.ToolStrip
        Me.tsliPod = New System.Windows.Forms.ToolStripLabel
        Me.tcbiPod = New System.Windows.Forms.ToolStripComboBox
        Me.tbtCustom1 = New System.Windows.Forms.ToolStripButton
        Me.tbtAdd = New System.Windows.Forms.ToolStripButton
        Me.tbtEdit = New System.Windows.Forms.ToolStripButton
        Me.tbtRemove = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tbtPreference = New System.Windows.Forms.ToolStripButton
        Me.tbtSettings = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tbtSyncPlugin = New System.Windows.Forms.ToolStripButton
        Me.tbtSyncAll = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tbtEject = New System.Windows.Forms.ToolStripButton
        Me.mnsMain = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectPluginsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.SyncPluginToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SyncAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.RemovePluginDataFromIPodToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveAllDataFromIPodToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.CheckForIPodsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.EjectIPodToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PluginSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PreferencesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.SupportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PriteVelSoftwareTechSupportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MakeCopyOfIPodiPhoneDatabaseToSendToSupportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenDirectoryContainingFilesToEmailToSupportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BuyRegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.pnlPlugins.SuspendLayout()
        Me.pnlBackground.SuspendLayout()
        CType(Me.sbpSync, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpOnDock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpNextSync, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpMessage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpRegion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tstMain.SuspendLayout()
        Me.mnsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'imlToolbar
        '
        Me.imlToolbar.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        resources.ApplyResources(Me.imlToolbar, "imlToolbar")
        Me.imlToolbar.TransparentColor = System.Drawing.Color.Empty
        '
        'imlPlugins
        '
        Me.imlPlugins.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        resources.ApplyResources(Me.imlPlugins, "imlPlugins")
        Me.imlPlugins.TransparentColor = System.Drawing.Color.Transparent
        '
        'lvwPlugins
        '
        Me.lvwPlugins.BackColor = System.Drawing.SystemColors.Window
        Me.lvwPlugins.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwPlugins.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.caption})
        resources.ApplyResources(Me.lvwPlugins, "lvwPlugins")
        Me.lvwPlugins.FullRowSelect = True
        Me.lvwPlugins.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwPlugins.HideSelection = False
        Me.lvwPlugins.LargeImageList = Me.imlPlugins
        Me.lvwPlugins.MultiSelect = False
        Me.lvwPlugins.Name = "lvwPlugins"
        Me.lvwPlugins.SmallImageList = Me.imlPlugins
        Me.lvwPlugins.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwPlugins.UseCompatibleStateImageBehavior = False
        Me.lvwPlugins.View = System.Windows.Forms.View.Details
        '
        'caption
        '
        resources.ApplyResources(Me.caption, "caption")
        '
        'pnlContent
        '
        resources.ApplyResources(Me.pnlContent, "pnlContent")
        Me.pnlContent.Name = "pnlContent"
        '
        'pnlPlugins
        '
        Me.pnlPlugins.BackColor = System.Drawing.SystemColors.Window
        Me.pnlPlugins.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlPlugins.Controls.Add(Me.lvwPlugins)
        resources.ApplyResources(Me.pnlPlugins, "pnlPlugins")
        Me.pnlPlugins.Name = "pnlPlugins"
        '
        'pnlBackground
        '
        Me.pnlBackground.BackColor = System.Drawing.SystemColors.Window
        Me.pnlBackground.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlBackground.Controls.Add(Me.pnlContent)
        Me.pnlBackground.Controls.Add(Me.lnkDescription)
        Me.pnlBackground.Controls.Add(Me.lblPluginInfo)
        resources.ApplyResources(Me.pnlBackground, "pnlBackground")
        Me.pnlBackground.Name = "pnlBackground"
        '
        'lnkDescription
        '
        Me.lnkDescription.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.lnkDescription, "lnkDescription")
        Me.lnkDescription.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lnkDescription.LinkColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lnkDescription.Name = "lnkDescription"
        '
        'lblPluginInfo
        '
        Me.lblPluginInfo.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.lblPluginInfo, "lblPluginInfo")
        Me.lblPluginInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblPluginInfo.Name = "lblPluginInfo"
        '
        'stbStatusBar
        '
        resources.ApplyResources(Me.stbStatusBar, "stbStatusBar")
        Me.stbStatusBar.Name = "stbStatusBar"
        Me.stbStatusBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpSync, Me.sbpOnDock, Me.sbpNextSync, Me.sbpMessage, Me.sbpRegion})
        Me.stbStatusBar.ShowPanels = True
        '
        'sbpSync
        '
        Me.sbpSync.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        resources.ApplyResources(Me.sbpSync, "sbpSync")
        '
        'sbpOnDock
        '
        Me.sbpOnDock.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        resources.ApplyResources(Me.sbpOnDock, "sbpOnDock")
        '
        'sbpNextSync
        '
        Me.sbpNextSync.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        resources.ApplyResources(Me.sbpNextSync, "sbpNextSync")
        '
        'sbpMessage
        '
        Me.sbpMessage.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        resources.ApplyResources(Me.sbpMessage, "sbpMessage")
        '
        'sbpRegion
        '
        Me.sbpRegion.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        resources.ApplyResources(Me.sbpRegion, "sbpRegion")
        '
        'ctxNotify
        '
        Me.ctxNotify.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNotifyOpen, Me.menuItem13, Me.mnuNotifySyncAll, Me.mnuNotifyEjectLine, Me.mnuNotifyAbout, Me.mnuNotifyPref, Me.menuItem11, Me.mnuNotifyEject, Me.mnuNotifyEjectExit, Me.menuItem10, Me.mnuNotifyExit})
        '
        'mnuNotifyOpen
        '
        Me.mnuNotifyOpen.DefaultItem = True
        Me.mnuNotifyOpen.Index = 0
        resources.ApplyResources(Me.mnuNotifyOpen, "mnuNotifyOpen")
        '
        'menuItem13
        '
        Me.menuItem13.Index = 1
        resources.ApplyResources(Me.menuItem13, "menuItem13")
        '
        'mnuNotifySyncAll
        '
        Me.mnuNotifySyncAll.Index = 2
        resources.ApplyResources(Me.mnuNotifySyncAll, "mnuNotifySyncAll")
        '
        'mnuNotifyEjectLine
        '
        Me.mnuNotifyEjectLine.Index = 3
        resources.ApplyResources(Me.mnuNotifyEjectLine, "mnuNotifyEjectLine")
        '
        'mnuNotifyAbout
        '
        Me.mnuNotifyAbout.Index = 4
        resources.ApplyResources(Me.mnuNotifyAbout, "mnuNotifyAbout")
        '
        'mnuNotifyPref
        '
        Me.mnuNotifyPref.Index = 5
        resources.ApplyResources(Me.mnuNotifyPref, "mnuNotifyPref")
        '
        'menuItem11
        '
        Me.menuItem11.Index = 6
        resources.ApplyResources(Me.menuItem11, "menuItem11")
        '
        'mnuNotifyEject
        '
        Me.mnuNotifyEject.Index = 7
        resources.ApplyResources(Me.mnuNotifyEject, "mnuNotifyEject")
        '
        'mnuNotifyEjectExit
        '
        Me.mnuNotifyEjectExit.Index = 8
        resources.ApplyResources(Me.mnuNotifyEjectExit, "mnuNotifyEjectExit")
        '
        'menuItem10
        '
        Me.menuItem10.Index = 9
        resources.ApplyResources(Me.menuItem10, "menuItem10")
        '
        'mnuNotifyExit
        '
        Me.mnuNotifyExit.Index = 10
        resources.ApplyResources(Me.mnuNotifyExit, "mnuNotifyExit")
        '
        'timSchedule
        '
        Me.timSchedule.Enabled = True
        Me.timSchedule.Interval = 10000
        '
        'notifyIcon
        '
        Me.notifyIcon.ContextMenu = Me.ctxNotify
        resources.ApplyResources(Me.notifyIcon, "notifyIcon")
        '
        'tstMain
        '
        Me.tstMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsliPod, Me.tcbiPod, Me.tbtCustom1, Me.tbtAdd, Me.tbtEdit, Me.tbtRemove, Me.ToolStripSeparator1, Me.tbtPreference, Me.tbtSettings, Me.ToolStripSeparator2, Me.tbtSyncPlugin, Me.tbtSyncAll, Me.ToolStripSeparator3, Me.tbtEject})
        resources.ApplyResources(Me.tstMain, "tstMain")
        Me.tstMain.Name = "tstMain"
        '
        'tsliPod
        '
        Me.tsliPod.Name = "tsliPod"
        resources.ApplyResources(Me.tsliPod, "tsliPod")
        '
        'tcbiPod
        '
        Me.tcbiPod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tcbiPod.Name = "tcbiPod"
        resources.ApplyResources(Me.tcbiPod, "tcbiPod")
        '
        'tbtCustom1
        '
        resources.ApplyResources(Me.tbtCustom1, "tbtCustom1")
        Me.tbtCustom1.Name = "tbtCustom1"
        '
        'tbtAdd
        '
        resources.ApplyResources(Me.tbtAdd, "tbtAdd")
        Me.tbtAdd.Name = "tbtAdd"
        Me.tbtAdd.Tag = "add.ico"
        '
        'tbtEdit
        '
        resources.ApplyResources(Me.tbtEdit, "tbtEdit")
        Me.tbtEdit.Name = "tbtEdit"
        Me.tbtEdit.Tag = "edit.ico"
        '
        'tbtRemove
        '
        resources.ApplyResources(Me.tbtRemove, "tbtRemove")
        Me.tbtRemove.Name = "tbtRemove"
        Me.tbtRemove.Tag = "remove.ico"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'tbtPreference
        '
        resources.ApplyResources(Me.tbtPreference, "tbtPreference")
        Me.tbtPreference.Name = "tbtPreference"
        Me.tbtPreference.Tag = "preferences.ico"
        '
        'tbtSettings
        '
        resources.ApplyResources(Me.tbtSettings, "tbtSettings")
        Me.tbtSettings.Name = "tbtSettings"
        Me.tbtSettings.Tag = "settings.ico"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'tbtSyncPlugin
        '
        resources.ApplyResources(Me.tbtSyncPlugin, "tbtSyncPlugin")
        Me.tbtSyncPlugin.Name = "tbtSyncPlugin"
        Me.tbtSyncPlugin.Tag = "syncplugin.ico"
        '
        'tbtSyncAll
        '
        resources.ApplyResources(Me.tbtSyncAll, "tbtSyncAll")
        Me.tbtSyncAll.Name = "tbtSyncAll"
        Me.tbtSyncAll.Tag = "syncall.ico"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'tbtEject
        '
        resources.ApplyResources(Me.tbtEject, "tbtEject")
        Me.tbtEject.Name = "tbtEject"
        Me.tbtEject.Tag = "eject.ico"
        '
        'mnsMain
        '
        Me.mnsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.SettingsToolStripMenuItem, Me.HelpToolStripMenuItem})
        resources.ApplyResources(Me.mnsMain, "mnsMain")
        Me.mnsMain.Name = "mnsMain"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectPluginsToolStripMenuItem, Me.ToolStripSeparator5, Me.SyncPluginToolStripMenuItem, Me.SyncAllToolStripMenuItem, Me.ToolStripSeparator6, Me.RemovePluginDataFromIPodToolStripMenuItem, Me.RemoveAllDataFromIPodToolStripMenuItem, Me.ToolStripSeparator7, Me.CheckForIPodsToolStripMenuItem, Me.ToolStripSeparator8, Me.EjectIPodToolStripMenuItem, Me.ToolStripSeparator4, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        '
        'SelectPluginsToolStripMenuItem
        '
        Me.SelectPluginsToolStripMenuItem.Name = "SelectPluginsToolStripMenuItem"
        resources.ApplyResources(Me.SelectPluginsToolStripMenuItem, "SelectPluginsToolStripMenuItem")
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'SyncPluginToolStripMenuItem
        '
        Me.SyncPluginToolStripMenuItem.Name = "SyncPluginToolStripMenuItem"
        resources.ApplyResources(Me.SyncPluginToolStripMenuItem, "SyncPluginToolStripMenuItem")
        '
        'SyncAllToolStripMenuItem
        '
        Me.SyncAllToolStripMenuItem.Name = "SyncAllToolStripMenuItem"
        resources.ApplyResources(Me.SyncAllToolStripMenuItem, "SyncAllToolStripMenuItem")
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'RemovePluginDataFromIPodToolStripMenuItem
        '
        Me.RemovePluginDataFromIPodToolStripMenuItem.Name = "RemovePluginDataFromIPodToolStripMenuItem"
        resources.ApplyResources(Me.RemovePluginDataFromIPodToolStripMenuItem, "RemovePluginDataFromIPodToolStripMenuItem")
        '
        'RemoveAllDataFromIPodToolStripMenuItem
        '
        Me.RemoveAllDataFromIPodToolStripMenuItem.Name = "RemoveAllDataFromIPodToolStripMenuItem"
        resources.ApplyResources(Me.RemoveAllDataFromIPodToolStripMenuItem, "RemoveAllDataFromIPodToolStripMenuItem")
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'CheckForIPodsToolStripMenuItem
        '
        Me.CheckForIPodsToolStripMenuItem.Name = "CheckForIPodsToolStripMenuItem"
        resources.ApplyResources(Me.CheckForIPodsToolStripMenuItem, "CheckForIPodsToolStripMenuItem")
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        '
        'EjectIPodToolStripMenuItem
        '
        Me.EjectIPodToolStripMenuItem.Name = "EjectIPodToolStripMenuItem"
        resources.ApplyResources(Me.EjectIPodToolStripMenuItem, "EjectIPodToolStripMenuItem")
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PluginSettingsToolStripMenuItem, Me.PreferencesToolStripMenuItem})
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        resources.ApplyResources(Me.SettingsToolStripMenuItem, "SettingsToolStripMenuItem")
        '
        'PluginSettingsToolStripMenuItem
        '
        Me.PluginSettingsToolStripMenuItem.Name = "PluginSettingsToolStripMenuItem"
        resources.ApplyResources(Me.PluginSettingsToolStripMenuItem, "PluginSettingsToolStripMenuItem")
        '
        'PreferencesToolStripMenuItem
        '
        Me.PreferencesToolStripMenuItem.Name = "PreferencesToolStripMenuItem"
        resources.ApplyResources(Me.PreferencesToolStripMenuItem, "PreferencesToolStripMenuItem")
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.IndexToolStripMenuItem, Me.SearchToolStripMenuItem, Me.ToolStripSeparator9, Me.CheckForUpdatesToolStripMenuItem, Me.ToolStripSeparator10, Me.SupportToolStripMenuItem, Me.BuyRegisterToolStripMenuItem, Me.ToolStripSeparator11, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        resources.ApplyResources(Me.HelpToolStripMenuItem, "HelpToolStripMenuItem")
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        resources.ApplyResources(Me.ContentsToolStripMenuItem, "ContentsToolStripMenuItem")
        '
        'IndexToolStripMenuItem
        '
        Me.IndexToolStripMenuItem.Name = "IndexToolStripMenuItem"
        resources.ApplyResources(Me.IndexToolStripMenuItem, "IndexToolStripMenuItem")
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        resources.ApplyResources(Me.SearchToolStripMenuItem, "SearchToolStripMenuItem")
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        resources.ApplyResources(Me.ToolStripSeparator9, "ToolStripSeparator9")
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        resources.ApplyResources(Me.CheckForUpdatesToolStripMenuItem, "CheckForUpdatesToolStripMenuItem")
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        resources.ApplyResources(Me.ToolStripSeparator10, "ToolStripSeparator10")
        '
        'SupportToolStripMenuItem
        '
        Me.SupportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PriteVelSoftwareTechSupportToolStripMenuItem, Me.MakeCopyOfIPodiPhoneDatabaseToSendToSupportToolStripMenuItem, Me.OpenDirectoryContainingFilesToEmailToSupportToolStripMenuItem})
        Me.SupportToolStripMenuItem.Name = "SupportToolStripMenuItem"
        resources.ApplyResources(Me.SupportToolStripMenuItem, "SupportToolStripMenuItem")
        '
        'PriteVelSoftwareTechSupportToolStripMenuItem
        '
        Me.PriteVelSoftwareTechSupportToolStripMenuItem.Name = "PriteVelSoftwareTechSupportToolStripMenuItem"
        resources.ApplyResources(Me.PriteVelSoftwareTechSupportToolStripMenuItem, "PriteVelSoftwareTechSupportToolStripMenuItem")
        '
        'MakeCopyOfIPodiPhoneDatabaseToSendToSupportToolStripMenuItem
        '
        Me.MakeCopyOfIPodiPhoneDatabaseToSendToSupportToolStripMenuItem.Name = "MakeCopyOfIPodiPhoneDatabaseToSendToSupportToolStripMenuItem"
        resources.ApplyResources(Me.MakeCopyOfIPodiPhoneDatabaseToSendToSupportToolStripMenuItem, "MakeCopyOfIPodiPhoneDatabaseToSendToSupportToolStripMenuItem")
        '
        'OpenDirectoryContainingFilesToEmailToSupportToolStripMenuItem
        '
        Me.OpenDirectoryContainingFilesToEmailToSupportToolStripMenuItem.Name = "OpenDirectoryContainingFilesToEmailToSupportToolStripMenuItem"
        resources.ApplyResources(Me.OpenDirectoryContainingFilesToEmailToSupportToolStripMenuItem, "OpenDirectoryContainingFilesToEmailToSupportToolStripMenuItem")
        '
        'BuyRegisterToolStripMenuItem
        '
        Me.BuyRegisterToolStripMenuItem.Name = "BuyRegisterToolStripMenuItem"
        resources.ApplyResources(Me.BuyRegisterToolStripMenuItem, "BuyRegisterToolStripMenuItem")
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        resources.ApplyResources(Me.ToolStripSeparator11, "ToolStripSeparator11")
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        resources.ApplyResources(Me.AboutToolStripMenuItem, "AboutToolStripMenuItem")
        '
        'MainForm
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.Controls.Add(Me.pnlBackground)
        Me.Controls.Add(Me.pnlPlugins)
        Me.Controls.Add(Me.stbStatusBar)
        Me.Controls.Add(Me.tstMain)
        Me.Controls.Add(Me.mnsMain)
        Me.Name = "MainForm"
        Me.pnlPlugins.ResumeLayout(False)
        Me.pnlBackground.ResumeLayout(False)
        CType(Me.sbpSync, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpOnDock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpNextSync, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpMessage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpRegion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tstMain.ResumeLayout(False)
        Me.tstMain.PerformLayout()
        Me.mnsMain.ResumeLayout(False)
        Me.mnsMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents imlToolbar As System.Windows.Forms.ImageList
    Friend WithEvents imlPlugins As System.Windows.Forms.ImageList
    Friend WithEvents tipTooltips As System.Windows.Forms.ToolTip
    Friend WithEvents lvwPlugins As System.Windows.Forms.ListView
    Friend WithEvents caption As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlContent As System.Windows.Forms.Panel
    Friend WithEvents pnlPlugins As System.Windows.Forms.Panel
    Friend WithEvents lblPluginInfo As System.Windows.Forms.Label
    Friend WithEvents pnlBackground As System.Windows.Forms.Panel
    Friend WithEvents stbStatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents sbpSync As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpOnDock As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpNextSync As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpMessage As System.Windows.Forms.StatusBarPanel
    Friend WithEvents ctxNotify As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuNotifyOpen As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNotifySyncAll As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNotifyEjectLine As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNotifyAbout As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNotifyPref As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNotifyEject As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNotifyEjectExit As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNotifyExit As System.Windows.Forms.MenuItem
    Friend WithEvents timSchedule As System.Windows.Forms.Timer
    Friend WithEvents notifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents tmrReselect As System.Windows.Forms.Timer
    Friend WithEvents sbpRegion As System.Windows.Forms.StatusBarPanel
    Friend WithEvents tstMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsliPod As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tcbiPod As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tbtAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtRemove As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtPreference As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtSettings As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtSyncPlugin As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtSyncAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtEject As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbtCustom1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnsMain As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectPluginsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SyncPluginToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SyncAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemovePluginDataFromIPodToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RemoveAllDataFromIPodToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CheckForIPodsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EjectIPodToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PluginSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreferencesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BuyRegisterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SupportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PriteVelSoftwareTechSupportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MakeCopyOfIPodiPhoneDatabaseToSendToSupportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lnkDescription As System.Windows.Forms.LinkLabel
    Friend WithEvents OpenDirectoryContainingFilesToEmailToSupportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
