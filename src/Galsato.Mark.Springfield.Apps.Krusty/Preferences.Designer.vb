<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Preferences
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Preferences))
        Me.tabPref = New System.Windows.Forms.TabControl
        Me.tpgDisplay = New System.Windows.Forms.TabPage
        Me.chkShowSuperRecoveryPlaylistInfo = New System.Windows.Forms.CheckBox
        Me.chkDisplayiTunesSyncWarning = New System.Windows.Forms.CheckBox
        Me.cboRegion = New System.Windows.Forms.ComboBox
        Me.lblRegion = New System.Windows.Forms.Label
        Me.chkShowPreview = New System.Windows.Forms.CheckBox
        Me.chkDisplaySystemTrayMessage = New System.Windows.Forms.CheckBox
        Me.chkDisplayiPodNotFoundMessage = New System.Windows.Forms.CheckBox
        Me.chkPluginDesc = New System.Windows.Forms.CheckBox
        Me.chkMinimizeOnLaunch = New System.Windows.Forms.CheckBox
        Me.tpgSchedule = New System.Windows.Forms.TabPage
        Me.grpScheduled = New System.Windows.Forms.GroupBox
        Me.chkEjectSat = New System.Windows.Forms.CheckBox
        Me.chkEjectFri = New System.Windows.Forms.CheckBox
        Me.chkEjectThu = New System.Windows.Forms.CheckBox
        Me.chkEjectWed = New System.Windows.Forms.CheckBox
        Me.chkEjectTue = New System.Windows.Forms.CheckBox
        Me.chkEjectMon = New System.Windows.Forms.CheckBox
        Me.chkEjectSun = New System.Windows.Forms.CheckBox
        Me.dtpSat = New System.Windows.Forms.DateTimePicker
        Me.dtpFri = New System.Windows.Forms.DateTimePicker
        Me.dtpThu = New System.Windows.Forms.DateTimePicker
        Me.dtpWed = New System.Windows.Forms.DateTimePicker
        Me.dtpTue = New System.Windows.Forms.DateTimePicker
        Me.dtpMon = New System.Windows.Forms.DateTimePicker
        Me.dtpSun = New System.Windows.Forms.DateTimePicker
        Me.chkSyncSat = New System.Windows.Forms.CheckBox
        Me.chkSyncFri = New System.Windows.Forms.CheckBox
        Me.chkSyncThu = New System.Windows.Forms.CheckBox
        Me.chkSyncWed = New System.Windows.Forms.CheckBox
        Me.chkSyncTue = New System.Windows.Forms.CheckBox
        Me.chkSyncMon = New System.Windows.Forms.CheckBox
        Me.chkSyncSun = New System.Windows.Forms.CheckBox
        Me.label12 = New System.Windows.Forms.Label
        Me.grpDock = New System.Windows.Forms.GroupBox
        Me.chkSyncOnDock = New System.Windows.Forms.CheckBox
        Me.tpgOutlook = New System.Windows.Forms.TabPage
        Me.grpClickYes = New System.Windows.Forms.GroupBox
        Me.lnkExpressClickYesWebsite = New System.Windows.Forms.LinkLabel
        Me.btnBrowseClickYes = New System.Windows.Forms.Button
        Me.txtExpressClickYesLocation = New System.Windows.Forms.TextBox
        Me.chkUseExpressClickYes = New System.Windows.Forms.CheckBox
        Me.chkLaunchExpressClickYes = New System.Windows.Forms.CheckBox
        Me.label14 = New System.Windows.Forms.Label
        Me.label16 = New System.Windows.Forms.Label
        Me.chkDeactivateExpressClickYes = New System.Windows.Forms.CheckBox
        Me.chkCloseExpressClickYes = New System.Windows.Forms.CheckBox
        Me.grpOLProfiles = New System.Windows.Forms.GroupBox
        Me.cboOutlookProfile = New System.Windows.Forms.ComboBox
        Me.radProfileUse = New System.Windows.Forms.RadioButton
        Me.radProfilePrompt = New System.Windows.Forms.RadioButton
        Me.label15 = New System.Windows.Forms.Label
        Me.tpgSyncAll = New System.Windows.Forms.TabPage
        Me.lvwSyncAll = New System.Windows.Forms.ListView
        Me.colSync = New System.Windows.Forms.ColumnHeader
        Me.imlPlugins = New System.Windows.Forms.ImageList(Me.components)
        Me.Label5 = New System.Windows.Forms.Label
        Me.tpgDataLocation = New System.Windows.Forms.TabPage
        Me.Label8 = New System.Windows.Forms.Label
        Me.radNotesContacts = New System.Windows.Forms.RadioButton
        Me.Label7 = New System.Windows.Forms.Label
        Me.radNotesNotes = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.tpgNotesFolder = New System.Windows.Forms.TabPage
        Me.chkIncludeAppFolder = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblIncludeAppNameCheckedExample = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.tpgProxy = New System.Windows.Forms.TabPage
        Me.grpProxy = New System.Windows.Forms.GroupBox
        Me.txtAddress = New System.Windows.Forms.TextBox
        Me.txtPort = New System.Windows.Forms.TextBox
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.label1 = New System.Windows.Forms.Label
        Me.label2 = New System.Windows.Forms.Label
        Me.label3 = New System.Windows.Forms.Label
        Me.label4 = New System.Windows.Forms.Label
        Me.chkProxy = New System.Windows.Forms.CheckBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.dlgBrowse = New System.Windows.Forms.OpenFileDialog
        Me.tipPref = New System.Windows.Forms.ToolTip(Me.components)
        Me.tabPref.SuspendLayout()
        Me.tpgDisplay.SuspendLayout()
        Me.tpgSchedule.SuspendLayout()
        Me.grpScheduled.SuspendLayout()
        Me.grpDock.SuspendLayout()
        Me.tpgOutlook.SuspendLayout()
        Me.grpClickYes.SuspendLayout()
        Me.grpOLProfiles.SuspendLayout()
        Me.tpgSyncAll.SuspendLayout()
        Me.tpgDataLocation.SuspendLayout()
        Me.tpgNotesFolder.SuspendLayout()
        Me.tpgProxy.SuspendLayout()
        Me.grpProxy.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabPref
        '
        resources.ApplyResources(Me.tabPref, "tabPref")
        Me.tabPref.Controls.Add(Me.tpgDisplay)
        Me.tabPref.Controls.Add(Me.tpgSchedule)
        Me.tabPref.Controls.Add(Me.tpgOutlook)
        Me.tabPref.Controls.Add(Me.tpgSyncAll)
        Me.tabPref.Controls.Add(Me.tpgDataLocation)
        Me.tabPref.Controls.Add(Me.tpgNotesFolder)
        Me.tabPref.Controls.Add(Me.tpgProxy)
        Me.tabPref.Name = "tabPref"
        Me.tabPref.SelectedIndex = 0
        '
        'tpgDisplay
        '
        Me.tpgDisplay.BackColor = System.Drawing.SystemColors.Window
        Me.tpgDisplay.Controls.Add(Me.chkShowSuperRecoveryPlaylistInfo)
        Me.tpgDisplay.Controls.Add(Me.chkDisplayiTunesSyncWarning)
        Me.tpgDisplay.Controls.Add(Me.cboRegion)
        Me.tpgDisplay.Controls.Add(Me.lblRegion)
        Me.tpgDisplay.Controls.Add(Me.chkShowPreview)
        Me.tpgDisplay.Controls.Add(Me.chkDisplaySystemTrayMessage)
        Me.tpgDisplay.Controls.Add(Me.chkDisplayiPodNotFoundMessage)
        Me.tpgDisplay.Controls.Add(Me.chkPluginDesc)
        Me.tpgDisplay.Controls.Add(Me.chkMinimizeOnLaunch)
        resources.ApplyResources(Me.tpgDisplay, "tpgDisplay")
        Me.tpgDisplay.Name = "tpgDisplay"
        '
        'chkShowSuperRecoveryPlaylistInfo
        '
        resources.ApplyResources(Me.chkShowSuperRecoveryPlaylistInfo, "chkShowSuperRecoveryPlaylistInfo")
        Me.chkShowSuperRecoveryPlaylistInfo.Name = "chkShowSuperRecoveryPlaylistInfo"
        Me.tipPref.SetToolTip(Me.chkShowSuperRecoveryPlaylistInfo, resources.GetString("chkShowSuperRecoveryPlaylistInfo.ToolTip"))
        '
        'chkDisplayiTunesSyncWarning
        '
        resources.ApplyResources(Me.chkDisplayiTunesSyncWarning, "chkDisplayiTunesSyncWarning")
        Me.chkDisplayiTunesSyncWarning.Name = "chkDisplayiTunesSyncWarning"
        Me.tipPref.SetToolTip(Me.chkDisplayiTunesSyncWarning, resources.GetString("chkDisplayiTunesSyncWarning.ToolTip"))
        '
        'cboRegion
        '
        Me.cboRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboRegion, "cboRegion")
        Me.cboRegion.Name = "cboRegion"
        '
        'lblRegion
        '
        resources.ApplyResources(Me.lblRegion, "lblRegion")
        Me.lblRegion.Name = "lblRegion"
        '
        'chkShowPreview
        '
        resources.ApplyResources(Me.chkShowPreview, "chkShowPreview")
        Me.chkShowPreview.Name = "chkShowPreview"
        Me.tipPref.SetToolTip(Me.chkShowPreview, resources.GetString("chkShowPreview.ToolTip"))
        '
        'chkDisplaySystemTrayMessage
        '
        resources.ApplyResources(Me.chkDisplaySystemTrayMessage, "chkDisplaySystemTrayMessage")
        Me.chkDisplaySystemTrayMessage.Name = "chkDisplaySystemTrayMessage"
        Me.tipPref.SetToolTip(Me.chkDisplaySystemTrayMessage, resources.GetString("chkDisplaySystemTrayMessage.ToolTip"))
        '
        'chkDisplayiPodNotFoundMessage
        '
        resources.ApplyResources(Me.chkDisplayiPodNotFoundMessage, "chkDisplayiPodNotFoundMessage")
        Me.chkDisplayiPodNotFoundMessage.Name = "chkDisplayiPodNotFoundMessage"
        Me.tipPref.SetToolTip(Me.chkDisplayiPodNotFoundMessage, resources.GetString("chkDisplayiPodNotFoundMessage.ToolTip"))
        '
        'chkPluginDesc
        '
        resources.ApplyResources(Me.chkPluginDesc, "chkPluginDesc")
        Me.chkPluginDesc.Name = "chkPluginDesc"
        Me.tipPref.SetToolTip(Me.chkPluginDesc, resources.GetString("chkPluginDesc.ToolTip"))
        '
        'chkMinimizeOnLaunch
        '
        resources.ApplyResources(Me.chkMinimizeOnLaunch, "chkMinimizeOnLaunch")
        Me.chkMinimizeOnLaunch.Name = "chkMinimizeOnLaunch"
        Me.tipPref.SetToolTip(Me.chkMinimizeOnLaunch, resources.GetString("chkMinimizeOnLaunch.ToolTip"))
        '
        'tpgSchedule
        '
        Me.tpgSchedule.BackColor = System.Drawing.SystemColors.Window
        Me.tpgSchedule.Controls.Add(Me.grpScheduled)
        Me.tpgSchedule.Controls.Add(Me.grpDock)
        resources.ApplyResources(Me.tpgSchedule, "tpgSchedule")
        Me.tpgSchedule.Name = "tpgSchedule"
        '
        'grpScheduled
        '
        Me.grpScheduled.Controls.Add(Me.chkEjectSat)
        Me.grpScheduled.Controls.Add(Me.chkEjectFri)
        Me.grpScheduled.Controls.Add(Me.chkEjectThu)
        Me.grpScheduled.Controls.Add(Me.chkEjectWed)
        Me.grpScheduled.Controls.Add(Me.chkEjectTue)
        Me.grpScheduled.Controls.Add(Me.chkEjectMon)
        Me.grpScheduled.Controls.Add(Me.chkEjectSun)
        Me.grpScheduled.Controls.Add(Me.dtpSat)
        Me.grpScheduled.Controls.Add(Me.dtpFri)
        Me.grpScheduled.Controls.Add(Me.dtpThu)
        Me.grpScheduled.Controls.Add(Me.dtpWed)
        Me.grpScheduled.Controls.Add(Me.dtpTue)
        Me.grpScheduled.Controls.Add(Me.dtpMon)
        Me.grpScheduled.Controls.Add(Me.dtpSun)
        Me.grpScheduled.Controls.Add(Me.chkSyncSat)
        Me.grpScheduled.Controls.Add(Me.chkSyncFri)
        Me.grpScheduled.Controls.Add(Me.chkSyncThu)
        Me.grpScheduled.Controls.Add(Me.chkSyncWed)
        Me.grpScheduled.Controls.Add(Me.chkSyncTue)
        Me.grpScheduled.Controls.Add(Me.chkSyncMon)
        Me.grpScheduled.Controls.Add(Me.chkSyncSun)
        Me.grpScheduled.Controls.Add(Me.label12)
        Me.grpScheduled.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grpScheduled, "grpScheduled")
        Me.grpScheduled.Name = "grpScheduled"
        Me.grpScheduled.TabStop = False
        '
        'chkEjectSat
        '
        resources.ApplyResources(Me.chkEjectSat, "chkEjectSat")
        Me.chkEjectSat.Name = "chkEjectSat"
        '
        'chkEjectFri
        '
        resources.ApplyResources(Me.chkEjectFri, "chkEjectFri")
        Me.chkEjectFri.Name = "chkEjectFri"
        '
        'chkEjectThu
        '
        resources.ApplyResources(Me.chkEjectThu, "chkEjectThu")
        Me.chkEjectThu.Name = "chkEjectThu"
        '
        'chkEjectWed
        '
        resources.ApplyResources(Me.chkEjectWed, "chkEjectWed")
        Me.chkEjectWed.Name = "chkEjectWed"
        '
        'chkEjectTue
        '
        resources.ApplyResources(Me.chkEjectTue, "chkEjectTue")
        Me.chkEjectTue.Name = "chkEjectTue"
        '
        'chkEjectMon
        '
        resources.ApplyResources(Me.chkEjectMon, "chkEjectMon")
        Me.chkEjectMon.Name = "chkEjectMon"
        '
        'chkEjectSun
        '
        resources.ApplyResources(Me.chkEjectSun, "chkEjectSun")
        Me.chkEjectSun.Name = "chkEjectSun"
        '
        'dtpSat
        '
        resources.ApplyResources(Me.dtpSat, "dtpSat")
        Me.dtpSat.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSat.Name = "dtpSat"
        Me.dtpSat.ShowUpDown = True
        '
        'dtpFri
        '
        resources.ApplyResources(Me.dtpFri, "dtpFri")
        Me.dtpFri.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFri.Name = "dtpFri"
        Me.dtpFri.ShowUpDown = True
        '
        'dtpThu
        '
        resources.ApplyResources(Me.dtpThu, "dtpThu")
        Me.dtpThu.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpThu.Name = "dtpThu"
        Me.dtpThu.ShowUpDown = True
        '
        'dtpWed
        '
        resources.ApplyResources(Me.dtpWed, "dtpWed")
        Me.dtpWed.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpWed.Name = "dtpWed"
        Me.dtpWed.ShowUpDown = True
        '
        'dtpTue
        '
        resources.ApplyResources(Me.dtpTue, "dtpTue")
        Me.dtpTue.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTue.Name = "dtpTue"
        Me.dtpTue.ShowUpDown = True
        '
        'dtpMon
        '
        resources.ApplyResources(Me.dtpMon, "dtpMon")
        Me.dtpMon.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpMon.Name = "dtpMon"
        Me.dtpMon.ShowUpDown = True
        '
        'dtpSun
        '
        resources.ApplyResources(Me.dtpSun, "dtpSun")
        Me.dtpSun.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSun.Name = "dtpSun"
        Me.dtpSun.ShowUpDown = True
        '
        'chkSyncSat
        '
        Me.chkSyncSat.Checked = True
        Me.chkSyncSat.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkSyncSat, "chkSyncSat")
        Me.chkSyncSat.Name = "chkSyncSat"
        '
        'chkSyncFri
        '
        Me.chkSyncFri.Checked = True
        Me.chkSyncFri.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkSyncFri, "chkSyncFri")
        Me.chkSyncFri.Name = "chkSyncFri"
        '
        'chkSyncThu
        '
        Me.chkSyncThu.Checked = True
        Me.chkSyncThu.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkSyncThu, "chkSyncThu")
        Me.chkSyncThu.Name = "chkSyncThu"
        '
        'chkSyncWed
        '
        Me.chkSyncWed.Checked = True
        Me.chkSyncWed.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkSyncWed, "chkSyncWed")
        Me.chkSyncWed.Name = "chkSyncWed"
        '
        'chkSyncTue
        '
        Me.chkSyncTue.Checked = True
        Me.chkSyncTue.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkSyncTue, "chkSyncTue")
        Me.chkSyncTue.Name = "chkSyncTue"
        '
        'chkSyncMon
        '
        Me.chkSyncMon.Checked = True
        Me.chkSyncMon.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkSyncMon, "chkSyncMon")
        Me.chkSyncMon.Name = "chkSyncMon"
        '
        'chkSyncSun
        '
        Me.chkSyncSun.Checked = True
        Me.chkSyncSun.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkSyncSun, "chkSyncSun")
        Me.chkSyncSun.Name = "chkSyncSun"
        '
        'label12
        '
        Me.label12.BackColor = System.Drawing.Color.Transparent
        Me.label12.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.label12, "label12")
        Me.label12.Name = "label12"
        '
        'grpDock
        '
        Me.grpDock.Controls.Add(Me.chkSyncOnDock)
        Me.grpDock.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grpDock, "grpDock")
        Me.grpDock.Name = "grpDock"
        Me.grpDock.TabStop = False
        '
        'chkSyncOnDock
        '
        resources.ApplyResources(Me.chkSyncOnDock, "chkSyncOnDock")
        Me.chkSyncOnDock.Name = "chkSyncOnDock"
        '
        'tpgOutlook
        '
        Me.tpgOutlook.BackColor = System.Drawing.SystemColors.Window
        Me.tpgOutlook.Controls.Add(Me.grpClickYes)
        Me.tpgOutlook.Controls.Add(Me.grpOLProfiles)
        resources.ApplyResources(Me.tpgOutlook, "tpgOutlook")
        Me.tpgOutlook.Name = "tpgOutlook"
        '
        'grpClickYes
        '
        Me.grpClickYes.Controls.Add(Me.lnkExpressClickYesWebsite)
        Me.grpClickYes.Controls.Add(Me.btnBrowseClickYes)
        Me.grpClickYes.Controls.Add(Me.txtExpressClickYesLocation)
        Me.grpClickYes.Controls.Add(Me.chkUseExpressClickYes)
        Me.grpClickYes.Controls.Add(Me.chkLaunchExpressClickYes)
        Me.grpClickYes.Controls.Add(Me.label14)
        Me.grpClickYes.Controls.Add(Me.label16)
        Me.grpClickYes.Controls.Add(Me.chkDeactivateExpressClickYes)
        Me.grpClickYes.Controls.Add(Me.chkCloseExpressClickYes)
        Me.grpClickYes.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grpClickYes, "grpClickYes")
        Me.grpClickYes.Name = "grpClickYes"
        Me.grpClickYes.TabStop = False
        '
        'lnkExpressClickYesWebsite
        '
        Me.lnkExpressClickYesWebsite.BackColor = System.Drawing.Color.Transparent
        Me.lnkExpressClickYesWebsite.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.lnkExpressClickYesWebsite, "lnkExpressClickYesWebsite")
        Me.lnkExpressClickYesWebsite.Name = "lnkExpressClickYesWebsite"
        Me.lnkExpressClickYesWebsite.TabStop = True
        '
        'btnBrowseClickYes
        '
        resources.ApplyResources(Me.btnBrowseClickYes, "btnBrowseClickYes")
        Me.btnBrowseClickYes.Name = "btnBrowseClickYes"
        '
        'txtExpressClickYesLocation
        '
        resources.ApplyResources(Me.txtExpressClickYesLocation, "txtExpressClickYesLocation")
        Me.txtExpressClickYesLocation.Name = "txtExpressClickYesLocation"
        '
        'chkUseExpressClickYes
        '
        resources.ApplyResources(Me.chkUseExpressClickYes, "chkUseExpressClickYes")
        Me.chkUseExpressClickYes.Name = "chkUseExpressClickYes"
        '
        'chkLaunchExpressClickYes
        '
        resources.ApplyResources(Me.chkLaunchExpressClickYes, "chkLaunchExpressClickYes")
        Me.chkLaunchExpressClickYes.Name = "chkLaunchExpressClickYes"
        '
        'label14
        '
        Me.label14.BackColor = System.Drawing.Color.Transparent
        Me.label14.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.label14, "label14")
        Me.label14.Name = "label14"
        '
        'label16
        '
        Me.label16.BackColor = System.Drawing.Color.Transparent
        Me.label16.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.label16, "label16")
        Me.label16.Name = "label16"
        '
        'chkDeactivateExpressClickYes
        '
        resources.ApplyResources(Me.chkDeactivateExpressClickYes, "chkDeactivateExpressClickYes")
        Me.chkDeactivateExpressClickYes.Name = "chkDeactivateExpressClickYes"
        '
        'chkCloseExpressClickYes
        '
        resources.ApplyResources(Me.chkCloseExpressClickYes, "chkCloseExpressClickYes")
        Me.chkCloseExpressClickYes.Name = "chkCloseExpressClickYes"
        '
        'grpOLProfiles
        '
        Me.grpOLProfiles.Controls.Add(Me.cboOutlookProfile)
        Me.grpOLProfiles.Controls.Add(Me.radProfileUse)
        Me.grpOLProfiles.Controls.Add(Me.radProfilePrompt)
        Me.grpOLProfiles.Controls.Add(Me.label15)
        resources.ApplyResources(Me.grpOLProfiles, "grpOLProfiles")
        Me.grpOLProfiles.Name = "grpOLProfiles"
        Me.grpOLProfiles.TabStop = False
        '
        'cboOutlookProfile
        '
        Me.cboOutlookProfile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboOutlookProfile, "cboOutlookProfile")
        Me.cboOutlookProfile.Name = "cboOutlookProfile"
        '
        'radProfileUse
        '
        resources.ApplyResources(Me.radProfileUse, "radProfileUse")
        Me.radProfileUse.Name = "radProfileUse"
        '
        'radProfilePrompt
        '
        resources.ApplyResources(Me.radProfilePrompt, "radProfilePrompt")
        Me.radProfilePrompt.Name = "radProfilePrompt"
        '
        'label15
        '
        resources.ApplyResources(Me.label15, "label15")
        Me.label15.Name = "label15"
        '
        'tpgSyncAll
        '
        Me.tpgSyncAll.BackColor = System.Drawing.SystemColors.Window
        Me.tpgSyncAll.Controls.Add(Me.lvwSyncAll)
        Me.tpgSyncAll.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.tpgSyncAll, "tpgSyncAll")
        Me.tpgSyncAll.Name = "tpgSyncAll"
        '
        'lvwSyncAll
        '
        Me.lvwSyncAll.CheckBoxes = True
        Me.lvwSyncAll.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colSync})
        Me.lvwSyncAll.FullRowSelect = True
        Me.lvwSyncAll.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        resources.ApplyResources(Me.lvwSyncAll, "lvwSyncAll")
        Me.lvwSyncAll.MultiSelect = False
        Me.lvwSyncAll.Name = "lvwSyncAll"
        Me.lvwSyncAll.SmallImageList = Me.imlPlugins
        Me.lvwSyncAll.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwSyncAll.UseCompatibleStateImageBehavior = False
        Me.lvwSyncAll.View = System.Windows.Forms.View.Details
        '
        'colSync
        '
        resources.ApplyResources(Me.colSync, "colSync")
        '
        'imlPlugins
        '
        Me.imlPlugins.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        resources.ApplyResources(Me.imlPlugins, "imlPlugins")
        Me.imlPlugins.TransparentColor = System.Drawing.Color.Transparent
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'tpgDataLocation
        '
        Me.tpgDataLocation.BackColor = System.Drawing.SystemColors.Window
        Me.tpgDataLocation.Controls.Add(Me.Label8)
        Me.tpgDataLocation.Controls.Add(Me.radNotesContacts)
        Me.tpgDataLocation.Controls.Add(Me.Label7)
        Me.tpgDataLocation.Controls.Add(Me.radNotesNotes)
        Me.tpgDataLocation.Controls.Add(Me.Label6)
        resources.ApplyResources(Me.tpgDataLocation, "tpgDataLocation")
        Me.tpgDataLocation.Name = "tpgDataLocation"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'radNotesContacts
        '
        resources.ApplyResources(Me.radNotesContacts, "radNotesContacts")
        Me.radNotesContacts.Name = "radNotesContacts"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'radNotesNotes
        '
        resources.ApplyResources(Me.radNotesNotes, "radNotesNotes")
        Me.radNotesNotes.Name = "radNotesNotes"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'tpgNotesFolder
        '
        Me.tpgNotesFolder.BackColor = System.Drawing.SystemColors.Window
        Me.tpgNotesFolder.Controls.Add(Me.chkIncludeAppFolder)
        Me.tpgNotesFolder.Controls.Add(Me.Label9)
        Me.tpgNotesFolder.Controls.Add(Me.Label11)
        Me.tpgNotesFolder.Controls.Add(Me.lblIncludeAppNameCheckedExample)
        Me.tpgNotesFolder.Controls.Add(Me.Label18)
        Me.tpgNotesFolder.Controls.Add(Me.Label19)
        Me.tpgNotesFolder.Controls.Add(Me.Label20)
        resources.ApplyResources(Me.tpgNotesFolder, "tpgNotesFolder")
        Me.tpgNotesFolder.Name = "tpgNotesFolder"
        '
        'chkIncludeAppFolder
        '
        resources.ApplyResources(Me.chkIncludeAppFolder, "chkIncludeAppFolder")
        Me.chkIncludeAppFolder.Name = "chkIncludeAppFolder"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'lblIncludeAppNameCheckedExample
        '
        resources.ApplyResources(Me.lblIncludeAppNameCheckedExample, "lblIncludeAppNameCheckedExample")
        Me.lblIncludeAppNameCheckedExample.Name = "lblIncludeAppNameCheckedExample"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'tpgProxy
        '
        Me.tpgProxy.BackColor = System.Drawing.SystemColors.Window
        Me.tpgProxy.Controls.Add(Me.grpProxy)
        Me.tpgProxy.Controls.Add(Me.chkProxy)
        resources.ApplyResources(Me.tpgProxy, "tpgProxy")
        Me.tpgProxy.Name = "tpgProxy"
        '
        'grpProxy
        '
        Me.grpProxy.Controls.Add(Me.txtAddress)
        Me.grpProxy.Controls.Add(Me.txtPort)
        Me.grpProxy.Controls.Add(Me.txtUserName)
        Me.grpProxy.Controls.Add(Me.txtPassword)
        Me.grpProxy.Controls.Add(Me.label1)
        Me.grpProxy.Controls.Add(Me.label2)
        Me.grpProxy.Controls.Add(Me.label3)
        Me.grpProxy.Controls.Add(Me.label4)
        Me.grpProxy.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grpProxy, "grpProxy")
        Me.grpProxy.Name = "grpProxy"
        Me.grpProxy.TabStop = False
        '
        'txtAddress
        '
        resources.ApplyResources(Me.txtAddress, "txtAddress")
        Me.txtAddress.Name = "txtAddress"
        '
        'txtPort
        '
        resources.ApplyResources(Me.txtPort, "txtPort")
        Me.txtPort.Name = "txtPort"
        '
        'txtUserName
        '
        resources.ApplyResources(Me.txtUserName, "txtUserName")
        Me.txtUserName.Name = "txtUserName"
        '
        'txtPassword
        '
        resources.ApplyResources(Me.txtPassword, "txtPassword")
        Me.txtPassword.Name = "txtPassword"
        '
        'label1
        '
        Me.label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.label1, "label1")
        Me.label1.Name = "label1"
        '
        'label2
        '
        Me.label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.label2, "label2")
        Me.label2.Name = "label2"
        '
        'label3
        '
        Me.label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.label3, "label3")
        Me.label3.Name = "label3"
        '
        'label4
        '
        Me.label4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.label4, "label4")
        Me.label4.Name = "label4"
        '
        'chkProxy
        '
        Me.chkProxy.Checked = True
        Me.chkProxy.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkProxy, "chkProxy")
        Me.chkProxy.Name = "chkProxy"
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        '
        'dlgBrowse
        '
        Me.dlgBrowse.AddExtension = False
        Me.dlgBrowse.DefaultExt = "exe"
        resources.ApplyResources(Me.dlgBrowse, "dlgBrowse")
        Me.dlgBrowse.RestoreDirectory = True
        '
        'Preferences
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.tabPref)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Preferences"
        Me.ShowInTaskbar = False
        Me.tabPref.ResumeLayout(False)
        Me.tpgDisplay.ResumeLayout(False)
        Me.tpgSchedule.ResumeLayout(False)
        Me.grpScheduled.ResumeLayout(False)
        Me.grpDock.ResumeLayout(False)
        Me.tpgOutlook.ResumeLayout(False)
        Me.grpClickYes.ResumeLayout(False)
        Me.grpClickYes.PerformLayout()
        Me.grpOLProfiles.ResumeLayout(False)
        Me.tpgSyncAll.ResumeLayout(False)
        Me.tpgDataLocation.ResumeLayout(False)
        Me.tpgNotesFolder.ResumeLayout(False)
        Me.tpgProxy.ResumeLayout(False)
        Me.grpProxy.ResumeLayout(False)
        Me.grpProxy.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents tabPref As System.Windows.Forms.TabControl
    Friend WithEvents tpgProxy As System.Windows.Forms.TabPage
    Friend WithEvents grpProxy As System.Windows.Forms.GroupBox
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents chkProxy As System.Windows.Forms.CheckBox
    Friend WithEvents tpgSyncAll As System.Windows.Forms.TabPage
    Friend WithEvents lvwSyncAll As System.Windows.Forms.ListView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents colSync As System.Windows.Forms.ColumnHeader
    Friend WithEvents imlPlugins As System.Windows.Forms.ImageList
    Friend WithEvents tpgDisplay As System.Windows.Forms.TabPage
    Friend WithEvents tpgSchedule As System.Windows.Forms.TabPage
    Friend WithEvents tpgOutlook As System.Windows.Forms.TabPage
    Friend WithEvents tpgDataLocation As System.Windows.Forms.TabPage
    Friend WithEvents tpgNotesFolder As System.Windows.Forms.TabPage
    Friend WithEvents chkPluginDesc As System.Windows.Forms.CheckBox
    Friend WithEvents chkMinimizeOnLaunch As System.Windows.Forms.CheckBox
    Friend WithEvents grpScheduled As System.Windows.Forms.GroupBox
    Friend WithEvents chkEjectSat As System.Windows.Forms.CheckBox
    Friend WithEvents chkEjectFri As System.Windows.Forms.CheckBox
    Friend WithEvents chkEjectThu As System.Windows.Forms.CheckBox
    Friend WithEvents chkEjectWed As System.Windows.Forms.CheckBox
    Friend WithEvents chkEjectTue As System.Windows.Forms.CheckBox
    Friend WithEvents chkEjectMon As System.Windows.Forms.CheckBox
    Friend WithEvents chkEjectSun As System.Windows.Forms.CheckBox
    Friend WithEvents dtpSat As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFri As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpThu As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpWed As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTue As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpMon As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpSun As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkSyncSat As System.Windows.Forms.CheckBox
    Friend WithEvents chkSyncFri As System.Windows.Forms.CheckBox
    Friend WithEvents chkSyncThu As System.Windows.Forms.CheckBox
    Friend WithEvents chkSyncWed As System.Windows.Forms.CheckBox
    Friend WithEvents chkSyncTue As System.Windows.Forms.CheckBox
    Friend WithEvents chkSyncMon As System.Windows.Forms.CheckBox
    Friend WithEvents chkSyncSun As System.Windows.Forms.CheckBox
    Friend WithEvents label12 As System.Windows.Forms.Label
    Friend WithEvents grpDock As System.Windows.Forms.GroupBox
    Friend WithEvents chkSyncOnDock As System.Windows.Forms.CheckBox
    Friend WithEvents grpOLProfiles As System.Windows.Forms.GroupBox
    Friend WithEvents radProfileUse As System.Windows.Forms.RadioButton
    Friend WithEvents radProfilePrompt As System.Windows.Forms.RadioButton
    Friend WithEvents label15 As System.Windows.Forms.Label
    Friend WithEvents cboOutlookProfile As System.Windows.Forms.ComboBox
    Friend WithEvents grpClickYes As System.Windows.Forms.GroupBox
    Friend WithEvents lnkExpressClickYesWebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents btnBrowseClickYes As System.Windows.Forms.Button
    Friend WithEvents txtExpressClickYesLocation As System.Windows.Forms.TextBox
    Friend WithEvents chkUseExpressClickYes As System.Windows.Forms.CheckBox
    Friend WithEvents chkLaunchExpressClickYes As System.Windows.Forms.CheckBox
    Friend WithEvents label14 As System.Windows.Forms.Label
    Friend WithEvents label16 As System.Windows.Forms.Label
    Friend WithEvents chkDeactivateExpressClickYes As System.Windows.Forms.CheckBox
    Friend WithEvents chkCloseExpressClickYes As System.Windows.Forms.CheckBox
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents radNotesNotes As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents radNotesContacts As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkIncludeAppFolder As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblIncludeAppNameCheckedExample As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents chkDisplayiPodNotFoundMessage As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplaySystemTrayMessage As System.Windows.Forms.CheckBox
    Friend WithEvents dlgBrowse As System.Windows.Forms.OpenFileDialog
    Friend WithEvents chkShowPreview As System.Windows.Forms.CheckBox
    Friend WithEvents cboRegion As System.Windows.Forms.ComboBox
    Friend WithEvents tipPref As System.Windows.Forms.ToolTip
    Friend WithEvents chkDisplayiTunesSyncWarning As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowSuperRecoveryPlaylistInfo As System.Windows.Forms.CheckBox
    Friend WithEvents lblRegion As System.Windows.Forms.Label
End Class
