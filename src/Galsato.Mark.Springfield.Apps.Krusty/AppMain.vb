' Starts the application: Main localizes the thread, allows only one running instance and
' validates the license. Only if validation passes does it migrate data from older versions and
' run the main window. ValidateLicense fills the shared IsBeta, IsRegistered, IsTrial,
' TrialUsageCount, TrialStartDate and BetaExpirationDate fields, which the About dialog later
' reads. CheckForUpgrade moves data from an earlier version's per-user folder into the current
' one. Any exception escaping Main is shown in a message box, followed by its inner exception if
' there is one.
Imports System.Resources
Public Class AppMain
    Public Const STOCK_CODE As String = "PGSIGREG"
    Private Shared textRes As New ResourceManager("Galsato.Mark.Springfield.Apps.Krusty.AppText", System.Reflection.Assembly.GetExecutingAssembly())
    Public Shared AppHelp As New System.Windows.Forms.HelpProvider
    Public Shared IsRegistered As Boolean = False
    Public Shared IsTrial As Boolean = False
    Public Shared IsBeta As Boolean = False
    ''' <summary>
    ''' Trial limits read by ValidateLicense: the trial stays active while the days in use are at
    ''' most TrialDays or the uses are at most TrialUses.
    ''' </summary>
    Public Shared TrialDays As Integer = 15
    Public Shared TrialUses As Integer = 10
    ''' <summary>
    ''' Added to the executable's last write time to give a beta build's expiry date.
    ''' </summary>
    Public Shared BetaDays As Integer = 7
    Public Shared BetaExpirationDate As Date = Nothing
    Public Shared LicenseId As String = "PGSIGADGET7"
    Public Shared TrialUsageCount As Integer = 0
    Public Shared TrialStartDate As Date = Nothing

    Shared Sub Main()
        'Ok - we need to make sure that the iTunes DLL doesn't interfere with any of
        'the Microsoft canned dialogs that might be used.
        Try
            Application.EnableVisualStyles()
            Application.DoEvents()
            Dim MDLPath As String = Application.StartupPath + "\iTunesMobileDevice.dll"
            If System.IO.File.Exists(MDLPath) Then System.IO.File.Delete(MDLPath)
            '------------------------------------------------------------------------
            Dim appSettings As New Libraries.PluginLibrary.SettingsDB
            ' The stored culture name defaults to the current culture, and a name that CultureInfo
            ' cannot resolve throws and ends startup through the outer handler.
            Dim langStr As String = appSettings.GetSetting(Application.ProductName, "Culture", System.Threading.Thread.CurrentThread.CurrentCulture.Name)
            Dim ci As New System.Globalization.CultureInfo(langStr)
            System.Threading.Thread.CurrentThread.CurrentCulture = ci
            System.Threading.Thread.CurrentThread.CurrentUICulture = ci

            Dim createdNew As Boolean
            ' The first process owns the named mutex, so a second launch sees createdNew as False
            ' and exits after showing a message.
            Dim processLock As New Threading.Mutex(True, Application.ProductName, createdNew)
            ' Only allow one process to execute at a time.
            If (Not createdNew) Then
                MessageBox.Show(String.Format(textRes.GetString("MSG_APP_ALREADY_RUNNING"), Application.ProductName), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Application.ExitThread()
                Exit Sub
            End If
            AppHelp.HelpNamespace = Application.StartupPath + "\" + Application.ProductName + ".chm"
            Dim bMinimize As Boolean = False
            ' bMinimize starts as False, so the stored MinOnLaunch setting is always read here.
            If Not bMinimize Then
                bMinimize = Convert.ToBoolean(appSettings.GetSetting(Application.ProductName, "MinOnLaunch", "False"))
            End If
            If ValidateLicense() Then
                CheckForUpgrade()
                If Convert.ToBoolean(appSettings.GetSetting(Application.ProductName, "DisplayiTunesSyncMsg", "true")) Then
                    Using dlg As New DisableiTunesSync
                        dlg.ShowDialog()
                    End Using
                End If
                Dim s As Form = New MainForm

                If bMinimize Then s.WindowState = FormWindowState.Minimized
                Application.Run(s)
            End If
            ' Keeps the mutex reachable until Application.Run returns, so the garbage collector
            ' cannot release it while the main window is open.
            GC.KeepAlive(processLock)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            If ex.InnerException IsNot Nothing Then
                MessageBox.Show(ex.InnerException.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Try
    End Sub

    Private Shared Function ValidateLicense() As Boolean
        ' Retrieve the license key from the registry
        Dim retVal As Boolean = True
        ' Any build with a nonzero revision number is treated as a beta, whose validity depends
        ' only on the expiry date and not on a key.
        IsBeta = (Reflection.Assembly.GetExecutingAssembly.GetName.Version.Revision <> 0)
        If IsBeta Then
            BetaExpirationDate = System.IO.File.GetLastWriteTime(Application.ExecutablePath).AddDays(BetaDays)
            If BetaExpirationDate < Date.Now Then
                'Beta expired
                retVal = False
                MessageBox.Show(String.Format(textRes.GetString("MSG_BETA_EXPIRED"), Application.ProductName), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            Dim registeredKey As String = GetSetting(Application.ProductName, "License", "Key", "")
            If registeredKey.Length > 0 Then
                ' A stored key that also validates against an empty license id is rejected
                ' outright and the app does not start; otherwise the key must validate against
                ' LicenseId to count as registered.
                If Not LicenseLibrary.SerialNumber.isValidLicenseKey("", registeredKey) Then
                    If LicenseLibrary.SerialNumber.isValidLicenseKey(LicenseId, registeredKey) Then
                        IsRegistered = True
                    Else
                        'Invalid license key
                        IsTrial = True
                        'Delete the key
                        SaveSetting(Application.ProductName, "License", "Key", "")
                    End If
                Else
                    retVal = False
                    'Hacked license key
                    MessageBox.Show(String.Format(textRes.GetString("MSG_HACKED"), vbCrLf, Application.ProductName), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                IsTrial = True
            End If
            If IsTrial Then
                ' TrialMonitor supplies the usage count and days in use for LicenseId. For
                ' example, 20 days and 5 uses still leaves the trial active because meeting either
                ' limit suffices, while 20 days and 11 uses ends it.
                Dim trialData As LicenseLibrary.SerialNumber.TrialInfoType = LicenseLibrary.SerialNumber.TrialMonitor(LicenseId)
                TrialUsageCount = trialData.UsageCount
                TrialStartDate = trialData.FirstUseDate
                If trialData.DaysInUse <= TrialDays OrElse trialData.UsageCount <= TrialUses Then
                    IsTrial = True
                Else
                    IsTrial = False
                End If
            End If
        End If
        ' Only an expired beta or a rejected key returns False; an ended trial still returns True.
        Return retVal
    End Function

    Private Shared Sub CheckForUpgrade()
        Try
            Dim sUserPath As String = Application.UserAppDataPath
            Dim sOldVersions() As String = New String() {
                "6.3.0.0", "6.2.0.0", "6.1.2.0", "6.1.1.0", "6.1.0.0", "6.0.1.0", "6.0.0.0",
                "5.1.0.0", "5.0.2.0", "5.0.1.0", "5.0.0.0",
                "4.9.0.0", "4.8.2.0", "4.8.1.0", "4.8.0.0",
                "4.7.3.0", "4.7.2.0", "4.7.1.0", "4.7.0.0",
                "4.6.0.0", "4.5.0.0", "4.4.0.0", "4.3.0.0",
                "4.2.1.0", "4.2.0.0", "4.1.0.0", "4.0.0.0"}
            Dim sCurVer As String = Application.ProductVersion
            Dim verIdx As Integer = sUserPath.IndexOf(sCurVer)
            If verIdx > 0 Then
                Dim bProcessed As Boolean = False
                Dim sAppPath As String
                ' Older versions are listed newest first, so only the newest existing folder has
                ' its contents migrated, while every existing older folder is deleted.
                For Each sOldVer As String In sOldVersions
                    sAppPath = sUserPath.Substring(0, verIdx) + sOldVer
                    If System.IO.Directory.Exists(sAppPath) Then
                        If Not bProcessed Then
                            bProcessed = True
                            Dim sFSEs() As String = System.IO.Directory.GetFileSystemEntries(sAppPath)
                            For Each sFSE As String In sFSEs
                                Try
                                    ' Entries whose path contains WinPP.sys are left behind.
                                    ' Directories are moved and files are copied, and a failure on
                                    ' one entry, such as an existing destination file, is ignored
                                    ' so the rest continue.
                                    If sFSE.IndexOf("WinPP.sys") = -1 Then
                                        Dim idx As Integer = sFSE.LastIndexOf("\")
                                        Dim sDestPath As String = sUserPath + "\" + sFSE.Substring(idx + 1)
                                        If System.IO.Directory.Exists(sFSE) Then
                                            System.IO.Directory.Move(sFSE, sDestPath)
                                        Else
                                            System.IO.File.Copy(sFSE, sDestPath)
                                        End If
                                    End If
                                Catch ex As Exception
                                    'Ignore all exceptions
                                End Try
                            Next
                        End If
                        System.IO.Directory.Delete(sAppPath, True)
                    End If
                Next
            End If
        Catch ex As Exception
            'Ignore all exceptions
        End Try
    End Sub
End Class
