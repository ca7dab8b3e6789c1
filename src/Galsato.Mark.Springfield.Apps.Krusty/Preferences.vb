' Shows the application's preferences dialog and saves what the user sets in it. Preferences_Load
' reads values through SettingsDB into the controls, and btnOK_Click writes the controls back
' under the same section and key names, so the two must be changed together when a setting is
' added or renamed. The caller must call AddPlugin for each plugin before the form is shown,
' because the sync-all list is filled only there and OK saves one flag for each listed item.
' Profile names come from the current user's registry, opened one level at a time through
' OpenChildKey. The CheckedChanged handlers enable dependent controls or keep paired options from
' both being checked.
Option Explicit On
Option Strict On

Imports Galsato.Mark.Springfield.Libraries.PluginLibrary
Imports System.IO
Imports Microsoft.Win32
Imports System.Threading
Imports System.Globalization
Imports System.Resources

Public Class Preferences
    Inherits System.Windows.Forms.Form

#Region "Declarations"

    ''' <summary>
    ''' Looks up localized strings in the AppText resources of the running assembly. It is used for
    ''' the proxy restart message in btnOK_Click and the browse dialog title in
    ''' btnBrowseClickYes_Click.
    ''' </summary>
    Private textRes As New ResourceManager("Galsato.Mark.Springfield.Apps.Krusty.AppText", _
            System.Reflection.Assembly.GetExecutingAssembly)

#End Region 'Declarations

#Region "Windows Form Designer generated code"

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

#End Region 'Windows Form Designer generated code

#Region "Event Handlers"

    ''' <summary>
    ''' The four proxy fields can be edited only while the proxy box is checked. Their text is still
    ''' saved by btnOK_Click when they are disabled.
    ''' </summary>
    Private Sub chkProxy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles chkProxy.CheckedChanged

        txtAddress.Enabled = chkProxy.Checked
        txtPort.Enabled = chkProxy.Checked
        txtUserName.Enabled = chkProxy.Checked
        txtPassword.Enabled = chkProxy.Checked

    End Sub

    Private Sub Preferences_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles MyBase.Load

        ' A setting that fails to parse, such as a stored "yes" given to Boolean.Parse, jumps to
        ' the outer Catch. Every control after that point keeps its designer value.
        Try

            grpClickYes.Visible = True
            Dim Settings As New SettingsDB()

            ' Set the proxy info
            Dim bolProxyUsed As Boolean = Boolean.Parse(Settings.GetSetting("Proxy", "ProxyUsed", "false"))
            ' Assigning Checked raises chkProxy_CheckedChanged when the value differs, which sets
            ' whether the proxy text boxes are enabled.
            chkProxy.Checked = bolProxyUsed
            txtAddress.Text = Settings.GetSetting("Proxy", "ProxyAddress", "")
            txtPort.Text = Settings.GetSetting("Proxy", "ProxyPort", "")
            txtUserName.Text = Settings.GetSetting("Proxy", "ProxyUserName", "")
            txtPassword.Text = Settings.GetSetting("Proxy", "ProxyPassword", "")

            ' Set the appropriate profile information
            'We need to obtain the following bits of information:
            '1) Name of the Default Profile
            '2) The Profile Names
            '3) Profile Information Radio buttons

            Dim strProfileKey As String = ""
            ' Starts as one empty name, so the profile combo gets a single blank entry when the
            ' registry key below is missing.
            Dim strProfiles() As String = New String() {""}

            Try
                Dim objKey As Microsoft.Win32.RegistryKey

                ' Each OpenChildKey call closes the key it was given, except the HKEY_CURRENT_USER
                ' root, and returns Nothing when the child is absent. Once any level is missing,
                ' the If guards skip the rest of the walk.
                objKey = Registry.CurrentUser
                If objKey IsNot Nothing Then
                    objKey = OpenChildKey(objKey, "Software")
                End If
                If objKey IsNot Nothing Then
                    objKey = OpenChildKey(objKey, "Microsoft")
                End If
                If objKey IsNot Nothing Then
                    objKey = OpenChildKey(objKey, "Windows NT")
                End If
                If objKey IsNot Nothing Then
                    objKey = OpenChildKey(objKey, "CurrentVersion")
                End If
                If objKey IsNot Nothing Then
                    objKey = OpenChildKey(objKey, "Windows Messaging Subsystem")
                End If
                If objKey IsNot Nothing Then
                    objKey = OpenChildKey(objKey, "Profiles")
                End If

                ' Only the final Profiles key is still open here. It is closed after its default
                ' profile value and subkey names have been read. Any registry exception is
                ' swallowed, so the dialog still opens with the empty defaults.
                If objKey Is Nothing = False Then

                    strProfileKey = objKey.GetValue("DefaultProfile", "").ToString
                    strProfiles = objKey.GetSubKeyNames
                    objKey.Close()
                End If

            Catch exc As Exception

            End Try

            Dim strProfile As String
            ' Each subkey name under Profiles becomes one combo entry.
            For Each strProfile In strProfiles

                cboOutlookProfile.Items.Add(strProfile)
            Next
            ' Only "N" selects the notes option. Any other stored value, including "C" as written
            ' by btnOK_Click, selects contacts.
            Dim strLocation As String = Settings.GetSetting("Notes Library", "NoteLocation", "N")
            If strLocation = "N" Then
                radNotesNotes.Checked = True
            Else
                radNotesContacts.Checked = True
            End If

            ' Set values for proper display on form
            Me.lblIncludeAppNameCheckedExample.Text = _
                String.Format(Me.lblIncludeAppNameCheckedExample.Text, Application.ProductName)

            ' Set option to include app name folder in output folder path
            Me.chkIncludeAppFolder.Checked = Convert.ToBoolean(Settings.GetSetting( _
                    "Notes Library", "IncludeAppFolder", "False"))

            ' Set general preferences
            chkMinimizeOnLaunch.Checked = _
                    Convert.ToBoolean(Settings.GetSetting(Application.ProductName, "MinOnLaunch", "False"))
            chkPluginDesc.Checked = _
                    Convert.ToBoolean(Settings.GetSetting(Application.ProductName, "PluginDescriptions", _
                    "True"))
            chkDisplayiPodNotFoundMessage.Checked = _
                    Convert.ToBoolean(Settings.GetSetting(Application.ProductName, "DisplayiPodNotFoundMessage", _
                    "True"))
            chkDisplaySystemTrayMessage.Checked = Convert.ToBoolean(Settings.GetSetting(Application.ProductName, _
                    "DisplayTrayMessage", "True"))
            chkShowPreview.Checked = Convert.ToBoolean(Settings.GetSetting(Application.ProductName, _
                    "ShowPreview", "True"))
            chkDisplayiTunesSyncWarning.Checked = Convert.ToBoolean(Settings.GetSetting(Application.ProductName, _
                    "DisplayiTunesSyncMsg", "True"))
            chkShowSuperRecoveryPlaylistInfo.Checked = Convert.ToBoolean(Settings.GetSetting(Application.ProductName, _
                    "DisplaySuperRecoveryPlaylistMsg", "True"))

            Dim cultureTable As New DataTable
            cultureTable.Columns.Add("Name")
            cultureTable.Columns.Add("Code")
            cultureTable.Rows.Add(New Object() { _
                    "English (Australia)", _
                    "en-AU"})
            cultureTable.Rows.Add(New Object() { _
                    "English (Belize)", _
                    "en-BZ"})
            cultureTable.Rows.Add(New Object() { _
                    "English (Canada)", _
                    "en-CA"})
            cultureTable.Rows.Add(New Object() { _
                    "English (Caribbean)", _
                    "en-CB"})
            cultureTable.Rows.Add(New Object() { _
                    "English (Ireland)", _
                    "en-IE"})
            cultureTable.Rows.Add(New Object() { _
                    "English (Jamaica)", _
                    "en-JM"})
            cultureTable.Rows.Add(New Object() { _
                    "English (New Zealand)", _
                    "en-NZ"})
            cultureTable.Rows.Add(New Object() { _
                    "English (Philippines)", _
                    "en-PH"})
            cultureTable.Rows.Add(New Object() { _
                    "English (South Africa)", _
                    "en-ZA"})
            cultureTable.Rows.Add(New Object() { _
                    "English (Trinidad and Tobago)", _
                    "en-TT"})
            cultureTable.Rows.Add(New Object() { _
                    "English (United Kingdom)", _
                    "en-GB"})
            cultureTable.Rows.Add(New Object() { _
                    "English (United States)", _
                    "en-US"})
            cultureTable.Rows.Add(New Object() { _
                    "English (Zimbabwe)", _
                    "en-ZW"})

            ' The combo shows the Name column and yields the Code column as SelectedValue, which
            ' btnOK_Click turns into a CultureInfo.
            cboRegion.DataSource = cultureTable
            cboRegion.DisplayMember = "Name"
            cboRegion.ValueMember = "Code"

            ' Selection uses the thread's current culture name. For example, "en-GB" selects
            ' English (United Kingdom), while "fr-FR" matches no row, leaves SelectedIndex at -1
            ' and falls back to "en-US".
            Try

                cboRegion.SelectedValue = Thread.CurrentThread.CurrentCulture.Name
                If cboRegion.SelectedIndex = -1 Then
                    cboRegion.SelectedValue = "en-US"
                End If

            Catch ex As Exception

                cboRegion.SelectedValue = "en-US"
            End Try

            ' Set preferences for use of ClickYes functionality
            chkLaunchExpressClickYes.Checked = Boolean.Parse(Settings.GetSetting(Application.ProductName, _
                    "LaunchClickYes", "false"))
            txtExpressClickYesLocation.Text = Settings.GetSetting(Application.ProductName, _
                    "ClickYesLocation", "")
            chkUseExpressClickYes.Checked = Boolean.Parse(Settings.GetSetting(Application.ProductName, _
                    "UseClickYes", "false"))
            chkDeactivateExpressClickYes.Checked = Boolean.Parse(Settings.GetSetting(Application.ProductName, _
                    "DeactivateClickYes", "false"))
            chkCloseExpressClickYes.Checked = Boolean.Parse(Settings.GetSetting(Application.ProductName, _
                    "CloseClickYes", "false"))

            ' Set the appropriate profile information
            Dim strCurrentProfile As String = Settings.GetSetting(Application.ProductName, "OutlookProfile", _
                    strProfileKey)

            ' When no profile has been saved, the default passed above is the registry's
            ' DefaultProfile. On first use the combo therefore shows that name.
            Dim bolProfilePrompt As Boolean = Boolean.Parse(Settings.GetSetting(Application.ProductName, _
                    "OutlookProfilePrompt", "true"))

            ' Setting Text rather than a selected item lets a saved name show even if it is no
            ' longer among the registry entries.
            cboOutlookProfile.Text = strCurrentProfile

            ' Checking either radio button raises its CheckedChanged handler, which runs
            ' SetProfileAccess. The combo is enabled only when the saved choice is to use the
            ' named profile.
            If bolProfilePrompt = True Then

                radProfilePrompt.Checked = True
            Else

                radProfileUse.Checked = True
            End If

            ' Set preferences for automatic syncing
            chkSyncOnDock.Checked = Boolean.Parse(Settings.GetSetting(Application.ProductName, _
                    "SyncOnDock", "false"))

            chkSyncSun.Checked = Boolean.Parse(Settings.GetSetting(Application.ProductName, _
                    "SyncSun", "false"))
            chkSyncMon.Checked = Boolean.Parse(Settings.GetSetting(Application.ProductName, _
                    "SyncMon", "false"))
            chkSyncTue.Checked = Boolean.Parse(Settings.GetSetting(Application.ProductName, _
                    "SyncTue", "false"))
            chkSyncWed.Checked = Boolean.Parse(Settings.GetSetting(Application.ProductName, _
                    "SyncWed", "false"))
            chkSyncThu.Checked = Boolean.Parse(Settings.GetSetting(Application.ProductName, _
                    "SyncThu", "false"))
            chkSyncFri.Checked = Boolean.Parse(Settings.GetSetting(Application.ProductName, _
                    "SyncFri", "false"))
            chkSyncSat.Checked = Boolean.Parse(Settings.GetSetting(Application.ProductName, _
                    "SyncSat", "false"))

            ' Times are parsed with the thread's current culture. The text must match the short
            ' time format that btnOK_Click wrote, and "12:00 AM" is the default when nothing is
            ' stored.
            dtpSun.Value = DateTime.Parse(Settings.GetSetting(Application.ProductName, _
                    "SyncTimeSun", "12:00 AM"))
            dtpMon.Value = DateTime.Parse(Settings.GetSetting(Application.ProductName, _
                    "SyncTimeMon", "12:00 AM"))
            dtpTue.Value = DateTime.Parse(Settings.GetSetting(Application.ProductName, _
                    "SyncTimeTue", "12:00 AM"))
            dtpWed.Value = DateTime.Parse(Settings.GetSetting(Application.ProductName, _
                    "SyncTimeWed", "12:00 AM"))
            dtpThu.Value = DateTime.Parse(Settings.GetSetting(Application.ProductName, _
                    "SyncTimeThu", "12:00 AM"))
            dtpFri.Value = DateTime.Parse(Settings.GetSetting(Application.ProductName, _
                    "SyncTimeFri", "12:00 AM"))
            dtpSat.Value = DateTime.Parse(Settings.GetSetting(Application.ProductName, _
                    "SyncTimeSat", "12:00 AM"))

            chkEjectSun.Checked = Boolean.Parse(Settings.GetSetting(Application.ProductName, _
                    "SyncEjectSun", "false"))
            chkEjectMon.Checked = Boolean.Parse(Settings.GetSetting(Application.ProductName, _
                    "SyncEjectMon", "false"))
            chkEjectTue.Checked = Boolean.Parse(Settings.GetSetting(Application.ProductName, _
                    "SyncEjectTue", "false"))
            chkEjectWed.Checked = Boolean.Parse(Settings.GetSetting(Application.ProductName, _
                    "SyncEjectWed", "false"))
            chkEjectThu.Checked = Boolean.Parse(Settings.GetSetting(Application.ProductName, _
                    "SyncEjectThu", "false"))
            chkEjectFri.Checked = Boolean.Parse(Settings.GetSetting(Application.ProductName, _
                    "SyncEjectFri", "false"))
            chkEjectSat.Checked = Boolean.Parse(Settings.GetSetting(Application.ProductName, _
                    "SyncEjectSat", "false"))

        Catch ex As Exception

            ' One message covers any load failure, and the form stays open with whatever was
            ' filled in so far.
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, _
                    MessageBoxIcon.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Closes without writing anything, so the stored settings stay as Load found them.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub


    ''' <summary>
    ''' Writes each control back through SettingsDB, applies the chosen culture to the current
    ''' thread, and closes with DialogResult.OK. If any step throws, the settings written before it
    ''' stay saved and the form stays open.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles btnOK.Click

        Try

            Cursor.Current = Cursors.WaitCursor
            Dim Settings As New SettingsDB()

            Dim strNoteLocation As String
            Dim strRegion As String

            ' The old proxy flag is read before being overwritten so it can be compared with the
            ' new choice below.
            Dim bolReadProxyUsed As Boolean = Boolean.Parse(Settings.GetSetting("Proxy", "ProxyUsed", "false"))
            Dim bolProxyUsed As Boolean = chkProxy.Checked
            Settings.SetSetting("Proxy", "ProxyUsed", chkProxy.Checked.ToString)

            Settings.SetSetting("Proxy", "ProxyAddress", txtAddress.Text)
            Settings.SetSetting("Proxy", "ProxyPort", txtPort.Text)
            Settings.SetSetting("Proxy", "ProxyUserName", txtUserName.Text)
            Settings.SetSetting("Proxy", "ProxyPassword", txtPassword.Text)
            ' Only turning the proxy from on to off shows the restart notice. Old True with new
            ' False shows it; old False with new True, or no change, does not.
            If bolReadProxyUsed = True And bolProxyUsed = False Then

                MessageBox.Show(String.Format(textRes.GetString("MSG_PROXY_RESTART"), _
                        Application.ProductName), Application.ProductName, MessageBoxButtons.OK, _
                        MessageBoxIcon.Information)
            End If

            ' Each item's Tag must be the BasePlugin that AddPlugin stored, or DirectCast throws.
            ' The flag is saved under that plugin's own Name section.
            For Each item As ListViewItem In lvwSyncAll.Items

                Settings.SetSetting(DirectCast(item.Tag, BasePlugin).Name, "IncludeInSyncAll", _
                        item.Checked.ToString())

            Next

            ' Written as "N" or "C", matching the check in Preferences_Load.
            If radNotesNotes.Checked = True Then

                strNoteLocation = "N"
            Else

                strNoteLocation = "C"
            End If

            Settings.SetSetting("Notes Library", "NoteLocation", strNoteLocation)

            ' Set option to include app name folder in output folder path
            Settings.SetSetting("Notes Library", "IncludeAppFolder", Me.chkIncludeAppFolder.Checked.ToString())

            ' Set preferences for general use of program
            Settings.SetSetting(Application.ProductName, "MinOnLaunch", chkMinimizeOnLaunch.Checked.ToString())
            Settings.SetSetting(Application.ProductName, "PluginDescriptions", chkPluginDesc.Checked.ToString())
            Settings.SetSetting(Application.ProductName, "DisplayiPodNotFoundMessage", _
                    chkDisplayiPodNotFoundMessage.Checked.ToString)
            Settings.SetSetting(Application.ProductName, "DisplayTrayMessage", chkDisplaySystemTrayMessage.Checked.ToString())
            Settings.SetSetting(Application.ProductName, "ShowPreview", chkShowPreview.Checked.ToString())
            Settings.SetSetting(Application.ProductName, "DisplayiTunesSyncMsg", _
                    chkDisplayiTunesSyncWarning.Checked.ToString())
            Settings.SetSetting(Application.ProductName, "DisplaySuperRecoveryPlaylistMsg", _
                    chkShowSuperRecoveryPlaylistInfo.Checked.ToString())

            ' The culture code is saved and also applied at once to both the formatting and UI
            ' culture of the calling thread.
            strRegion = CStr(cboRegion.SelectedValue)
            Settings.SetSetting(Application.ProductName, "Culture", strRegion)
            ' Save information for current thread
            Dim culture As CultureInfo = New CultureInfo(strRegion)
            Thread.CurrentThread.CurrentCulture = culture
            Thread.CurrentThread.CurrentUICulture = culture

            Settings.SetSetting(Application.ProductName, "LaunchClickYes", _
                    chkLaunchExpressClickYes.Checked.ToString())

            Settings.SetSetting(Application.ProductName, "ClickYesLocation", _
                    txtExpressClickYesLocation.Text.Trim)

            ' Set preferences for use of ClickYes functionality
            Settings.SetSetting(Application.ProductName, "UseClickYes", chkUseExpressClickYes.Checked.ToString())
            Settings.SetSetting(Application.ProductName, "DeactivateClickYes", _
                    chkDeactivateExpressClickYes.Checked.ToString())
            Settings.SetSetting(Application.ProductName, "CloseClickYes", chkCloseExpressClickYes.Checked.ToString())

            Settings.SetSetting(Application.ProductName, "OutlookProfile", cboOutlookProfile.Text)
            Settings.SetSetting(Application.ProductName, "OutlookProfilePrompt", _
                    radProfilePrompt.Checked.ToString())

            ' Set preferences for normal syncing
            Settings.SetSetting(Application.ProductName, "SyncOnDock", chkSyncOnDock.Checked.ToString)

            Settings.SetSetting(Application.ProductName, "SyncSun", chkSyncSun.Checked.ToString)
            Settings.SetSetting(Application.ProductName, "SyncMon", chkSyncMon.Checked.ToString)
            Settings.SetSetting(Application.ProductName, "SyncTue", chkSyncTue.Checked.ToString)
            Settings.SetSetting(Application.ProductName, "SyncWed", chkSyncWed.Checked.ToString)
            Settings.SetSetting(Application.ProductName, "SyncThu", chkSyncThu.Checked.ToString)
            Settings.SetSetting(Application.ProductName, "SyncFri", chkSyncFri.Checked.ToString)
            Settings.SetSetting(Application.ProductName, "SyncSat", chkSyncSat.Checked.ToString)

            ' These strings are produced after the culture switch above. They use the new
            ' culture's short time format, which Load later parses with DateTime.Parse.
            Settings.SetSetting(Application.ProductName, "SyncTimeSun", dtpSun.Value.ToShortTimeString())
            Settings.SetSetting(Application.ProductName, "SyncTimeMon", dtpMon.Value.ToShortTimeString())
            Settings.SetSetting(Application.ProductName, "SyncTimeTue", dtpTue.Value.ToShortTimeString())
            Settings.SetSetting(Application.ProductName, "SyncTimeWed", dtpWed.Value.ToShortTimeString())
            Settings.SetSetting(Application.ProductName, "SyncTimeThu", dtpThu.Value.ToShortTimeString())
            Settings.SetSetting(Application.ProductName, "SyncTimeFri", dtpFri.Value.ToShortTimeString())
            Settings.SetSetting(Application.ProductName, "SyncTimeSat", dtpSat.Value.ToShortTimeString())

            Settings.SetSetting(Application.ProductName, "SyncEjectSun", chkEjectSun.Checked.ToString)
            Settings.SetSetting(Application.ProductName, "SyncEjectMon", chkEjectMon.Checked.ToString)
            Settings.SetSetting(Application.ProductName, "SyncEjectTue", chkEjectTue.Checked.ToString)
            Settings.SetSetting(Application.ProductName, "SyncEjectWed", chkEjectWed.Checked.ToString)
            Settings.SetSetting(Application.ProductName, "SyncEjectThu", chkEjectThu.Checked.ToString)
            Settings.SetSetting(Application.ProductName, "SyncEjectFri", chkEjectFri.Checked.ToString)
            Settings.SetSetting(Application.ProductName, "SyncEjectSat", chkEjectSat.Checked.ToString)

            ' Reached only if every write succeeded. The caller can test DialogResult.OK to know
            ' the settings changed.
            Me.DialogResult = DialogResult.OK
            Me.Close()

        Catch ex As Exception

            ' Shows only the exception text. Because Close is skipped, the user can correct the
            ' input and try again.
            MessageBox.Show(ex.Message)

        Finally

            ' Runs on success and on failure, so the wait cursor never stays after the handler
            ' ends.
            Cursor.Current = Cursors.Default
        End Try

    End Sub

#End Region 'Event Handlers

#Region "Method Declarations"

    ''' <summary>
    ''' Adds one checked-list entry for a plugin, with its caption, icon and stored sync-all flag.
    ''' The plugin itself goes in Tag so btnOK_Click can find its settings section.
    ''' </summary>
    Public Sub AddPlugin(ByVal Plugin As BasePlugin)

        Dim oSettings As New SettingsDB()
        Dim lvltm As ListViewItem
        Dim bolIncludeInSync As Boolean

        ' Defaults to "True", so a plugin with no stored flag is included in sync-all.
        bolIncludeInSync = Convert.ToBoolean(oSettings.GetSetting(Plugin.Name, _
                "IncludeInSyncAll", "True"))

        lvltm = New ListViewItem(Plugin.Caption)
        ' The plugin's icon is resized to the image list's size before it is added. The local Icon
        ' is then disposed.
        Dim objIcon As New Icon(Plugin.PluginIcon, Me.imlPlugins.ImageSize)
        Me.imlPlugins.Images.Add(objIcon)
        objIcon.Dispose()
        ' The new image was appended last, so its index is Count - 1. For example, the third
        ' plugin added gets index 2.
        Dim intImage As Integer = Me.imlPlugins.Images.Count - 1
        lvltm.ImageIndex = intImage
        lvltm.Tag = Plugin
        lvltm.Checked = bolIncludeInSync
        Me.lvwSyncAll.Items.Add(lvltm)

    End Sub

    ''' <summary>
    ''' The location box and the browse button are enabled only when launching at startup is
    ''' checked.
    ''' </summary>
    Private Sub chkLaunchExpressClickYes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLaunchExpressClickYes.CheckedChanged
        txtExpressClickYesLocation.Enabled = chkLaunchExpressClickYes.Checked
        btnBrowseClickYes.Enabled = txtExpressClickYesLocation.Enabled
    End Sub

    ''' <summary>
    ''' Lets the user pick the executable, starting from the folder of the current entry.
    ''' </summary>
    Private Sub btnBrowseClickYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseClickYes.Click
        dlgBrowse.Title = textRes.GetString("DLG_BROWSE_CLICKYES")
        Dim strStartDir As String = txtExpressClickYesLocation.Text.Trim
        ' A text that names a file or a missing folder is reduced to its parent, for example
        ' "C:\Tools\ClickYes.exe" becomes "C:\Tools". Empty text leaves InitialDirectory empty.
        If strStartDir.Length > 0 AndAlso Not Directory.Exists(strStartDir) Then
            strStartDir = Path.GetDirectoryName(strStartDir)
        End If
        dlgBrowse.InitialDirectory = strStartDir
        dlgBrowse.FileName = "ClickYes.exe"
        ' Any result other than Cancel accepts the chosen file name.
        If dlgBrowse.ShowDialog() <> DialogResult.Cancel Then
            txtExpressClickYesLocation.Text = dlgBrowse.FileName
        End If
    End Sub

    Private Sub lnkExpressClickYesWebsite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkExpressClickYesWebsite.LinkClicked
        ' A failure to open the link is shown as a message instead of propagating out of the
        ' event.
        Try
            System.Diagnostics.Process.Start("http://www.contextmagic.com/express-clickyes/")
        Catch ex As Exception

            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, _
                    MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' For each day, the time picker and the eject box are usable only while that day's sync box is
    ''' checked. The other six day handlers below follow the same pattern.
    ''' </summary>
    Private Sub chkSyncSun_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles chkSyncSun.CheckedChanged
        dtpSun.Enabled = chkSyncSun.Checked
        chkEjectSun.Enabled = chkSyncSun.Checked
    End Sub

    Private Sub chkSyncMon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles chkSyncMon.CheckedChanged
        dtpMon.Enabled = chkSyncMon.Checked
        chkEjectMon.Enabled = chkSyncMon.Checked
    End Sub

    Private Sub chkSyncTue_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles chkSyncTue.CheckedChanged
        dtpTue.Enabled = chkSyncTue.Checked
        chkEjectTue.Enabled = chkSyncTue.Checked
    End Sub

    Private Sub chkSyncWed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles chkSyncWed.CheckedChanged
        dtpWed.Enabled = chkSyncWed.Checked
        chkEjectWed.Enabled = chkSyncWed.Checked
    End Sub

    Private Sub chkSyncThu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles chkSyncThu.CheckedChanged
        dtpThu.Enabled = chkSyncThu.Checked
        chkEjectThu.Enabled = chkSyncThu.Checked
    End Sub

    Private Sub chkSyncFri_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles chkSyncFri.CheckedChanged
        dtpFri.Enabled = chkSyncFri.Checked
        chkEjectFri.Enabled = chkSyncFri.Checked
    End Sub

    Private Sub chkSyncSat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles chkSyncSat.CheckedChanged
        dtpSat.Enabled = chkSyncSat.Checked
        chkEjectSat.Enabled = chkSyncSat.Checked
    End Sub

    ''' <summary>
    ''' Deactivate and close exclude each other. Checking one clears the other, while unchecking
    ''' does nothing, so both may end up cleared.
    ''' </summary>
    Private Sub chkDeactivateExpressClickYes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDeactivateExpressClickYes.CheckedChanged
        If chkDeactivateExpressClickYes.Checked Then
            chkCloseExpressClickYes.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Clearing the other box raises its handler, but that handler acts only on a check, so the
    ''' pair never calls each other in a loop.
    ''' </summary>
    Private Sub chkCloseExpressClickYes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCloseExpressClickYes.CheckedChanged
        If chkCloseExpressClickYes.Checked Then
            chkDeactivateExpressClickYes.Checked = False
        End If
    End Sub

    Private Sub radProfilePrompt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radProfilePrompt.CheckedChanged
        SetProfileAccess()
    End Sub

    Private Sub radProfileUse_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radProfileUse.CheckedChanged

        SetProfileAccess()
    End Sub


    ''' <summary>
    ''' Called from both radio handlers, so the combo is enabled only while the use-this-profile
    ''' option is chosen.
    ''' </summary>
    Private Sub SetProfileAccess()

        cboOutlookProfile.Enabled = radProfileUse.Checked
    End Sub

    ''' <summary>
    ''' Opens one read-only child key under the given key. The result is Nothing when the child does
    ''' not exist.
    ''' </summary>
    Private Function OpenChildKey(ByVal parent As RegistryKey, ByVal name As String) As RegistryKey
        Try
            Return parent.OpenSubKey(name, False)
        Finally
            ' The Finally runs after OpenSubKey has returned, so the parent is closed only once
            ' the child has been opened. The shared HKEY_CURRENT_USER root is left open.
            If parent IsNot Registry.CurrentUser Then parent.Close()
        End Try
    End Function


#End Region 'Method Declarations

End Class
